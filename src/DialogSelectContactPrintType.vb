''' <summary>
''' 顧客リスト印刷での印刷方法選択ダイアログ
''' </summary>
Public Class DialogSelectContactPrintType

    ''' <summary>
    ''' 初期化
    ''' </summary>
    Public Sub New(ByVal count As Long)
        Me.InitializeComponent()
        ' The designer text of lblCount serves as the format string, so its {0} placeholder
        ' receives count; for example, a count of 5 places "5" there.
        Me.lblCount.Text = String.Format(Me.lblCount.Text, count)
    End Sub
    Private Sub DialogSelectContactPrintType_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                   Handles MyBase.Shown
        System.Media.SystemSounds.Asterisk.Play()
    End Sub

    ''' <summary>
    ''' A4縦向きか否か
    ''' </summary>
    Public ReadOnly Property PrintType() As Integer
        Get
            ' Returns 1 when portrait is chosen and 2 in every other case.
            Return If(Me.rdoPortrait.Checked, 1, 2)
        End Get
    End Property

End Class
