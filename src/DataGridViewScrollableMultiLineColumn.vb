Imports System.Windows.Forms

''' <summary>
''' 複数行の内容をオーバーフローして表示するセル
''' </summary>
''' <remarks></remarks>
Public Class DataGridViewScrollableMultiLineColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New DataGridViewScrollableMultiLineCell())
    End Sub
End Class

''' <summary>
''' 複数行の内容をオーバーフローして表示するセル
''' </summary>
''' <remarks></remarks>
Public Class DataGridViewScrollableMultiLineCell
    Inherits DataGridViewTextBoxCell

    ''' <summary>
    ''' The grid reuses one text box editor for text cells, so the multiline, read-only and
    ''' scrollbar settings are undone before it is released.
    ''' </summary>
    Public Overrides Sub DetachEditingControl()
        ' Change the properties of the TextBox to allow the row to autosize again.
        Dim ctl As DataGridViewTextBoxEditingControl = _
             CType(DataGridView.EditingControl, DataGridViewTextBoxEditingControl)
        ctl.Multiline = False
        ctl.ReadOnly = False
        ctl.ScrollBars = ScrollBars.None

        MyBase.DetachEditingControl()
    End Sub

    Public Overrides Sub PositionEditingControl(ByVal setLocation As Boolean, _
        ByVal setSize As Boolean, _
        ByVal cellBounds As Rectangle, _
        ByVal cellClip As Rectangle, _
        ByVal cellStyle As DataGridViewCellStyle, _
        ByVal singleVerticalBorderAdded As Boolean, _
        ByVal singleHorizontalBorderAdded As Boolean, _
        ByVal isFirstDisplayedColumn As Boolean, _
        ByVal isFirstDisplayedRow As Boolean)

        ' The base call runs first. The size and location set below then override what it chose.
        MyBase.PositionEditingControl(setLocation, setSize, cellBounds, cellClip, cellStyle, singleVerticalBorderAdded, singleHorizontalBorderAdded, isFirstDisplayedColumn, isFirstDisplayedRow)

        ' Position the editing control over the entire unclipped client area of the cell - this example does
        ' not allow auto-sizing of the editing control (i.e. multiline height) so setSize below is always true.
        ' PositionEditingControl is used at both edit initiation and intermittently while editing and
        ' setLocation and setSize serve to distinguish these two cases if necessary.
        Dim ctl As DataGridViewTextBoxEditingControl = _
                CType(DataGridView.EditingControl, DataGridViewTextBoxEditingControl)
        ' The location is relative to the editing panel. The editor fills the visible part of the
        ' cell.
        ctl.Size = cellClip.Size
        ctl.Location = New Point(0, 0)

        ' Set multiline and change the scrollbars property since the default for MULTILINE text boxes is no scrollbars and we're
        ' going to handle clipping here.
        ctl.Multiline = True
        ' The editor is read-only: the text can be scrolled and selected but not changed.
        ctl.ReadOnly = True
        ctl.ScrollBars = ScrollBars.Vertical
    End Sub


End Class
