' Shows a one-week grid for a list of staff entries (TantouInfo): each row has a name label in
' column 0 and seven DayCell controls for Sunday to Saturday of TargetWeek, with the matching date
' labels in a separate header panel. RemakeTantouRows must run after TantouList changes, because
' it rebuilds the cells, fills the dayCells list and then calls SetDayText to give each cell its
' date and holiday flag. Row i of the grid always belongs to TantouList(i), and column w+1 belongs
' to the day w days after TargetWeek. Lookups by staff ID and date, scheduling and selection all
' depend on that mapping. Clicks and selection changes on cells go through SelectDayCell, which
' clears the other cells, and are then re-raised as this control's own events.
Imports System.ComponentModel

Partial Public Class WeeklySchedule

    Public Class TantouInfo
        Private _Id As Integer = -1
        Private _Name As String = ""

        Public Sub New(ByVal id As Integer, ByVal name As String)
            Me._Id = id
            Me._Name = name
        End Sub

        Public Property Id() As Integer
            Get
                Return _Id
            End Get
            Set(ByVal value As Integer)
                _Id = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property
    End Class

    '選択された週が変更されたときに発生します。
    Public Event SelectionWeekChanged As EventHandler

    '日付をクリックしたときに発生します。
    <Description("日付をクリックしたときに発生します。")> _
    <Category("アクション")> _
    Public Event DayClick As EventHandler(Of DayCellEventArgs)

    '日付をダブルクリックしたときに発生します。
    <Description("日付をダブルクリックしたときに発生します。")> _
    <Category("アクション")> _
    Public Event DayDoubleClick As EventHandler(Of DayCellEventArgs)

    '選択された日付が変更されたときに発生します。
    <Description("選択された日付が変更されたときに発生します。")> _
    <Category("アクション")> _
    Public Event SelectionDayChanged As EventHandler(Of DayCellEventArgs)

    Public Sub New()
        InitializeComponent()
    End Sub

    ' このコントロールが描画対象とする週(日付)
    Private _TargetWeek As DateTime

    Public Property TargetWeek() As DateTime
        Get
            Return _TargetWeek
        End Get
        Set(ByVal value As DateTime)
            Dim old As DateTime = _TargetWeek
            ' Moves the value back to the Sunday of its week: a Wednesday (DayOfWeek 3) goes back
            ' 3 days. The time of day is kept, so setting a different time within the same week
            ' still counts as a change here.
            _TargetWeek = value.AddDays(0 - value.DayOfWeek)
            ' Dates and events are refreshed only when the normalized week value actually differs.
            If old <> _TargetWeek Then
                SetDayText()
                RaiseEvent SelectionWeekChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    Private _TantouList As New List(Of TantouInfo)

    Public Property TantouList() As List(Of TantouInfo)
        Get
            Return _TantouList
        End Get
        Private Set(ByVal value As List(Of TantouInfo))
            _TantouList = value
        End Set
    End Property

    '選択されている日付セル
    Public ReadOnly Property SelectedCell As DayCell
        Get
            ' Returns the first selected cell in dayCells order, which is row by row from Sunday
            ' to Saturday, or Nothing when no cell is selected.
            For Each dc As DayCell In dayCells
                If dc.Selected Then
                    Return dc
                End If
            Next
            Return Nothing
        End Get
    End Property

    '選択された日付を取得または設定
    Public Property SelectedDay As DateTime
        Get
            ' 選択されている日付セルがありますか？
            If SelectedCell IsNot Nothing Then
                Return SelectedCell.Date
            End If

            ' With nothing selected, the getter returns the configured minimum date instead of
            ' throwing.
            Return Utility.MySetting.MinDate
        End Get
        Set(ByVal value As DateTime)
            ' 1件も担当者情報がない場合は選択状態を変更できません。
            If Me.TantouList.Count <= 0 Then
                ' An empty TantouList means there are no day cells to select.
                Exit Property
            End If

            ' この週の対象外の日付が指定されたか？
            If TargetWeek.Date > value.Date OrElse value.Date > TargetWeek.AddDays(6).Date Then
                ' 自身の対象週を指定された日付が属する週に変更
                TargetWeek = value

                ' 指定された日付が属するセルを選択状態にする。
                Dim toBeSelectedCell As DayCell = dbtlp.GetControlFromPosition(CInt(value.DayOfWeek) + 1, 0)
                ' After moving the week, the cell in the first staff row is selected. For a Friday
                ' (DayOfWeek 5) that is column 6, row 0.
                toBeSelectedCell.Selected = True
                Return
            End If

            ' 対象外の週でないなら選択状態を変更する。
            Dim tobeSelected As DayCell = dbtlp.GetControlFromPosition(CInt(value.DayOfWeek) + 1, 0)
            ' Inside the current week, the selection also always goes to row 0, whichever staff
            ' row was selected before.
            tobeSelected.Selected = True
        End Set
    End Property

    ' 各曜日の日付ラベル
    ' Index 0～6　(日曜～土曜)
    Default Public ReadOnly Property DayLabels(ByVal i As Integer) As Label
        Get
            ' Default indexer for the header labels. Any index outside 0 to 6 returns Nothing.
            Select Case i
                Case 0
                    Return dayLabel0
                Case 1
                    Return dayLabel1
                Case 2
                    Return dayLabel2
                Case 3
                    Return dayLabel3
                Case 4
                    Return dayLabel4
                Case 5
                    Return dayLabel5
                Case 6
                    Return dayLabel6
            End Select
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Holidays are stored as yyyyMMdd integers, matching the key that SetDayText builds. Changes
    ''' show only after SetDayText runs again, for example through Redraw.
    ''' </summary>
    Private _HolidayList As New List(Of Integer)
    Public ReadOnly Property HolidayList() As List(Of Integer)
        Get
            Return _HolidayList
        End Get
    End Property

    ' 曜日ごとの幅を取得または設定する
    ' Index 0～6　(日曜～土曜)
    Public Property WeekWidth(ByVal week As DayOfWeek) As Integer
        Get
            Select Case week
                Case DayOfWeek.Sunday, DayOfWeek.Monday, DayOfWeek.Tuesday, DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday, DayOfWeek.Saturday
                    ' Column 0 holds the names, so a day's column is its DayOfWeek value plus one.
                    Return CInt(dbtlp.ColumnStyles(CInt(week) + 1).Width)
                Case Else
                    Return 0
            End Select
        End Get
        Set(ByVal value As Integer)
            ' Header and body columns are given the same width so the date labels stay aligned
            ' over the cells.
            dbtlpHeader.ColumnStyles(CInt(week) + 1).Width = value
            dbtlp.ColumnStyles(CInt(week) + 1).Width = value
        End Set
    End Property

    '選択されている担当者情報
    Public ReadOnly Property SelectedTantou As TantouInfo
        Get
            ' 選択されているセルがないなら、選択されている担当者はないよ
            If SelectedCell Is Nothing Then
                Return Nothing
            End If
            ' The grid row of the selected cell is used as the index into TantouList.
            Dim col = dbtlp.GetPositionFromControl(SelectedCell)
            Dim tantouIndex As Integer = col.Row
            ' 選択されている担当者はいない
            If col.Row < 0 OrElse Me.TantouList.Count <= col.Row Then
                Return Nothing
            End If

            Return Me.TantouList(tantouIndex)
        End Get
    End Property

    Private Sub DoubleBufferedTableLayoutPanel1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the header as wide as the body grid, the same as ResizeHeader.
        dbtlpHeader.Width = dbtlp.Width
    End Sub

    Private Sub DayCell_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dc As DayCell = CType(sender, DayCell)
        ' The clicked cell is selected first, so handlers of DayClick see the new selection.
        SelectDayCell(dc)
        RaiseEvent DayClick(Me, New DayCellEventArgs(dc.Date))
    End Sub
    Private Sub DayCell_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dc As DayCell = CType(sender, DayCell)
        SelectDayCell(dc)
        RaiseEvent DayDoubleClick(Me, New DayCellEventArgs(dc.Date))
    End Sub
    Private Sub DayCell_SelectedChanged(ByVal sender As Object, ByVal e As DayCell.DayCellSelectedEventArgs)
        ' Deselection notifications are ignored, so SelectionDayChanged fires only when a cell
        ' becomes selected.
        If Not e.Selected Then
            Return
        End If

        Dim dc As DayCell = CType(sender, DayCell)
        SelectDayCell(dc)
        RaiseEvent SelectionDayChanged(Me, New DayCellEventArgs(dc.Date))
    End Sub

    Private Sub dbtlp_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbtlp.LocationChanged

    End Sub

    Private Sub invalidateTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles invalidateTimer.Tick

    End Sub

    ''' <summary>
    ''' パネルの自動レイアウトを中断します。
    ''' </summary>
    Public Sub SuspendTableLayout()
        ' Pair each call with ResumeTableLayout, which resumes both panels in the same order.
        dbtlpHeader.SuspendLayout()
        dbtlp.SuspendLayout()
    End Sub
    ''' <summary>
    ''' パネルの自動レイアウトを再開します。
    ''' </summary>
    Public Sub ResumeTableLayout()
        dbtlpHeader.ResumeLayout()
        dbtlp.ResumeLayout()
    End Sub

    ' グリッドを作成
    Public Sub RemakeTantouRows()
        ' 再描画を実行
        Refresh()

        dbtlp.SuspendLayout()

        ' 全コントロールを削除
        Dim ct As Control
        ' Controls are removed from the end, so removing one does not shift the indices still to
        ' be visited. Each removed control is also disposed.
        For i As Integer = dbtlp.Controls.Count - 1 To 0 Step -1
            ct = dbtlp.Controls(i)
            dbtlp.Controls.Remove(ct)
            ct.Dispose()
        Next
        ' The old cells are gone, so the list that selection and lookups search must be emptied as
        ' well.
        dayCells.Clear()

        ' RowCount stays at least 1 even when the list is empty, but in that case no row style or
        ' control is added.
        dbtlp.RowCount = If(TantouList.Count <= 0, 1, TantouList.Count)

        dbtlp.RowStyles.Clear()
        '行を作成
        For i As Integer = 0 To TantouList.Count - 1
            dbtlp.RowStyles.Add(New RowStyle(SizeType.Absolute, 150.0F))
            Dim ti As TantouInfo = TantouList(i)
            Dim nameLabel As Label = CreateNameLabel(ti)
            dbtlp.Controls.Add(nameLabel, 0, i)
            For w As Integer = 0 To 6
                Dim dc As DayCell = CreateDayCell(w)
                dbtlp.Controls.Add(dc, w + 1, i)
                dayCells.Add(dc)
            Next
        Next

        ' 151 pixels per row plus 1. For three staff rows that gives 3 × 151 + 1 = 454.
        dbtlp.Height = dbtlp.RowCount * 151 + 1

        dbtlp.ResumeLayout()

        ResizeHeader()

        ' New cells have no date yet, so dates and holiday flags are applied only after the rows
        ' exist.
        SetDayText()
    End Sub

    Public Sub ResizeHeader()
        dbtlpHeader.Width = dbtlp.Width
    End Sub

    ' 名前ラベル作成
    Private Function CreateNameLabel(ByVal ti As TantouInfo) As Label
        Dim nameLabel As New Label()
        ' The label name is built from the staff ID, so two entries with the same ID get labels
        ' with the same name.
        nameLabel.Name = String.Format("txtName{0}", ti.Id)
        nameLabel.Text = ti.Name
        nameLabel.BorderStyle = BorderStyle.None
        nameLabel.AutoEllipsis = True
        nameLabel.TextAlign = ContentAlignment.TopLeft
        nameLabel.Dock = DockStyle.Fill

        nameLabel.TabStop = False

        Return nameLabel
    End Function

    ''' <summary>
    ''' Every DayCell currently in the grid, added row by row in the order RemakeTantouRows creates
    ''' them.
    ''' </summary>
    Private dayCells As New List(Of DayCell)

    ' 日付セルをすべて無効化
    Public Sub InvalidateCells()
        For Each dc As DayCell In dayCells
            ' Refresh repaints each cell immediately rather than just marking it for a later
            ' repaint.
            dc.Refresh()
        Next
    End Sub
    ' 指定された日付セルを選択状態にして、
    ' ほかの日付セルをすべて非選択状態にする。
    Private Sub SelectDayCell(ByVal dc As DayCell)
        For Each d As DayCell In dayCells
            ' Exactly one cell, dc, ends up selected. If dc is not in the list, every cell is
            ' deselected.
            d.Selected = (d Is dc)
        Next
    End Sub

    ' 日付セル作成
    Private Function CreateDayCell(ByVal week As Integer) As DayCell
        Dim newCell As New DayCell()
        newCell.HeaderVisible = False
        newCell.Dock = DockStyle.Fill
        ' Only the weekday column sets the base colour here. Holidays are marked later through
        ' IsHoliday in SetDayText.
        Select Case week
            Case 0
                newCell.NormalBackColor = ScheduleColors.Sunday
            Case 6
                newCell.NormalBackColor = ScheduleColors.Saturday
            Case Else
                newCell.NormalBackColor = Color.White
        End Select
        AddHandler newCell.Click, AddressOf Me.DayCell_Click
        AddHandler newCell.DoubleClick, AddressOf Me.DayCell_DoubleClick
        AddHandler newCell.SelectedChanged, AddressOf Me.DayCell_SelectedChanged
        Return newCell
    End Function

    ' すべてのスケジュールを消去する
    Public Sub ClearAllSchedules()
        For Each dc As DayCell In dayCells
            dc.Items.Clear()
        Next
    End Sub

    ' スケジュールを追加する
    Public Sub AddSchedule(ByVal tantouId As Integer, ByVal targetDate As DateTime, ByVal sche As Schedule)
        ' A date outside the shown week yields no cells, so nothing is added. A negative ID
        ' matches every staff row.
        Dim cells As IEnumerable(Of DayCell) = FindDayCells(tantouId, targetDate)
        For Each dc As DayCell In cells
            dc.Items.Add(sche)
        Next
    End Sub

    ' スケジュールを追加する
    Public Sub AddRangeSchedule(ByVal tantouId As Integer, ByVal targetDate As DateTime, ByVal scheduleArray As IEnumerable(Of Schedule))
        Dim cells As IEnumerable(Of DayCell) = FindDayCells(tantouId, targetDate)
        For Each dc As DayCell In cells
            ' With a negative ID, the same Schedule objects are added to the cell in every row.
            dc.Items.AddRange(scheduleArray)
        Next
    End Sub

    ' 指定されたIDの担当者と日付に応じたセルを探す
    Private Function FindDayCell(ByVal tantouId As Integer, ByVal targetDate As DateTime) As DayCell
        Dim rowIndex As Integer = -1
        Dim colIndex As Integer = -1

        ' 担当者を探す
        For i As Integer = 0 To Me.TantouList.Count - 1
            ' Uses the first row whose ID matches. Nothing is returned when the ID is absent or
            ' the date is outside TargetWeek.
            If Me.TantouList(i).Id = tantouId Then
                rowIndex = i
                Exit For
            End If
        Next

        ' 担当者が見つからない場合は処理終了
        If rowIndex < 0 Then
            Return Nothing
        End If

        ' 日付を探す
        For j As Integer = 0 To 6
            Dim d As DateTime = TargetWeek.AddDays(j)
            If d.Date = targetDate.Date Then
                colIndex = j + 1
                Exit For
            End If
        Next

        ' 日付が見つからない場合は終了
        If colIndex < 0 Then
            Return Nothing
        End If

        Dim dc As DayCell = dbtlp.GetControlFromPosition(colIndex, rowIndex)

        Return dc
    End Function

    ' 指定されたIDの担当者と日付に応じたセルを探す
    Private Function FindDayCells(ByVal tantouId As Integer, ByVal targetDate As DateTime) As IEnumerable(Of DayCell)
        Dim rowIndex As Integer = -1
        Dim colIndex As Integer = -1
        Dim al As New List(Of DayCell)

        For tantouIndex As Integer = 0 To Me.TantouList.Count - 1
            ' セルを探すべき担当者か？
            If tantouId < 0 OrElse tantouId = Me.TantouList(tantouIndex).Id Then
                ' 日付を探す
                For weekIndex As Integer = 0 To 6
                    Dim d As DateTime = Me.TargetWeek.AddDays(weekIndex)
                    If targetDate.Date = d.Date Then
                        ' 見つかった

                        Dim dc As DayCell = dbtlp.GetControlFromPosition(weekIndex + 1, tantouIndex)
                        al.Add(dc)
                    End If
                Next
            End If
        Next

        Return al
    End Function

    ' 日付をセットする
    Private Sub SetDayText()
        For i As Integer = 0 To 6
            Dim day As DateTime = CType(TargetWeek.AddDays(i), DateTime)
            ' 休日？
            Dim holiday As Boolean = False
            ' 休日の背景色
            Dim holidayColor As Color = Color.White
            ' Builds the eight-digit year-month-day integer that HolidayList entries are compared
            ' against.
            Dim intDay As Integer = CInt(day.ToString("yyyyMMdd"))
            ' The abbreviation from ddd follows the current culture.
            Me.DayLabels(i).Text = day.ToString("MM/dd(ddd)")
            holiday = HolidayList.Contains(intDay)
            If holiday Then
                ' Holidays reuse the Sunday colour, whatever weekday they fall on.
                holidayColor = ScheduleColors.Sunday
            Else
                Select Case day.DayOfWeek
                    Case DayOfWeek.Sunday
                        holidayColor = ScheduleColors.Sunday
                    Case DayOfWeek.Saturday
                        holidayColor = ScheduleColors.Saturday
                    Case Else
                        holidayColor = Color.White
                End Select

            End If
            Me.DayLabels(i).BackColor = holidayColor

            ' すべての担当者に対して日付を適応する
            For j As Integer = 0 To Me.TantouList.Count - 1
                Dim col As Integer = i + 1
                Dim cell As DayCell = dbtlp.GetControlFromPosition(col, j)
                ' Rows that are in TantouList but not yet built by RemakeTantouRows have no cell
                ' and are skipped.
                If cell Is Nothing Then
                    Continue For
                End If

                cell.Date = day
                cell.IsHoliday = holiday
            Next
        Next
    End Sub

    Public Sub Redraw()
        ' Reapplies the dates and holiday colours, for example after HolidayList has been edited.
        SetDayText()
    End Sub

    Public Sub Reselect()
        Dim dc As DayCell = SelectedCell
        If dc IsNot Nothing Then
            ' Turns the current cell off and back on, so that any handling of its selection change
            ' runs again.
            dc.Selected = False
            dc.Selected = True
        End If
    End Sub

    Public Sub SelectTantou(ByVal id As Integer)

        ' 現在選択されている列を取得する
        If SelectedCell Is Nothing Then
            Return
        End If
        ' The day column of the current selection is kept, and only the staff row changes.
        Dim col As Integer = dbtlp.GetPositionFromControl(SelectedCell).Column

        ' 担当者の選択
        For i As Integer = 0 To TantouList.Count - 1
            Dim ti As TantouInfo = TantouList(i)
            If ti.Id = id Then
                ' 日付セルを選択状態にする
                Dim dc As DayCell = dbtlp.GetControlFromPosition(col, i)
                dc.Selected = True

                Exit For
            End If
        Next
    End Sub

End Class
