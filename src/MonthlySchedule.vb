' A month calendar control built on a table panel, with a header row of seven weekday labels above
' a 6-by-7 grid of DayCell controls that the constructor creates once and reuses. Setting
' TargetMonth normalizes the value to the first of the month and, when the month changes,
' RedrawCalendar gives every cell its date, its other-month flag and its holiday text, then raises
' DisplayMonthChanged. Clicks, double-clicks and the cells' SelectedChanged events all go through
' SelectDay, which marks cells by month and day. Selecting a date from another month switches the
' displayed month, and the mouse wheel moves the selection by a week.
<System.ComponentModel.DefaultEvent("SelectionDayChanged")> _
Partial Public Class MonthlySchedule
    Inherits UserControl

    <System.ComponentModel.Description("日付をクリックしたときに発生します。")> _
    <System.ComponentModel.Category("アクション")> _
    Public Event DayClick As EventHandler(Of DayCellEventArgs)
    <System.ComponentModel.Category("アクション")> _
    <System.ComponentModel.Description("日付をダブルクリックしたときに発生します。")> _
    Public Event DayDoubleClick As EventHandler(Of DayCellEventArgs)
    <System.ComponentModel.Category("アクション")> _
    <System.ComponentModel.Description("選択された日付が変更されたときに発生します。")> _
    Public Event SelectionDayChanged As EventHandler(Of DayCellEventArgs)
    <System.ComponentModel.Description("選択された月が変更されたときに発生します。")> _
    <System.ComponentModel.Category("アクション")> _
    Public Event DisplayMonthChanged As EventHandler(Of DisplayMonthChangedEventArgs)


    Private Shadows Event Load As EventHandler
    ''' <summary>
    ''' Holds the 42 day cells in row-major order with Sunday first, so Days(0) is the top-left
    ''' cell.
    ''' </summary>
    Private WithEvents items As New DayCellCollection
    Private _targetMonth As DateTime
    ''' <summary>
    ''' Keys are dates as the integer form of yyyyMMdd, matching the key that RedrawCalendar builds
    ''' for each cell.
    ''' </summary>
    Private _HolidayList As New Dictionary(Of Integer, String)

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.CreateWeekHeader()
        ' The cells must exist before TargetMonth is set, because its setter redraws and looks
        ' each cell up by grid position.
        Me.CreateDays()
        Me.TargetMonth = DateTime.Today
        Me.RedrawCalendar()

    End Sub


    Public ReadOnly Property Days() As DayCellCollection
        Get
            Return items
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property TargetMonth() As DateTime
        Get
            Return Me._targetMonth
        End Get
        Set(ByVal value As DateTime)
            ' Dropping the day and time makes any date in the same month compare equal, so a
            ' redraw happens only on a real month change.
            Dim m As New DateTime(value.Year, value.Month, 1)
            If m = Me._targetMonth Then Return
            Me._targetMonth = m
            Me.RedrawCalendar()
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedCell() As DayCell
        Get
            ' Returns the first selected cell in grid order, or Nothing when no cell is selected.
            For Each dc As DayCell In Me.Days
                If dc.Selected Then Return dc
            Next
            Return Nothing
        End Get
        Set(ByVal value As DayCell)
            If value Is Nothing Then
                If Me.SelectedCell IsNot Nothing Then
                    Me.SelectedCell.Selected = False
                End If
            Else
                value.Selected = True
            End If
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedDay() As DateTime
        Get
            ' With nothing selected this returns the current date and time, not a date-only value.
            If Me.SelectedCell Is Nothing Then Return Now
            Return Me.SelectedCell.Date
        End Get
        Set(ByVal value As DateTime)
            ' The time is dropped and the month is switched first, so the grid already shows this
            ' date when SelectDay marks it.
            Dim t As New DateTime(value.Year, value.Month, value.Day)
            Me.TargetMonth = t
            SelectDay(t)
        End Set
    End Property

    Public ReadOnly Property StartDate() As DateTime
        Get
            ' Scans every cell for the earliest date, which after a redraw is the Sunday at the
            ' top-left, then truncates it to the day.
            Dim dt As DateTime = Me.Days(0).Date
            For Each dc As DayCell In Me.Days
                If dc.Date < dt Then dt = dc.Date
            Next
            Return New Date(dt.Year, dt.Month, dt.Day)
        End Get
    End Property

    Public ReadOnly Property FinishDate() As DateTime
        Get
            Dim dt As DateTime = Me.Days(0).Date
            For Each dc As DayCell In Me.Days
                If dt < dc.Date Then dt = dc.Date
            Next
            Return New Date(dt.Year, dt.Month, dt.Day)

        End Get
    End Property

    Public Property HolidayList() As Dictionary(Of Integer, String)
        Get
            Return _HolidayList
        End Get
        Set(ByVal value As Dictionary(Of Integer, String))
            _HolidayList = value
        End Set
    End Property

    ''' <summary>
    ''' This is the default indexer, and the column index equals the numeric DayOfWeek value (Sunday
    ''' is 0). For an out-of-range value the getter returns Nothing, which is 0 for Integer.
    ''' </summary>
    Default Public Property WeekWidth(ByVal week As DayOfWeek) As Integer
        Get
            Select Case week
                Case DayOfWeek.Sunday, DayOfWeek.Monday, DayOfWeek.Tuesday, _
                     DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday, _
                     DayOfWeek.Saturday
                    Return CInt(Me.mainPanel.ColumnStyles(CInt(week)).Width)
                Case Else
                    Return Nothing
            End Select
        End Get
        Set(ByVal value As Integer)
            Me.mainPanel.ColumnStyles(CInt(week)).Width = value
        End Set
    End Property


    Private Sub CreateWeekHeader()
        ' The labels are in Sunday-first order, so index i matches both DayOfWeek value i and
        ' column i.
        Dim hdstr() As String = {"日", "月", "火", "水", "木", "金", "土"}

        For i As Integer = 0 To 6
            Dim l As New Label
            l.TextAlign = ContentAlignment.MiddleCenter
            l.AutoSize = False 'サイズ変更を可能に
            l.Dock = DockStyle.Fill
            l.Text = hdstr(i)
            l.BackColor = GetWeekColor(CType(i, DayOfWeek))
            ' The text color is derived from the weekday background by GetForeColor.
            l.ForeColor = GetForeColor(l.BackColor)
            l.Margin = New Padding(0)
            Me.mainPanel.Controls.Add(l, i, 0)
        Next
    End Sub

    Private Sub CreateDays()
        ' Row 0 holds the header, so days fill rows 1 to 6. Six weeks cover any month, for example
        ' one that starts on a Saturday and has 31 days.
        For i As Integer = 1 To 6
            For j As Integer = 0 To 6
                Dim d As New DayCell
                d.Dock = DockStyle.Fill
                d.NormalBackColor = GetWeekColor(CType(j, DayOfWeek))
                AddHandler d.Click, AddressOf Me.Day_Click
                AddHandler d.DoubleClick, AddressOf Me.Day_DoubleClick
                AddHandler d.SelectedChanged, AddressOf Me.Day_SelectedChanged
                Me.mainPanel.Controls.Add(d, j, i)
                Me.items.Add(d)
            Next
        Next
    End Sub

    Public Sub RedrawCalendar()


        Dim today As Integer = CInt(DateTime.Today.ToString("yyyyMMdd"))

        ' fd is the Sunday on or before the 1st. If the 1st is a Wednesday (value 3), fd is three
        ' days earlier, and cell (x, y) gets fd plus (y-1)*7+x days, so column x always holds
        ' weekday x.
        Dim fd As DateTime = Me.TargetMonth.AddDays(-1 * CInt(Me.TargetMonth.DayOfWeek))

        For y As Integer = 1 To 6
            Dim pos As Integer
            Dim d As DayCell
            For x As Integer = 0 To 6
                pos = (y - 1) * 7 + x
                d = CType(Me.mainPanel.GetControlFromPosition(x, y), DayCell)
                Dim dt As DateTime = fd.AddDays(pos)

                '日付を設定
                d.Date = dt

                '表示月でない場合、背景色を変更する
                d.IsOtherMonth = Not (Me.TargetMonth.Month = dt.Month)
                ' Redrawing clears each cell's items, so callers must refill them after a month
                ' change.
                d.Items.RemoveAll()

                Dim curday As Integer = CInt(dt.ToString("yyyyMMdd"))
                ''祝日判定する処理を追加
                d.IsHoliday = Me.HolidayList.ContainsKey(curday)
                d.HolidayText = If(d.IsHoliday, Me.HolidayList(curday), "")

            Next
        Next

        ' This is raised on every redraw, including direct calls where the month is unchanged.
        RaiseEvent DisplayMonthChanged(Me, New DisplayMonthChangedEventArgs(Me.TargetMonth))
    End Sub

    Private Function GetWeekColor(ByVal w As DayOfWeek) As Color
        '1日が土日ならば色を変える
        Select Case w
            Case DayOfWeek.Sunday
                Return ScheduleColors.Sunday
            Case DayOfWeek.Saturday
                Return ScheduleColors.Saturday
            Case Else
                Return Color.White
        End Select
    End Function

    ''' <summary>
    ''' A grey background gives black. Otherwise each channel not smaller than both others becomes
    ''' 153 and the rest become 0, so white gives black and (255, 200, 200) gives (153, 0, 0).
    ''' </summary>
    Private Function GetForeColor(ByVal col As Color) As Color
        Dim r As Integer, g As Integer, b As Integer
        r = col.R : g = col.G : b = col.B

        If r = g AndAlso r = b Then
            r = 0 : g = 0 : b = 0
        Else
            r = If((r < col.G OrElse r < col.B), 0, 153)
            g = If((g < col.R OrElse g < col.B), 0, 153)
            b = If((b < col.G OrElse b < col.R), 0, 153)
        End If
        If r < 0 Then r = 0
        If g < 0 Then g = 0
        If b < 0 Then b = 0

        Return Color.FromArgb(r, g, b)
    End Function

    ''' <summary>
    ''' Repaints every cell without recomputing dates or holidays.
    ''' </summary>
    Public Sub DaysRefresh()
        For Each dc As DayCell In Me.Days
            dc.Invalidate()
        Next
    End Sub

    Private Sub Day_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Taking focus lets the mouse wheel input that follows reach Me_MouseWheel.
        Me.Focus()
        Dim dc As DayCell = CType(sender, DayCell)
        SelectDay(dc.Date)
        RaiseEvent DayClick(Me, New DayCellEventArgs(dc.Date))
    End Sub

    Private Sub Day_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.Focus()
        Dim dc As DayCell = CType(sender, DayCell)
        SelectDay(dc.Date)
        RaiseEvent DayDoubleClick(Me, New DayCellEventArgs(dc.Date))
    End Sub

    Private Sub Day_SelectedChanged(ByVal sender As Object, ByVal e As DayCell.DayCellSelectedEventArgs)
        ' Deselections are ignored.
        If e.Selected = False Then Return
        Dim old As DateTime = Me.TargetMonth
        Me.TargetMonth = e.Date
        ' If the month changed, the redraw gave the cells new dates, so the cell now showing this
        ' date is selected instead and SelectionDayChanged is not raised from this call.
        If old.Year <> e.Date.Year OrElse _
           old.Month <> e.Date.Month Then
            SelectDay(e.Date)
            Return
        End If
        RaiseEvent SelectionDayChanged(Me, New DayCellEventArgs(e.Date))
    End Sub
    Private Sub SelectDay(ByVal dt As DateTime)
        For Each dc As DayCell In Me.items
            ' Only month and day are compared. Within 42 consecutive days no two cells share both,
            ' so at most one cell matches, and leading or trailing days of other months can be
            ' selected.
            dc.Selected = (dc.Date.Month = dt.Month AndAlso dc.Date.Day = dt.Day)
        Next
    End Sub

    Private Sub Me_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' A negative delta (wheel down) moves one week later and a positive delta one week
        ' earlier. The SelectedDay setter switches the month as needed.
        Dim n As Integer = If(e.Delta < 0, 1, -1)
        Dim d As Date = Me.SelectedDay.AddDays(7 * n)
        Me.SelectedDay = d
    End Sub

    ''' <summary>
    ''' Pair this with ResumeTableLayout around bulk changes to the grid.
    ''' </summary>
    Public Sub SuspendTableLayout()
        Me.mainPanel.SuspendLayout()
    End Sub

    Public Sub ResumeTableLayout()
        Me.mainPanel.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Only the cells' items are cleared; dates, holidays and the selection stay.
    ''' </summary>
    Public Sub Clear()
        For Each dc As DayCell In Me.Days
            dc.Items.Clear()
        Next
    End Sub

    Public Sub Reselect()
        Dim dc As DayCell = Me.SelectedCell
        If dc IsNot Nothing Then
            ' Turning Selected off and on again makes the same cell go through selection handling
            ' once more.
            dc.Selected = False
            dc.Selected = True
        End If
    End Sub
End Class
