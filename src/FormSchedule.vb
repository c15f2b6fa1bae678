' Runs a schedule window that shows saved schedules in either a month calendar (msMonth) or a
' per-tantou week grid (wsWeek), with a one-day time line (tlOneDay) and a side grid (dgvOther)
' for the selected day. GetData picks the visible view, and GetMonthlySchedule or
' GetWeeklySchedule rebuilds the view's items from database queries made by GetScheduleSql. The
' queries are filtered by the tantou combo only in the month view. Selecting a day copies that
' day's items into the time line, and the non-schedule items also go into the side grid. Toolbar
' buttons open edit dialogs and reload on OK. The initializing flag blocks all loading until the
' form has been shown.
Imports TelreLin.Utility

Public Class FormSchedule
    ''' <summary>
    ''' Stays True until Form_Shown; while set, the selection and month/week change handlers and
    ''' both Get*Schedule methods return at once, so setting up controls in New and Form_Load fires
    ''' no database loads.
    ''' </summary>
    Private initializing As Boolean = True

    ''' <summary>
    ''' A value above 0 makes Form_Shown jump to that schedule's date (and tantou in the week view)
    ''' and select its row; -1 opens at the current date.
    ''' </summary>
    Private scheduleId As Integer = -1
    Private showOtherData As Boolean = True
    ''' <summary>
    ''' 0 means the month view starts checked (see Form_Load); any other value starts the week view.
    ''' </summary>
    Private showMode As Integer = 0
    ''' <summary>
    ''' One character per DayOfWeek starting at Sunday; "1" gives the day a normal share of width
    ''' and anything else shrinks it (see AdjustWeekWidth).
    ''' </summary>
    Private weekWidth As String = "1111111"

    Public Sub New()
        Me.New(-1)
    End Sub
    Public Sub New(ByVal scheduleId As Integer)
        ' この呼び出しはデザイナーで必要です。
        Me.InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        DayCell.ScheduleIcon = iconList.Images("Schedule")
        ' The item icons are assigned on DayCell itself rather than on a control instance, before
        ' any cell is drawn.
        DayCell.ContactIcon = iconList.Images("Contact")
        DayCell.EventIcon = iconList.Images("Event")
        DayCell.ProjectIcon = iconList.Images("Project")

        Me.scheduleId = scheduleId
        ' These settings are read once here; tsbSetting_Click reads GetOtherSchedule and WeekWidth
        ' again after the options dialog.
        Me.showOtherData = Ini.Schedule.GetOtherSchedule
        Me.showMode = Ini.Schedule.StartUpView
        Me.weekWidth = Ini.Schedule.WeekWidth

        AdjustWeekWidth()
        dgvOther.Visible = Me.showOtherData

        ' The tantou filter only takes effect in the month view (GetScheduleSql checks
        ' tsmiMonthlyView), so its combo is shown only when that view starts.
        tslTantou.Visible = (showMode = 0)
        tscbTantou.Visible = (showMode = 0)
    End Sub

    Private Sub FormSchedule_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stored as a fraction of the container width, so a later window of another width keeps
        ' the same proportion; for example 300 of 1000 pixels is saved as 0.3.
        Ini.Schedule.SplitterDistance = CStr(Me.sc.SplitterDistance / Me.sc.Width)
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DataBase.Master.InitTantouToolStripComboBox(Me.tscbTantou, "")

        ' Holidays are loaded into both views before either draws its first dates.
        Me.ResetHoliday()

        Me.tlOneDay.StartTime = Ini.Schedule.TimeLineStart
        Me.tlOneDay.EndTime = Ini.Schedule.TimeLineEnd

        Me.msMonth.SelectedCell = Nothing
        Me.msMonth.TargetMonth = Now
        ' MakeTantouRows must run before the week view can place items, because GetWeeklySchedule
        ' adds each item under a tantou id row.
        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Lock)
            Me.MakeTantouRows(ma)
        End Using

        Me.wsWeek.RemakeTantouRows()
        Me.wsWeek.TargetWeek = Now
        Me.wsWeek.Visible = False

        ' Both menu checks are derived from showMode so exactly one is checked; the view
        ' visibilities then follow the checks.
        Me.tsmiMonthlyView.Checked = (Me.showMode = 0)
        Me.tsmiWeeklyView.Checked = Not Me.tsmiMonthlyView.Checked

        Me.msMonth.Visible = Me.tsmiMonthlyView.Checked
        Me.wsWeek.Visible = Me.tsmiWeeklyView.Checked
        If Me.wsWeek.Visible = True Then
            Me.wsWeek.ResizeHeader()
        End If

        ' Non-admin users start with the combo on their own id, so the first month load is
        ' filtered to them.
        If User.Current.IsAdmin = False Then
            Me.tscbTantou.SelectedItem = User.Current.Id
        End If

        ' A missing or malformed stored ratio makes CDbl or the SplitterDistance setter throw; the
        ' exception is swallowed and the designer distance is kept.
        Try
            Me.sc.SplitterDistance = CInt(Me.sc.Width * CDbl(Ini.Schedule.SplitterDistance))
        Catch
        End Try
    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Cleared first so the loads below and the selection handlers they trigger are no longer
        ' suppressed.
        Me.initializing = False

        ' Falls back to the current date when scheduleId is not positive or its row gives no valid
        ' date.
        Dim targetDate As Date = Me.GetScheduleDate(Me.scheduleId)
        Dim beforeMonth As Date
        Dim tantouId As Integer
        Dim beforeWeek As Date

        If Me.tsmiMonthlyView.Checked = True Then
            beforeMonth = Me.msMonth.TargetMonth

            Me.msMonth.TargetMonth = targetDate
            ' If the target lies in the month already shown, the schedule load is done directly
            ' here; a different month is left to the month-change path
            ' (msMonth_DisplayMonthChanged), which loads on its own.
            If beforeMonth.Year = targetDate.Year And beforeMonth.Month = targetDate.Month Then
                Me.GetMonthlySchedule()
            End If

            Me.msMonth.SelectedDay = targetDate
            Me.msMonth.Focus()

        Else
            ' In the week view the schedule's first tantou id is selected as well, so its row is
            ' in focus; -1 when none is found.
            tantouId = Me.GetScheduleTantouId(Me.scheduleId)
            beforeWeek = Me.wsWeek.TargetWeek

            Me.wsWeek.TargetWeek = targetDate
            Me.wsWeek.SelectedDay = targetDate
            Me.wsWeek.SelectTantou(tantouId)
            Me.wsWeek.Focus()

        End If

        ' After the day's items are in the time line, the row holding the requested schedule is
        ' selected, which also enables Update and Delete through tlOneDay_SelectedRowChanged.
        If 0 < Me.scheduleId Then
            For Each r As TimeRow In tlOneDay.Rows
                If r.HasSchedule = False Then
                    Continue For
                End If
                If r.Schedule.Id = Me.scheduleId Then
                    r.Selected = True
                End If
            Next
        End If

        ' Focus is set again at the end because selecting the time line row may have moved it.
        If Me.tsmiMonthlyView.Checked = True Then
            Me.msMonth.Focus()
        Else
            Me.wsWeek.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a row with a schedule edits it and an empty row starts a new entry, both by
    ''' going through the same toolbar handler as the buttons.
    ''' </summary>
    Private Sub tlOneDay_RowDoubleClick(ByVal sender As Object, ByVal e As TelreLin.TimeLine.RowDoubleClickEventArgs) Handles tlOneDay.RowDoubleClick
        If Me.tlOneDay.SelectedRow Is Nothing Then
            Return
        End If

        If Me.tlOneDay.SelectedRow.HasSchedule = True Then
            Me.tsbUpdate.PerformClick()
        Else
            Me.tsbInsert.PerformClick()
        End If
    End Sub

    Private Sub tssbOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssbViewOption.Click, tssbSettingMenu.Click
        ' Clicking the main part of either split button opens its drop-down, so the two behave
        ' like plain menu buttons.
        Dim ts As ToolStripSplitButton = DirectCast(sender, ToolStripSplitButton)
        ts.ShowDropDown()
    End Sub

    Private Sub tscbTantou_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscbTantou.SelectedIndexChanged
        ' The combo changes the WHERE clause built by GetScheduleSql, so the month is reloaded,
        ' repainted and the selected day re-selected to refill the time line.
        Me.GetMonthlySchedule()
        Me.msMonth.Refresh()
        Me.msMonth.Reselect()
    End Sub

    Private Sub tsbMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrev.Click, tsbNext.Click
        Dim ts As ToolStripButton = DirectCast(sender, ToolStripButton)
        ' The button's Tag holds the step sign; a Tag of 1 moves one month in the month view or 7
        ' days in the week view, and -1 moves back.
        Dim direction As Integer = CInt(ts.Tag)

        If Me.tsmiMonthlyView.Checked = True Then
            Me.msMonth.SelectedDay = Me.msMonth.SelectedDay.AddMonths(direction)

            ' Tooltips name the months either side of TargetMonth as it stands after the move.
            Me.tsbPrev.ToolTipText = Me.msMonth.TargetMonth.AddMonths(-1).ToString("yyyy年M月")
            Me.tsbNext.ToolTipText = Me.msMonth.TargetMonth.AddMonths(1).ToString("yyyy年M月")

            Me.msMonth.Reselect()
        Else
            Me.wsWeek.TargetWeek = Me.wsWeek.TargetWeek.AddDays(direction * 7)
            Me.wsWeek.Reselect()
        End If
    End Sub

    '表示オプション - 月ビュー/週ビュー
    Private Sub tsmiMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiMonthlyView.Click, tsmiWeeklyView.Click
        ' Clicking the view that is already checked does nothing; otherwise both checks and both
        ' visibilities are switched before any load, because the Get*Schedule methods skip a view
        ' that is not visible.
        If sender Is Me.tsmiMonthlyView Then
            If Me.tsmiMonthlyView.Checked = True Then
                Return
            End If

            Me.tsmiMonthlyView.Checked = True
            Me.tsmiWeeklyView.Checked = False
            Me.msMonth.Visible = Me.tsmiMonthlyView.Checked
            Me.wsWeek.Visible = Me.tsmiWeeklyView.Checked

            ' An unset SelectedDay in the week view equals Nothing (the default Date), so the
            ' month view falls back to today.
            Dim targetDate As Date = If(Me.wsWeek.SelectedDay = Nothing, Now, Me.wsWeek.SelectedDay)
            Me.msMonth.TargetMonth = targetDate
            Me.msMonth.RedrawCalendar()

            Me.msMonth.SelectedDay = targetDate
            Me.msMonth.Reselect()

            Me.tslTantou.Visible = True
            Me.tscbTantou.Visible = True

            Me.msMonth.Focus()
        Else
            If Me.tsmiWeeklyView.Checked = True Then
                Return
            End If

            Me.tsmiMonthlyView.Checked = False
            Me.tsmiWeeklyView.Checked = True
            Me.msMonth.Visible = Me.tsmiMonthlyView.Checked
            Me.wsWeek.Visible = Me.tsmiWeeklyView.Checked

            ' The previous week is captured so the week is reloaded only when the selected day
            ' falls in another week.
            Dim beforeTargetWeek As Date = Me.wsWeek.TargetWeek
            '前週の日曜日にする
            Dim targetWeek As Date = Me.msMonth.SelectedDay.AddDays(0 - Me.msMonth.SelectedDay.DayOfWeek)
            Me.wsWeek.TargetWeek = Me.msMonth.SelectedDay
            If beforeTargetWeek.Date <> targetWeek.Date Then
                Me.GetWeeklySchedule()
            End If
            Me.wsWeek.Redraw()
            Me.wsWeek.Refresh()
            Me.wsWeek.SelectedDay = Me.msMonth.SelectedDay
            Me.wsWeek.Reselect()

            ' The tantou combo is hidden because GetScheduleSql ignores it outside the month view.
            Me.tslTantou.Visible = False
            Me.tscbTantou.Visible = False

            Me.wsWeek.ResizeHeader()

            Me.wsWeek.Focus()
        End If
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click
        ' Insert starts from the selected day in the active view; Update and Delete take the
        ' selected time line row's schedule id. The edit dialog then gets mode, date, id and, for
        ' Insert only, the tantou string.
        Dim targetDate As Date = Now
        Dim scheduleId As Integer
        Dim mode As EditMode = EditMode.Insert
        scheduleId = -1
        ' Tantou ids are passed as "<id>" strings; "<-1>" is kept when no tantou applies, which in
        ' the month view is always the case for admin users.
        Dim tantouId As String = "<-1>"

        If sender Is Me.tsbInsert Then
            If Me.tsmiWeeklyView.Checked = True Then
                targetDate = Me.wsWeek.SelectedDay
                ' In the week view the new entry goes to the selected tantou row, or "<-1>" when
                ' no row is selected.
                tantouId = String.Format("<{0}>", If(Me.wsWeek.SelectedTantou Is Nothing, -1, Me.wsWeek.SelectedTantou.Id))
            Else
                targetDate = Me.msMonth.SelectedDay
                If User.Current.IsAdmin = False Then
                    If Me.tscbTantou.SelectedItem IsNot Nothing Then
                        tantouId = String.Format("<{0}>", DirectCast(Me.tscbTantou.SelectedItem, ComboItem).Id)
                    Else
                        tantouId = String.Format("<{0}>", User.Current.Id)
                    End If
                End If
            End If

            Dim nowTime As Date = Now
            If Me.tlOneDay.SelectedRow IsNot Nothing Then
                nowTime = Me.tlOneDay.SelectedRow.Date
            End If
            targetDate = New Date(targetDate.Year, targetDate.Month, targetDate.Day, nowTime.Hour, nowTime.Minute, nowTime.Second)

        ElseIf sender Is Me.tsbUpdate Then
            ' Update and Delete do nothing without a selected row that carries a schedule;
            ' tlOneDay_SelectedRowChanged also keeps both buttons disabled in that case.
            If Me.tlOneDay.SelectedRow Is Nothing Then
                Return
            End If

            If Me.tlOneDay.SelectedRow.HasSchedule = False Then
                Return
            End If
            mode = EditMode.Update
            scheduleId = Me.tlOneDay.SelectedRow.Schedule.Id

        ElseIf sender Is Me.tsbDelete Then
            If Me.tlOneDay.SelectedRow Is Nothing Then
                Return
            End If

            If Me.tlOneDay.SelectedRow.HasSchedule = False Then
                Return
            End If
            mode = EditMode.Delete
            scheduleId = Me.tlOneDay.SelectedRow.Schedule.Id
        End If

        Using fes As New FormEditSchedule(mode, targetDate, scheduleId, -1)
            If mode = EditMode.Insert Then
                fes.TantouId = tantouId
            End If
            ' A cancelled dialog returns before GetData, so the views are reloaded only after an
            ' OK; leaving the Using block disposes the dialog in both paths.
            If fes.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using

        Me.GetData()
    End Sub

    Private Sub tlOneDay_SelectedRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlOneDay.SelectedRowChanged
        ' Both buttons start disabled on every change and are enabled only for a row that holds a
        ' schedule.
        Me.tsbUpdate.Enabled = False
        Me.tsbDelete.Enabled = False

        If Me.tlOneDay.SelectedRow Is Nothing Then
            Return
        End If

        If Me.tlOneDay.SelectedRow.HasSchedule = False Then
            Return
        End If

        Me.tsbUpdate.Enabled = True
        Me.tsbDelete.Enabled = True
    End Sub

    Private Sub dgvOther_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvOther.CellPainting
        ' Header rows (RowIndex below 0) are left to the grid's default painting.
        If e.RowIndex < 0 Then
            Return
        End If

        ' The type column (index 0) is painted as is; the content column is reduced to at most
        ' three lines before painting.
        If e.ColumnIndex <= 0 Then
            PaintAssist.DataGridViewCellPaint(sender, e, Nothing, TextFormatFlags.Default, Nothing)

        Else
            '内容欄.... （テキストを行単位化し、3行目以降はカットする）
            Dim text As String = e.FormattedValue.ToString.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            Dim lines As String() = text.Split(CChar(vbLf))
            ' ReDim Preserve fixes the array at three elements: "a\nb\nc\nd" keeps "a","b","c",
            ' while a single line "a" is padded with two Nothing entries that Join turns into
            ' empty lines.
            ReDim Preserve lines(2)
            text = String.Join(vbCrLf, lines)
            PaintAssist.DataGridViewCellPaint(sender, e, Nothing, (TextFormatFlags.EndEllipsis Or TextFormatFlags.WordEllipsis), text)
        End If

    End Sub


    Private Sub tlOneDay_RowCheckedChanged(ByVal sender As Object, ByVal e As TelreLin.TimeLine.RowCheckedChangedEventArgs) Handles tlOneDay.RowCheckedChanged
        ' A negative id means the checked row has no stored schedule, so nothing is written.
        If e.ScheduleId < 0 Then
            Return
        End If

        ' After the database write, the matching in-memory Schedule of the selected day is updated
        ' too, so the calendar shows the new status without a reload.
        Utility.Update.SetScheduleStatus(e.ScheduleId, e.Checked)

        If Me.tsmiMonthlyView.Checked = True Then
            If Me.msMonth.SelectedCell Is Nothing Then
                Return
            End If

            For Each s As Schedule In Me.msMonth.SelectedCell.Items
                ' Only items of type Schedule carry this status; contact, event and project items
                ' with the same Id number are skipped.
                If s.Type <> ScheduleType.Schedule Then
                    Continue For
                End If
                If s.Id <> e.ScheduleId Then
                    Continue For
                End If
                s.Status = e.Checked
                Exit For
            Next

        Else
            If Me.wsWeek.SelectedCell Is Nothing Then
                Return
            End If

            For Each s As Schedule In Me.wsWeek.SelectedCell.Items
                If s.Type <> ScheduleType.Schedule Then
                    Continue For
                End If
                If s.Id <> e.ScheduleId Then
                    Continue For
                End If
                s.Status = e.Checked
                Exit For
            Next

        End If
    End Sub

    Private Sub msMonth_SelectionDayChanged(ByVal sender As Object, ByVal e As TelreLin.DayCellEventArgs) Handles msMonth.SelectionDayChanged
        If Me.initializing = True Then
            Return
        End If

        ' Both day panels are emptied before they are refilled, so a day with no items shows empty
        ' panels.
        Me.tlOneDay.Clear()
        Me.dgvOther.Rows.Clear()

        Me.tlOneDay.TargetDate = e.Day
        If 0 < Me.msMonth.SelectedCell.Items.Count Then
            ' The time line receives every item of the day, while only the non-Schedule items are
            ' also listed in dgvOther.
            Me.tlOneDay.Items.AddRange(Me.msMonth.SelectedCell.Items)

            Dim others As IEnumerable(Of Schedule) = From s As Schedule In Me.msMonth.SelectedCell.Items Where s.Type <> ScheduleType.Schedule

            For Each s As Schedule In others
                Dim typeString As String = ""
                Dim detailString As String = ""
                Select Case s.Type
                    Case ScheduleType.Contact : typeString = "対応履歴"
                    Case ScheduleType.Event : typeString = "お知らせ"
                    Case ScheduleType.Project : typeString = "商談"
                End Select
                ' Builds three lines: customer name, then "[tantou names] title", then detail; {0}
                ' is the line break and {1} to {4} are the fields.
                detailString = String.Format("{1}{0}[{2}] {3}{0}{4}", vbCrLf, s.CustomerName, s.TantouName, s.Title, s.Detail)
                Dim rowIdx As Integer = Me.dgvOther.Rows.Add(typeString, detailString)
                Dim dvr As DataGridViewRow = Me.dgvOther.Rows(rowIdx)
                ' The row keeps its Schedule in Tag so dgvOther_CellDoubleClick can open the
                ' matching editor.
                dvr.Tag = s
            Next

            ' Clears the grid's default selection of the first row after filling.
            Me.dgvOther.ClearSelection()
        End If
        Me.tlOneDay.RemakeRows()   '必ずコールする
    End Sub

    Private Sub msMonth_DisplayMonthChanged(ByVal sender As Object, ByVal e As TelreLin.DisplayMonthChangedEventArgs) Handles msMonth.DisplayMonthChanged
        If Me.initializing = True Then
            Return
        End If

        ' A new month needs a new date range for the queries, so the whole month is reloaded.
        Me.GetMonthlySchedule()
    End Sub

    Private Sub msMonth_DayDoubleClick(ByVal sender As Object, ByVal e As TelreLin.DayCellEventArgs) Handles msMonth.DayDoubleClick
        ' Double-clicking a day goes through the Insert button so it follows the same path,
        ' including the reload after OK.
        Me.tsbInsert.PerformClick()
    End Sub


    Private Sub wsWeek_SelectionWeekChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wsWeek.SelectionWeekChanged
        If Me.initializing = True Then
            Return
        End If

        ' A new week needs a new date range for the queries, so the whole week is reloaded.
        Me.GetWeeklySchedule()
    End Sub

    Private Sub wsWeek_SelectionDayChanged(ByVal sender As Object, ByVal e As TelreLin.DayCellEventArgs) Handles wsWeek.SelectionDayChanged
        If Me.initializing = True Then
            Return
        End If

        ' Same refill as msMonth_SelectionDayChanged, but fed from the week view's selected cell.
        Me.tlOneDay.Clear()
        Me.dgvOther.Rows.Clear()

        Me.tlOneDay.TargetDate = e.Day
        If 0 < Me.wsWeek.SelectedCell.Items.Count Then
            Me.tlOneDay.Items.AddRange(Me.wsWeek.SelectedCell.Items)

            Dim others As IEnumerable(Of Schedule) = From s As Schedule In wsWeek.SelectedCell.Items Where s.Type <> ScheduleType.Schedule

            For Each s As Schedule In others
                Dim typeString As String = ""
                Dim detailString As String = ""
                Select Case s.Type
                    Case ScheduleType.Contact : typeString = "対応履歴"
                    Case ScheduleType.Event : typeString = "お知らせ"
                    Case ScheduleType.Project : typeString = "商談"
                End Select
                detailString = String.Format("{1}{0}[{2}] {3}{0}{4}", vbCrLf, s.CustomerName, s.TantouName, s.Title, s.Detail)
                Dim rowIdx As Integer = Me.dgvOther.Rows.Add(typeString, detailString)
                Dim dvr As DataGridViewRow = Me.dgvOther.Rows(rowIdx)
                dvr.Tag = s
            Next

            Me.dgvOther.ClearSelection()
        End If
        Me.tlOneDay.RemakeRows()   '必ずコールする
    End Sub

    Private Sub tsbSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiSetting.Click
        Using df As New DialogOption(DialogOption.TabKind.Schedule)
            ' The settings are applied only after OK; on cancel the dialog is disposed and nothing
            ' is re-read.
            If df.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using

        ' The options dialog may have changed these settings, so they are re-read, applied to the
        ' layout and grid, and the data reloaded; turning off the other data also drops those
        ' items from the next load.
        Me.showOtherData = Ini.Schedule.GetOtherSchedule
        Me.weekWidth = Ini.Schedule.WeekWidth

        AdjustWeekWidth()
        dgvOther.Visible = Me.showOtherData

        Me.GetData()
    End Sub

    Private Sub wsWeek_DayDoubleClick(ByVal sender As Object, ByVal e As TelreLin.DayCellEventArgs) Handles wsWeek.DayDoubleClick
        Me.tsbInsert.PerformClick()
    End Sub

    Private Sub tsmiHoliday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiHoliday.Click
        ' Cancelling the holiday master leaves the current holiday lists and drawing untouched.
        Using fmh As New FormMasterHoliday
            If fmh.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using

        ' Holidays are reloaded into both views, but only the visible one is redrawn; the other
        ' picks them up when it is next drawn.
        Me.ResetHoliday()
        If Me.tsmiMonthlyView.Checked = True Then
            Me.msMonth.RedrawCalendar()
        Else
            Me.wsWeek.Redraw()
            Me.wsWeek.Refresh()
        End If
    End Sub

    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        ' ss is used only to check that a day is selected and has items; the printed rows come
        ' from a new query over that whole day.
        Dim ss As IEnumerable(Of Schedule) = Nothing
        Dim targetDate As Date = Now

        If Me.tsmiMonthlyView.Checked = True Then
            If Me.msMonth.SelectedCell IsNot Nothing Then
                ss = Me.msMonth.SelectedCell.Items
                targetDate = Me.msMonth.SelectedDay
            End If

        Else
            If Me.wsWeek.SelectedCell IsNot Nothing Then
                ss = Me.wsWeek.SelectedCell.Items
                targetDate = Me.wsWeek.SelectedDay
            End If
        End If

        If ss Is Nothing Then
            MsgBox("日付が選択されていません。", MsgBoxStyle.Information, Me.Text)
            Return
        End If

        If ss.Count <= 0 Then
            MsgBox("選択された日付にはスケジュールが登録されていません。", MsgBoxStyle.Information, Me.Text)
            Return
        End If

        Dim result As String()
        Dim sql As String
        ' Only the schedule query (index 0) is used, with the same tantou filter the month view
        ' currently applies.
        result = GetScheduleSql()
        sql = result(0)

        Dim ps As New Dictionary(Of String, Object)
        ' START_DATE is compared as a 12-digit number yyyyMMddHHmm, so the bounds ending in 0000
        ' and 2359 take in every time of the target day.
        ps("@wh_START_DATE_S") = CDec(String.Format("{0:yyyyMMdd}0000", targetDate))
        ps("@wh_START_DATE_E") = CDec(String.Format("{0:yyyyMMdd}2359", targetDate))

        Dim ds As New List(Of rptScheduleList.PrintData)
        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Lock)
            ma.ExecuteReader(sql, ps)
            While ma.Read = True
                Dim d As New rptScheduleList.PrintData
                ' Status is printed as the text of a Boolean, True only when STATUS is 1.
                d.Status = CStr(CInt(ma.Field("STATUS", CInt(0))) = 1)
                d.Scope = Format.ToLongDateString(CStr(ma.Field("START_DATE", "")))
                ' The schedule's own CUSTOMER_NAME is used first and the joined customer master
                ' name is the fallback.
                d.CustomerName = CStr(ma.Field("CUSTOMER_NAME", ma.Field("MC_CUSTOMER_NAME", "")))
                d.Place = CStr(ma.Field("PLACE", ""))
                d.Detail = CStr(ma.Field("TITLE", "") & vbCrLf & ma.Field("DETAIL", ""))

                ds.Add(d)
            End While
        End Using

        Using rp As New rptScheduleList
            rp.PrintDataList = ds
            rp.TargetDate = targetDate
            Using dp As New DialogPrint("スケジュール印刷", rp, False)
                dp.ShowDialog(Me)
            End Using
        End Using
    End Sub

    Private Sub tsbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        ' The form reports OK to any caller that shows it as a dialog before closing.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub dgvOther_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOther.CellDoubleClick
        ' Clicks on header cells are ignored.
        If e.RowIndex < 0 Then
            Return
        End If
        If e.ColumnIndex < 0 Then
            Return
        End If

        Dim dgvr As DataGridViewRow = dgvOther.Rows(e.RowIndex)
        ' Only rows filled by the day-selection handlers carry a Schedule in Tag; a row without
        ' one is ignored.
        Dim s As Schedule = DirectCast(dgvr.Tag, Schedule)
        If s Is Nothing Then
            Return
        End If

        Dim f As Form = Nothing

        ' Each item type opens its own editor; for Project and any other type f stays Nothing, so
        ' no dialog opens and the view is simply reloaded.
        Select Case s.Type
            Case ScheduleType.Contact
                '対応履歴
                f = New FormEditContact(EditMode.Update, -1, s.Id)

            Case ScheduleType.Event
                'お知らせ
                f = New FormEditEvent2(s.Id, s.Date)

            Case ScheduleType.Project
                '商談

        End Select

        If f IsNot Nothing Then
            ' Using disposes the editor whether it returns OK or not; a non-OK result skips the
            ' reload.
            Using f
                If f.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Return
                End If
            End Using
        End If

        Me.GetData()
    End Sub

#Region "Functions"

    Private Sub ResetHoliday()
        ' Both lists are cleared before Holiday.Reload so removed holidays disappear; the week
        ' view takes only the integer keys, the month view the key and its text.
        Me.msMonth.HolidayList.Clear()
        Me.wsWeek.HolidayList.Clear()

        Holiday.Reload()

        For Each hol As KeyValuePair(Of Integer, String) In Holiday.Holidays
            Me.wsWeek.HolidayList.Add(hol.Key)
            Me.msMonth.HolidayList.Add(hol.Key, hol.Value)
        Next
    End Sub

    ''' <summary>
    ''' Reads the schedule's START_DATE and returns its date part; for an id not above 0, a missing
    ''' row or text that IsDate rejects, the current date and time are returned.
    ''' </summary>
    Private Function GetScheduleDate(ByVal scheduleId As Integer) As Date
        Dim d As Date = Now

        If (0 < scheduleId) Then
            Dim sql As String
            Dim ps As Dictionary(Of String, Object)

            sql = ""
            sql &= " SELECT"
            sql &= "   START_DATE"
            sql &= " FROM"
            sql &= "   T_SCHEDULE"
            sql &= " WHERE"
            sql &= "   SCHEDULE_ID = @wh_SCHEDULE_ID"
            sql &= " "
            ps = New Dictionary(Of String, Object)
            ps("@wh_SCHEDULE_ID") = scheduleId

            Dim scheduleDate As String = ""
            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Lock)
                scheduleDate = CStr(ma.ExecuteScalar(sql, ps, ""))
            End Using
            ' The stored value is converted to a date string first, and IsDate guards CDate
            ' against values that still cannot be read as a date.
            scheduleDate = Format.ToLongDateString(scheduleDate)
            If IsDate(scheduleDate) = True Then
                d = CDate(scheduleDate).Date
            End If
        End If

        Return d
    End Function

    ''' <summary>
    ''' Returns the first id from the schedule's tantou string, or -1 when the id is not above 0,
    ''' the row is missing or the string yields no ids.
    ''' </summary>
    Private Function GetScheduleTantouId(ByVal scheduleId As Integer) As Integer
        Dim tantouId As Integer = -1

        If 0 < scheduleId Then
            Dim sql As String
            Dim ps As Dictionary(Of String, Object)

            sql = ""
            sql &= " SELECT"
            sql &= "   TANTOU_ID"
            sql &= " FROM"
            sql &= "   T_SCHEDULE"
            sql &= " WHERE"
            sql &= "   SCHEDULE_ID = @wh_SCHEDULE_ID"
            sql &= " "
            ps = New Dictionary(Of String, Object)
            ps("@wh_SCHEDULE_ID") = scheduleId

            Dim stid As String = "<-1>"
            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Lock)
                stid = CStr(ma.ExecuteScalar(sql, ps, "<-1>"))
            End Using
            Dim tantou As Integer() = DataBase.Master.SplitTantouIdToIntegers(stid)
            If tantou.Length <> 0 Then
                tantouId = tantou(0)
            End If
        End If

        Return tantouId
    End Function

    Private Sub AdjustWeekWidth()
        ' Short settings are padded with "1", so "11" becomes "1111111" and every day keeps its
        ' normal width; both layouts stay suspended while all seven widths are set.
        Me.weekWidth = Me.weekWidth.PadRight(7, "1"c)
        Me.msMonth.SuspendTableLayout()
        Me.wsWeek.SuspendTableLayout()

        Dim cnt As Integer = 0
        For i As Integer = 0 To 6
            If Me.weekWidth.Chars(i) = "1"c Then
                cnt += 1
            End If
        Next
        ' Each shrunk day takes 10 and the others share the rest: with "1111100", cnt is 5 and
        ' unit is (100 - 20) / 5 = 16, so Sunday to Thursday get 16 and Friday and Saturday get
        ' 10.
        Dim unit As Single = CSng((100 - (10 * (7 - cnt))) / cnt)

        For i As Integer = 0 To 6
            Dim val As Integer = 0
            If Me.weekWidth.Chars(i) <> "1"c Then
                val = 10
            Else
                ' CInt rounds the share, so the seven widths need not add up to exactly 100.
                val = CInt(unit)
            End If

            Me.msMonth(CType(i, DayOfWeek)) = val
            Me.wsWeek.WeekWidth(CType(i, DayOfWeek)) = val
        Next

        Me.msMonth.ResumeTableLayout()
        Me.wsWeek.ResumeTableLayout()
    End Sub

    ''' <summary>
    ''' Reloads only the visible view and re-selects its day, which refills the time line and the
    ''' side grid through the selection handlers.
    ''' </summary>
    Public Sub GetData()
        If Me.tsmiMonthlyView.Checked = True Then
            Me.GetMonthlySchedule()
            Me.msMonth.Reselect()
        Else
            Me.GetWeeklySchedule()
            Me.wsWeek.Reselect()
        End If
    End Sub

    Private Sub GetMonthlySchedule()
        ' Skipped before Form_Shown and while the week view is shown, so the month view is loaded
        ' only when it is the active view.
        If Me.initializing = True Then
            Return
        End If
        If Me.msMonth.Visible = False Then
            Return
        End If

        Me.tslNow.Text = Me.msMonth.TargetMonth.ToString("yyyy年MM月")
        Me.tsbPrev.Text = "前月"
        Me.tsbNext.Text = "翌月"

        Dim result As String()
        Dim scheduleSql As String
        Dim contactSql As String
        Dim contactDetailSql As String
        Dim eventSql As String
        Dim projectSql As String
        Dim ps As Dictionary(Of String, Object)
        result = Me.GetScheduleSql()
        scheduleSql = result(0)
        contactSql = result(1)
        contactDetailSql = result(2)
        eventSql = result(3)
        projectSql = result(4)

        ps = New Dictionary(Of String, Object)

        Dim scheduleList As New List(Of Schedule)

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The calendar is cleared inside the Try so the cursor is restored by the Finally even
            ' when clearing or a query throws.
            Me.msMonth.Clear()

            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Lock)
                ' The schedule table is filtered on the numeric yyyyMMddHHmm value, while the
                ' contact, event and project tables use real date bounds from 00:00:00 to
                ' 23:59:59; both span StartDate to FinishDate of the calendar.
                ps("@wh_START_DATE_S") = CDec(String.Format("{0:yyyyMMdd}0000", msMonth.StartDate))
                ps("@wh_START_DATE_E") = CDec(String.Format("{0:yyyyMMdd}2359", msMonth.FinishDate))
                ma.ExecuteReader(scheduleSql, ps)
                Me.SetScheduleData(ma, scheduleList)

                ' All queries run one after another on the same MDBAssist, each reader being read
                ' to its end by its Set* method before the next ExecuteReader.
                If Me.showOtherData = True Then
                    ps.Clear()
                    ps("@wh_DATE1") = CDate(msMonth.StartDate.ToString("yyyy/MM/dd 00:00:00"))
                    ps("@wh_DATE2") = CDate(msMonth.FinishDate.ToString("yyyy/MM/dd 23:59:59"))
                    ma.ExecuteReader(contactSql, ps)
                    Me.SetContactData(ma, scheduleList, contactDetailSql)

                    ma.ExecuteReader(eventSql, ps)
                    Me.SetEventData(ma, scheduleList)

                    ma.ExecuteReader(projectSql, ps)
                    Me.SetProjectData(ma, scheduleList)
                End If

                ' Tantou names are resolved in one pass after all item types have been collected.
                Me.SetTantouNames(ma, scheduleList)
            End Using

            For Each s As Schedule In scheduleList
                ' Each item is placed in the calendar cell for its date with the time of day
                ' removed.
                Me.msMonth.Days(s.Date.Date).Items.Add(s)
            Next

        Finally
            Me.Cursor = Cursors.Default
            GC.Collect()
        End Try
    End Sub

    Private Sub GetWeeklySchedule()
        If Me.initializing = True Then
            Return
        End If
        If Me.wsWeek.Visible = False Then
            Return
        End If

        ' The label shows the 7 days from TargetWeek through TargetWeek plus 6.
        Me.tslNow.Text = String.Format("{0:yyyy/M/d}～{1:yyyy/M/d}", Me.wsWeek.TargetWeek, Me.wsWeek.TargetWeek.AddDays(6))
        Me.tsbPrev.Text = "前週"
        Me.tsbNext.Text = "翌週"

        Dim result As String()
        Dim scheduleSql As String
        Dim contactSql As String
        Dim contactDetailSql As String
        Dim eventSql As String
        Dim projectSql As String
        Dim ps As Dictionary(Of String, Object)
        result = Me.GetScheduleSql()
        scheduleSql = result(0)
        contactSql = result(1)
        contactDetailSql = result(2)
        eventSql = result(3)
        projectSql = result(4)

        ps = New Dictionary(Of String, Object)

        Dim scheduleList As New List(Of Schedule)

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Existing items are removed and the grid repainted before the queries, so an empty
            ' week shows no stale items.
            Me.wsWeek.ClearAllSchedules()
            Me.wsWeek.Refresh()

            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Lock)
                ps("@wh_START_DATE_S") = CDec(String.Format("{0:yyyyMMdd}0000", Me.wsWeek.TargetWeek.AddDays(0)))
                ps("@wh_START_DATE_E") = CDec(String.Format("{0:yyyyMMdd}2359", Me.wsWeek.TargetWeek.AddDays(6)))
                ma.ExecuteReader(scheduleSql, ps)
                Me.SetScheduleData(ma, scheduleList)

                ' Project rows are not queried in the week view; only schedules, contacts and
                ' events are loaded here.
                If Me.showOtherData = True Then
                    ps.Clear()
                    ps("@wh_DATE1") = CDate(Me.wsWeek.TargetWeek.AddDays(0).ToString("yyyy/MM/dd 00:00:00"))
                    ps("@wh_DATE2") = CDate(Me.wsWeek.TargetWeek.AddDays(6).ToString("yyyy/MM/dd 23:59:59"))
                    ma.ExecuteReader(contactSql, ps)
                    Me.SetContactData(ma, scheduleList, contactDetailSql)

                    ma.ExecuteReader(eventSql, ps)
                    Me.SetEventData(ma, scheduleList)
                End If

                Me.SetTantouNames(ma, scheduleList)
            End Using

            For Each s As Schedule In scheduleList
                ' An item is added once for each tantou id in its string, so an item shared by two
                ' tantous appears in both rows; a Nothing result skips the item.
                Dim tantous As Integer() = DataBase.Master.SplitTantouIdToIntegers(s.TantouId)
                If tantous Is Nothing Then
                    Continue For
                End If

                For Each tid As Integer In tantous
                    Me.wsWeek.AddSchedule(tid, s.Date, s)
                Next
            Next

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds five SQL texts in a fixed order (schedule, contact, contact detail, event, project);
    ''' the Get*Schedule methods and tsbPrint_Click read them by index.
    ''' </summary>
    Private Function GetScheduleSql() As String()
        Dim scheduleSql As String
        scheduleSql = ""
        scheduleSql &= " SELECT"
        scheduleSql &= "   TS.*"
        scheduleSql &= "  ,MC.CUSTOMER_NAME AS MC_CUSTOMER_NAME"
        scheduleSql &= "  ,MC.CUSTOMER_RYAKU2"
        scheduleSql &= " FROM"
        scheduleSql &= "   T_SCHEDULE TS"
        scheduleSql &= "   LEFT OUTER JOIN"
        scheduleSql &= "   M_CUSTOMER MC"
        scheduleSql &= "   ON TS.CUSTOMER_ID = MC.CUSTOMER_ID"
        scheduleSql &= " WHERE"
        ' START_DATE is stored as text, so VAL turns it into a number to compare with the 12-digit
        ' bounds and to sort by.
        scheduleSql &= "   VAL(START_DATE) BETWEEN @wh_START_DATE_S AND @wh_START_DATE_E"
        scheduleSql &= "   AND {0}"
        scheduleSql &= " ORDER BY"
        scheduleSql &= "   VAL(START_DATE) ASC"
        scheduleSql &= "  ,SCHEDULE_ID ASC"
        scheduleSql &= " "
        ' The filter applies only when a combo entry after index 0 is selected and the month view
        ' is checked; otherwise "1 = 1" keeps every row.
        If 0 < tscbTantou.SelectedIndex AndAlso tsmiMonthlyView.Checked = True Then
            ' Two formats are needed: the first puts in a condition that still contains {0}
            ' (String.Format does not re-read inserted text), and the second fills that {0} with
            ' the tantou id. Rows with '<-1>' match every filter, and LIKE '%<5>%' finds id 5
            ' inside a list such as "<3><5>".
            scheduleSql = String.Format(scheduleSql, "(TANTOU_ID = '<-1>' OR TANTOU_ID LIKE '%<{0}>%')")
            scheduleSql = String.Format(scheduleSql, DirectCast(Me.tscbTantou.SelectedItem, ComboItem).Id)
        Else
            scheduleSql = String.Format(scheduleSql, "1 = 1")
        End If


        Dim contactSql As String
        contactSql = ""
        contactSql &= " SELECT"
        contactSql &= "   TC.*"
        contactSql &= "  ,MC.CUSTOMER_NAME"
        contactSql &= "  ,MC.CUSTOMER_RYAKU2"
        contactSql &= " FROM"
        contactSql &= "   T_CONTACT_HEAD TC"
        contactSql &= "   LEFT OUTER JOIN"
        contactSql &= "   M_CUSTOMER MC"
        contactSql &= "   ON TC.CUSTOMER_ID = MC.CUSTOMER_ID"
        contactSql &= " WHERE"
        ' Only contacts with STATUS 0 and a LIMIT_DATE in the range are listed, placed on their
        ' limit date.
        contactSql &= "   STATUS = 0"
        contactSql &= "   AND LIMIT_DATE IS NOT NULL"
        contactSql &= "   AND LIMIT_DATE BETWEEN @wh_DATE1 AND @wh_DATE2"
        contactSql &= "   AND {0}"
        contactSql &= " ORDER BY"
        contactSql &= "   LIMIT_DATE ASC"
        contactSql &= "  ,CONTACT_ID ASC"
        contactSql &= " "
        If 0 < tscbTantou.SelectedIndex AndAlso tsmiMonthlyView.Checked = True Then
            contactSql = String.Format(contactSql, "(TANTOU_ID = '<-1>' OR TANTOU_ID LIKE '%<{0}>%')")
            contactSql = String.Format(contactSql, DirectCast(Me.tscbTantou.SelectedItem, ComboItem).Id)
        Else
            contactSql = String.Format(contactSql, "1 = 1")
        End If

        Dim contactDetailSql As String
        contactDetailSql = ""
        ' TOP 1 with SDATE DESC returns the DETAIL of the most recent body row for one contact;
        ' SetContactData runs it once per contact.
        contactDetailSql &= " SELECT TOP 1"
        contactDetailSql &= "   DETAIL"
        contactDetailSql &= " FROM"
        contactDetailSql &= "   T_CONTACT_BODY"
        contactDetailSql &= " WHERE"
        contactDetailSql &= "   CONTACT_ID = @wh_CONTACT_ID"
        contactDetailSql &= " ORDER BY"
        contactDetailSql &= "   SDATE DESC"
        contactDetailSql &= " "

        Dim eventSql As String
        eventSql = ""
        eventSql &= " SELECT"
        eventSql &= "   TED.*"
        eventSql &= "  ,TE.TITLE"
        eventSql &= "  ,TE.TANTOU_ID"
        eventSql &= "  ,TE.DETAIL"
        eventSql &= "  ,TE.REPEAT_MODE"
        eventSql &= "  ,MC.CUSTOMER_NAME"
        eventSql &= "  ,MC.CUSTOMER_RYAKU2"
        eventSql &= " FROM"
        ' The parentheses around the first join are needed for Access-style SQL, which requires
        ' nested parentheses when more than one join is chained.
        eventSql &= "   ( T_EVENT_DATA TED"
        eventSql &= "     LEFT OUTER JOIN"
        eventSql &= "     T_EVENT TE"
        eventSql &= "     ON TED.EVENT_ID = TE.EVENT_ID"
        eventSql &= "   ) LEFT OUTER JOIN"
        eventSql &= "   M_CUSTOMER MC"
        eventSql &= "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID"
        eventSql &= " WHERE"
        ' Each event date row is a separate item placed on its own SDATE, with title, tantou and
        ' detail taken from its parent event.
        eventSql &= "   TED.STATUS = 0"
        eventSql &= "   AND TED.SDATE BETWEEN @wh_DATE1 AND @wh_DATE2"
        eventSql &= "   AND {0}"
        eventSql &= " ORDER BY"
        eventSql &= "   TED.SDATE ASC"
        eventSql &= "  ,TED.EVENT_ID ASC"
        eventSql &= " "
        If 0 < tscbTantou.SelectedIndex AndAlso tsmiMonthlyView.Checked = True Then
            eventSql = String.Format(eventSql, "(TE.TANTOU_ID = '<-1>' OR TE.TANTOU_ID LIKE '%<{0}>%')")
            eventSql = String.Format(eventSql, DirectCast(Me.tscbTantou.SelectedItem, ComboItem).Id)
        Else
            eventSql = String.Format(eventSql, "1 = 1")
        End If

        Dim projectSql As String
        projectSql = ""
        projectSql &= " SELECT"
        projectSql &= "   TP.TITLE AS TP_TITLE"
        projectSql &= "  ,TP.TANTOU_ID"
        projectSql &= "  ,TPD.*"
        projectSql &= "  ,MC.CUSTOMER_NAME"
        projectSql &= "  ,MC.CUSTOMER_RYAKU2"
        projectSql &= " FROM"
        projectSql &= "   ( T_PROJECT_DETAIL TPD"
        projectSql &= "     LEFT OUTER JOIN"
        projectSql &= "     T_PROJECT TP"
        projectSql &= "     ON TPD.PROJECT_ID = TP.PROJECT_ID"
        projectSql &= "   ) LEFT OUTER JOIN"
        projectSql &= "   M_CUSTOMER MC"
        projectSql &= "   ON TP.CUSTOMER_ID = MC.CUSTOMER_ID"
        projectSql &= " WHERE"
        ' Project detail rows appear on their LIMIT_DATE when DETAIL_STATUS is 0.
        projectSql &= "   TPD.DETAIL_STATUS = 0"
        projectSql &= "   AND TPD.LIMIT_DATE IS NOT NULL"
        projectSql &= "   AND TPD.LIMIT_DATE BETWEEN @wh_DATE1 AND @wh_DATE2"
        projectSql &= "   AND {0}"
        projectSql &= " ORDER BY"
        projectSql &= "   TPD.LIMIT_DATE ASC"
        projectSql &= "  ,TPD.WRITE_DATE ASC"
        projectSql &= "  ,TPD.PROJECT_ID ASC"
        projectSql &= " "
        If 0 < tscbTantou.SelectedIndex AndAlso tsmiMonthlyView.Checked = True Then
            projectSql = String.Format(projectSql, "(TANTOU_ID = '<-1>' OR TANTOU_ID LIKE '%<{0}>%')")
            projectSql = String.Format(projectSql, DirectCast(Me.tscbTantou.SelectedItem, ComboItem).Id)
        Else
            projectSql = String.Format(projectSql, "1 = 1")
        End If

        Return New String() {scheduleSql, contactSql, contactDetailSql, eventSql, projectSql}
    End Function

    Private Sub MakeTantouRows(ByVal ma As Dsr.DB.MDBAssist)
        Dim sql As String
        Dim tantouList As New List(Of WeeklySchedule.TantouInfo)

        sql = ""
        sql &= " SELECT * FROM M_TANTOU"
        ' The fixed id -999 is excluded from the week rows, as are tantous with ENABLED 0.
        sql &= " WHERE ENABLED <> 0 AND TANTOU_ID <> " & CStr(-999)
        ' VAL sorts numeric codes by value (2 before 10) and the text sort then orders codes that
        ' share a value.
        sql &= " ORDER BY VAL(TANTOU_CODE) ASC, TANTOU_CODE ASC"

        ma.ExecuteReader(sql)
        While ma.Read = True
            Dim tantouId As Integer = CInt(ma.Field("TANTOU_ID", -1))
            Dim tantouName As String = CStr(ma.Field("TANTOU_NAME", ""))
            Dim tantou As New WeeklySchedule.TantouInfo(tantouId, tantouName)
            tantouList.Add(tantou)
        End While

        ' The current user's row is moved to the top; Exit For ends the loop right after the list
        ' is changed, so the changing indexes are never read again.
        For i As Integer = 0 To tantouList.Count - 1
            If tantouList(i).Id = User.Current.Id Then
                Dim th As WeeklySchedule.TantouInfo = tantouList(i)
                tantouList.RemoveAt(i)
                tantouList.Insert(0, th)
                Exit For
            End If
        Next

        For Each th As WeeklySchedule.TantouInfo In tantouList
            Me.wsWeek.TantouList.Add(th)
        Next

        ' The week grid builds its rows from TantouList only here, so tantous added later would
        ' need another RemakeTantouRows.
        Me.wsWeek.RemakeTantouRows()
    End Sub

    Private Sub SetScheduleData(ByVal ma As Dsr.DB.MDBAssist, ByVal scheduleList As List(Of Schedule))
        While ma.Read = True
            Dim s As New Schedule

            Dim d As String = CStr(ma.Field("START_DATE", "00010101000000"))
            ' START_DATE is a yyyyMMddHHmm string; inserting from the right end (10, 8, 6, 4)
            ' keeps the earlier positions valid and gives "yyyy/MM/dd HH:mm", with ":00" added for
            ' seconds.
            Dim cd As Date = CDate(d.Insert(10, ":").Insert(8, " ").Insert(6, "/").Insert(4, "/") & ":00")

            s.Type = ScheduleType.Schedule
            s.Id = CInt(ma.Field("SCHEDULE_ID", -1))
            s.Date = cd
            ' The short customer name is preferred, then the customer master name, then the
            ' schedule's own CUSTOMER_NAME.
            s.CustomerName = CStr(ma.Field("CUSTOMER_RYAKU2", ""))
            If Trim(s.CustomerName) = String.Empty Then
                s.CustomerName = CStr(ma.Field("MC_CUSTOMER_NAME", ma.Field("CUSTOMER_NAME", "")))
            End If
            s.TantouId = CStr(ma.Field("TANTOU_ID", "<-1>"))
            s.Title = CStr(ma.Field("TITLE", ""))
            s.Detail = CStr(ma.Field("DETAIL", ""))
            ' Both flags are true only for the value 1; any other value or a missing field gives
            ' False.
            s.IsAllDay = (ma.Field("ALL_DAY_SETTING", CInt(0)) = 1)
            s.Status = (ma.Field("STATUS", CInt(0)) = 1)

            scheduleList.Add(s)
        End While
    End Sub

    Private Sub SetContactData(ByVal ma As Dsr.DB.MDBAssist, ByVal scheduleList As List(Of Schedule), ByVal sql As String)
        '対応履歴本体の日付検索にtitleが絡む場合適用不可
        Dim contactList As New List(Of Schedule)
        Dim param As Dictionary(Of String, Object) = New Dictionary(Of String, Object)


        ' The header reader is read to its end into contactList first, and only then is the detail
        ' query run for each contact on the same MDBAssist.
        While ma.Read = True
            Dim s As New Schedule

            s.Type = ScheduleType.Contact
            s.Id = CInt(ma.Field("CONTACT_ID", -1))
            ' A row with no LIMIT_DATE would fall back to the current time, though the query
            ' already excludes NULL dates.
            s.Date = CDate(ma.Field("LIMIT_DATE", Now))
            s.CustomerName = CStr(ma.Field("CUSTOMER_RYAKU2", ""))
            If Trim(s.CustomerName) = String.Empty Then
                s.CustomerName = CStr(ma.Field("CUSTOMER_NAME", ""))
            End If
            s.TantouId = CStr(ma.Field("TANTOU_ID", "<-1>"))
            s.Title = CStr(ma.Field("TITLE", ""))
            s.Detail = ""    '後で取得
            s.IsAllDay = False

            contactList.Add(s)
        End While

        For Each s As Schedule In contactList
            param.Clear()
            param.Item("@wh_CONTACT_ID") = s.Id
            ' Detail is the latest body text for the contact, or an empty string when there is
            ' none.
            s.Detail = CStr(ma.ExecuteScalar(sql, param, ""))
            scheduleList.Add(s)
        Next

        contactList.Clear()
    End Sub

    Private Sub SetEventData(ByVal ma As Dsr.DB.MDBAssist, ByVal scheduleList As List(Of Schedule))
        While ma.Read = True
            Dim s As New Schedule
            s.Type = ScheduleType.Event
            s.Id = CInt(ma.Field("EVENT_ID", -1))
            ' The event item's date is its SDATE, including the time of day, taken from the event
            ' data row.
            s.Date = CDate(ma.Field("SDATE", Now))
            s.CustomerName = CStr(ma.Field("CUSTOMER_RYAKU2", ""))
            If Trim(s.CustomerName) = String.Empty Then
                s.CustomerName = CStr(ma.Field("CUSTOMER_NAME", ""))
            End If
            s.TantouId = CStr(ma.Field("TANTOU_ID", "<-1>"))
            s.Title = CStr(ma.Field("TITLE", ""))
            s.Detail = CStr(ma.Field("DETAIL", ""))
            s.IsAllDay = False

            scheduleList.Add(s)
        End While
    End Sub

    Private Sub SetProjectData(ByVal ma As Dsr.DB.MDBAssist, ByVal scheduleList As List(Of Schedule))

    End Sub

    Private Sub SetTantouNames(ByVal ma As Dsr.DB.MDBAssist, ByVal scheduleList As List(Of Schedule))
        Dim names As String()

        For Each s As Schedule In scheduleList
            ' TantouName becomes the comma-joined names for all ids in the item's tantou string;
            ' this is what the side grid shows in brackets.
            names = DataBase.Master.GetTantouNames(ma, s.TantouId)
            s.TantouName = String.Join(",", names)
        Next
    End Sub

#End Region

End Class
