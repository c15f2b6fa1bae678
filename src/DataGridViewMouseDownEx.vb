''' <summary>
''' Grid that raises BeforeCellMouseDown ahead of its normal cell mouse-down handling; a handler
''' that sets MouseDownCancel to True skips that handling for this press.
''' </summary>
Public Class DataGridViewMouseDownEx
    Inherits DataGridView

    Public Event BeforeCellMouseDown As EventHandler(Of DataGridViewCellMouseEventArgs)
    Private _mouseDownCancel As Boolean = False
    Public Property MouseDownCancel() As Boolean
        Get
            Return _mouseDownCancel
        End Get
        Set(ByVal Value As Boolean)
            _mouseDownCancel = Value
        End Set
    End Property

    Protected Overrides Sub OnCellMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
        ' Reset on each press, so a cancel applies to one click only.
        MouseDownCancel = False

        RaiseEvent BeforeCellMouseDown(Me, e)

        '自分でキャンセルした場合
        If MouseDownCancel Then Return

        MyBase.OnCellMouseDown(e)
    End Sub
End Class
