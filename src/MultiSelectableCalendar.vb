Imports System.ComponentModel

''' <summary>
''' Month calendar on which several days can be chosen; a click toggles a day.
''' </summary>
Public Class MultiSelectableCalendar

    Public Enum SelectMode
        [Single]
        Multi
    End Enum

    ''' <summary>
    ''' Characters are indexed 0 to 6 from Sunday, matching DayOfWeek numbering and the grid
    ''' columns.
    ''' </summary>
    Private Const WEEK_NAMES As String = "日月火水木金土"
    ''' <summary>
    ''' The calendar starts on the first of the current month.
    ''' </summary>
    Private _targetMonth As Date = New Date(Today.Year, Today.Month, 1)
    Private ReadOnly _selectedDates As New List(Of Date)
    ''' <summary>
    ''' Holidays are stored as yyyyMMdd integers and compared against the same form of each painted
    ''' day.
    ''' </summary>
    Private ReadOnly _holidayList As New List(Of Integer)

    ''' <summary>Single: a click replaces the selection, Multi: a click toggles the day</summary>
    Public Property SelectionMode() As SelectMode = SelectMode.Multi

    ''' <summary>表示月(1日に揃える)</summary>
    Public Property TargetMonth() As Date
        Get
            Return _targetMonth
        End Get
        Set(ByVal value As Date)
            ' Any day is moved to the 1st and the grid is repainted; a value on the 15th shows
            ' that whole month.
            _targetMonth = New Date(value.Year, value.Month, 1)
            lblMonth.Text = _targetMonth.ToString("yyyy年M月")
            pDays.Invalidate()
        End Set
    End Property

    ''' <summary>選択された日付</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property SelectedDates() As List(Of Date)
        Get
            ' The live list is returned, so outside changes show only at the next repaint of
            ' pDays.
            Return _selectedDates
        End Get
    End Property

    ''' <summary>休日(yyyyMMddの数値)</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property HolidayList() As List(Of Integer)
        Get
            Return _holidayList
        End Get
    End Property

    Private ReadOnly Property FirstDay() As Date
        Get
            ' Returns the Sunday on or before the 1st; if the 1st is a Wednesday (DayOfWeek 3),
            ' the grid starts 3 days earlier.
            Return _targetMonth.AddDays(-CInt(_targetMonth.DayOfWeek))
        End Get
    End Property

    Private Function CellRect(ByVal col As Integer, ByVal row As Integer) As Rectangle
        ' Row 0 holds the weekday names, rows 1 to 6 the 42 days.
        Dim w As Integer = pDays.ClientSize.Width \ 7, h As Integer = pDays.ClientSize.Height \ 7
        Return New Rectangle(col * w, row * h, w, h)
    End Function

    Private Function IsSelected(ByVal d As Date) As Boolean
        ' Only date parts are compared, so an entry with a time still counts as selected.
        Return _selectedDates.Exists(Function(x) x.Date = d.Date)
    End Function

    Private Sub btnMove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrev.Click, btnNext.Click
        ' The change goes through TargetMonth so the month is normalised and repainted; the
        ' selection is kept across months.
        Me.TargetMonth = _targetMonth.AddMonths(If(sender Is btnPrev, -1, 1))
    End Sub

    Private Sub pDays_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pDays.Paint
        Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
        For c As Integer = 0 To 6
            Dim col As Color = If(c = 0, Color.Red, If(c = 6, Color.Blue, Color.Black))
            TextRenderer.DrawText(e.Graphics, WEEK_NAMES(c), Me.Font, CellRect(c, 0), col, flags)
        Next
        ' 42 cells always suffice, since at most 6 leading days plus 31 days fill 37.
        For i As Integer = 0 To 41
            Dim d As Date = Me.FirstDay.AddDays(i)
            ' For example, i = 8 is column 1 of row 2, the second week's Monday.
            Dim r As Rectangle = CellRect(i Mod 7, i \ 7 + 1)
            If IsSelected(d) Then e.Graphics.FillRectangle(Brushes.LightSkyBlue, r)
            ' FirstDay is at midnight, so every painted day matches Today exactly on its own date.
            If d = Today Then e.Graphics.DrawRectangle(Pens.Orange, r.X, r.Y, r.Width - 1, r.Height - 1)
            Dim fore As Color = Color.Black
            ' Sunday and holiday tests come first, so a holiday on a Saturday is painted red.
            If d.DayOfWeek = DayOfWeek.Sunday OrElse _holidayList.Contains(CInt(d.ToString("yyyyMMdd"))) Then
                fore = Color.Red
            ElseIf d.DayOfWeek = DayOfWeek.Saturday Then
                fore = Color.Blue
            End If
            ' Days of the neighbouring months are drawn at alpha 160 in the same hue.
            If d.Month <> _targetMonth.Month Then fore = Color.FromArgb(160, fore)
            TextRenderer.DrawText(e.Graphics, d.Day.ToString(), Me.Font, r, fore, flags)
        Next
    End Sub

    Private Sub pDays_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pDays.MouseClick
        Dim r As Rectangle = CellRect(0, 0)
        ' Every cell has the size of cell (0, 0), so dividing the click point by it gives the
        ' column and row.
        Dim col As Integer = e.X \ r.Width, row As Integer = e.Y \ r.Height
        ' Clicks on the weekday header or on the leftover strip are ignored.
        If row < 1 OrElse 6 < row OrElse 6 < col Then Exit Sub
        ' Row 1, column 0 is FirstDay, and each row below adds 7 days.
        Dim d As Date = Me.FirstDay.AddDays((row - 1) * 7 + col)
        If Me.SelectionMode = SelectMode.Single Then
            _selectedDates.Clear()
            _selectedDates.Add(d)
        ElseIf IsSelected(d) Then
            ' All entries with that date are removed, including duplicates added from outside.
            _selectedDates.RemoveAll(Function(x) x.Date = d)
        Else
            _selectedDates.Add(d)
        End If
        pDays.Invalidate()
    End Sub

End Class
