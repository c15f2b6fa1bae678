''' <summary>
''' Notices and the schedule: occurrences of a recurring notice, one changed day, a schedule on several dates.
''' </summary>
Public Class ScheduleTests

    ''' <summary>
    ''' Returns ExecuteScalar's result for a query run with an empty parameter dictionary; the Using
    ''' block closes the read connection on each call, so every query sees what the forms have saved
    ''' so far.
    ''' </summary>
    Private Shared Function Value(sql As String) As Object
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            Return ma.ExecuteScalar(sql, New Dictionary(Of String, Object), Nothing)
        End Using
    End Function

    <Fact>
    Public Sub RecurringNoticeGetsItsOccurrencesAndOneDayIsChanged()
        ' Fresh gives this test its own copy of the database, so the lookup by TITLE below can
        ' only find the notice made here.
        TestDb.Fresh()
        Using f As New FormEditEvent(EditMode.Insert, -1, 1)
            f.Show()
            Ctl(Of TextBox)(f, "txtTitle").Text = "点検"
            Ctl(Of TextBox)(f, "txtDetail").Text = "毎月の点検"
            Ctl(Of Fensavex.Controls.CalendarTextBox)(f, "ctbStartDate").Value = #1/10/2024#
            ' A monthly repeat from 10 Jan 2024 to 10 Apr 2024 yields 10 Jan, 10 Feb, 10 Mar and
            ' 10 Apr, the four T_EVENT_DATA rows counted below.
            Ctl(Of ComboBox)(f, "cmbRepeatMode").SelectedValue = CInt(RepeatMode.EveryMonth)
            Ctl(Of Fensavex.Controls.CalendarTextBox)(f, "ctbEndDate").Value = #4/10/2024#
            ContactTests.Click(f, "tsbSave")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Dim id As Long = CLng(Value("SELECT EVENT_ID FROM T_EVENT WHERE TITLE = '点検'"))
        Assert.Equal(4, CInt(Value("SELECT COUNT(*) FROM T_EVENT_DATA WHERE EVENT_ID = " & id)))

        ' FormEditEvent2 opens one occurrence, chosen by event id and date; 10 Feb is the second
        ' of the four.
        Using f As New FormEditEvent2(id, #2/10/2024#)
            f.Show()
            ' Marking this one day done with a memo must change only its row: the asserts below
            ' find the memo on a row with STATUS 1 and a finish date, and exactly one such row
            ' among the four.
            Ctl(Of CheckBox)(f, "chkStatus").Checked = True
            Ctl(Of TextBox)(f, "txtMemo").Text = "交換済み"
            ContactTests.Click(f, "tsbSave")
        End Using
        Assert.Equal("交換済み", CStr(Value("SELECT MEMO1 FROM T_EVENT_DATA WHERE EVENT_ID = " & id & " AND STATUS = 1 AND FINISH_DATE IS NOT NULL")))
        Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM T_EVENT_DATA WHERE EVENT_ID = " & id & " AND STATUS = 1")))
    End Sub

    <Fact>
    Public Sub MonthDayNoticeHasNoDayBeforeItsStart()
        TestDb.Fresh()
        Using f As New FormEditEvent(EditMode.Insert, -1, 1)
            f.Show()
            Ctl(Of TextBox)(f, "txtTitle").Text = "棚卸"
            Ctl(Of TextBox)(f, "txtDetail").Text = "年二回の棚卸"
            Ctl(Of Fensavex.Controls.CalendarTextBox)(f, "ctbStartDate").Value = #6/1/2024#
            ' SelectMonth takes its dates from a list of month/day entries, each added by typing
            ' it into ctbMD and pressing btnAddMD; the start and end dates then decide which
            ' years' dates become rows.
            Ctl(Of ComboBox)(f, "cmbRepeatMode").SelectedValue = CInt(RepeatMode.SelectMonth)
            For Each md As String In {"03/01", "09/01"}
                Ctl(Of Fensavex.Controls.CalendarTextBox)(f, "ctbMD").Text = md
                Ctl(Of Button)(f, "btnAddMD").PerformClick()
            Next
            Ctl(Of Fensavex.Controls.CalendarTextBox)(f, "ctbEndDate").Value = #12/31/2025#
            ContactTests.Click(f, "tsbSave")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Dim id As Long = CLng(Value("SELECT EVENT_ID FROM T_EVENT WHERE TITLE = '棚卸'"))
        ' 2024/09/01, 2025/03/01 and 2025/09/01; 2024/03/01 lies before the start.
        Assert.Equal(3, CInt(Value("SELECT COUNT(*) FROM T_EVENT_DATA WHERE EVENT_ID = " & id)))
        ' .Date drops any time part of the stored SDATE, so only the day is compared.
        Assert.Equal(#9/1/2024#, CDate(Value("SELECT MIN(SDATE) FROM T_EVENT_DATA WHERE EVENT_ID = " & id)).Date)
    End Sub

    <Fact>
    Public Sub ScheduleOnSeveralDatesGetsOneRowEachAndShowsInTheMonth()
        TestDb.Fresh()
        Using f As New FormEditSchedule(EditMode.Insert, Now)
            f.Show()
            ' btnMultiDate switches the form to picking several dates on msc; the list is cleared
            ' first so that only the two dates set here remain.
            Ctl(Of Button)(f, "btnMultiDate").PerformClick()
            Dim msc As MultiSelectableCalendar = Ctl(Of MultiSelectableCalendar)(f, "msc")
            msc.SelectedDates.Clear()
            msc.SelectedDates.AddRange({#5/7/2024#, #5/21/2024#})
            ' In this mode the time comes from the separate multi-date hour and minute combos and
            ' is expected on every picked date.
            Ctl(Of ComboBox)(f, "cmbTargetHourMulti").Text = "10"
            Ctl(Of ComboBox)(f, "cmbTargetMinuteMulti").Text = "30"
            Ctl(Of TextBox)(f, "txtTitle").Text = "定例会議"
            ' rdoCompleted marks each row done: the count below requires STATUS 1 and a
            ' FINISH_DATE on both rows.
            Ctl(Of RadioButton)(f, "rdoCompleted").Checked = True
            ContactTests.Click(f, "tsbSave")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Assert.Equal(2, CInt(Value("SELECT COUNT(*) FROM T_SCHEDULE WHERE TITLE = '定例会議' AND STATUS = 1 AND FINISH_DATE IS NOT NULL")))
        ' START_DATE holds yyyyMMddHHmm text, so its MAX is the latest date: 21 May 2024 at 10:30
        ' gives "202405211030".
        Assert.Equal("202405211030", CStr(Value("SELECT MAX(START_DATE) FROM T_SCHEDULE WHERE TITLE = '定例会議'")))

        Dim id As Integer = CInt(Value("SELECT MIN(SCHEDULE_ID) FROM T_SCHEDULE WHERE TITLE = '定例会議'"))
        Using f As New FormSchedule(id)
            f.Show()
            ' DoEvents lets queued messages run so the month view has filled before it is read.
            Application.DoEvents()
            Dim ms As MonthlySchedule = Ctl(Of MonthlySchedule)(f, "msMonth")
            Assert.Equal(#5/1/2024#, ms.TargetMonth)
            ' Days is looked up by date; the 21 May entry must hold the meeting with Status true.
            Assert.Contains(ms.Days(#5/21/2024#).Items, Function(s) s.Title = "定例会議" AndAlso s.Status)
        End Using
    End Sub

End Class
