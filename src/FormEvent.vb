' Runs a two-tab event window: one tab lists the events registered for the customer chosen in
' uscCustomer, and the other searches dated occurrences across all customers by date range,
' keywords, status and person in charge. Both lists are read through an MDBAssist reader, with a
' second MDBAssist opened alongside so that each row's TANTOU_ID can be turned into names while
' the first reader is still open. Selecting a row in either grid fills the detail fields next to
' it. The toolbar opens edit dialogs for the selected event and reloads the active tab's list when
' a dialog returns OK. The Initializing flag makes the search and customer-selection handlers do
' nothing until InitializeControls has run, and again while it resets the controls.
Imports Dsr
Imports Dsr.DB
Imports Dsr.Ctl
Imports TelreLin.Utility

Public Class FormEvent

#Region " 定数 "

#End Region

#Region " プロパティ "

  ''' <summary>
  ''' Width for the title and detail boxes when the irregular-dates grid is shown beside them: the
  ''' group box width minus 286, and a negative result becomes 1. For example, a 400-pixel group box
  ''' gives 114.
  ''' </summary>
  Private ReadOnly Property IrregularWidth As Integer
    Get
      Dim w As Integer = gbAlermData.Width - 286
      If w < 0 Then
        w = 1
      End If
      Return w
    End Get
  End Property

  ''' <summary>
  ''' Width for the title and detail boxes when no irregular grid is shown: the group box width
  ''' minus 64, with a negative result replaced by 1. For example, a 400-pixel group box gives 336.
  ''' </summary>
  Private ReadOnly Property RegularWidth As Integer
    Get
      Dim w As Integer = gbAlermData.Width - 64
      If w < 0 Then
        w = 1
      End If
      Return w
    End Get
  End Property

#End Region

#Region " 変数 "

  ''' <summary>
  ''' Starts as True, so Ps_GetEventDataList and uscCustomer_SelectionCustomerChanged return at once
  ''' until InitializeControls has run for the first time.
  ''' </summary>
  Private Initializing As Boolean = True

  ''' <summary>
  ''' -1 means no customer was requested. Load opens the customer tab only when this value is
  ''' positive, so it must be set before the form loads.
  ''' </summary>
  Private _targetCustomerId As Long = -1
  Public Property TargetCustomerId() As Long
    Get
      Return _targetCustomerId
    End Get
    Set(ByVal value As Long)
      _targetCustomerId = value
    End Set
  End Property

  ''' <summary>
  ''' Used together with TargetEventDate to preselect one occurrence in the search list. Load looks
  ''' at it only when TargetCustomerId is not positive.
  ''' </summary>
  Private _targetEventId As Long = -1
  Public Property TargetEventId() As Long
    Get
      Return _targetEventId
    End Get
    Set(ByVal value As Long)
      _targetEventId = value
    End Set
  End Property

  ''' <summary>
  ''' Compared with the hidden SDATE cell of each search row. That cell holds the occurrence's full
  ''' date value from the database, so this value must match it exactly.
  ''' </summary>
  Private _targetEventDate As Date
  Public Property TargetEventDate() As Date
    Get
      Return _targetEventDate
    End Get
    Set(ByVal value As Date)
      _targetEventDate = value
    End Set
  End Property

#End Region

#Region " 初期化処理・終了処理 "

  ''' <summary>
  ''' コンストラクタ
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub New()
    ' この呼び出しは、Windows フォーム デザイナで必要です。
    InitializeComponent()

    Me.EscapeButton = tsbExit
  End Sub

  Private Sub FormEvent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    Call Me.InitializeControls()

    Call DataBase.Master.InitTantouComboBox(Me.cmbTantou, "")

    ' The requested customer takes priority over the requested event. With neither set, the form
    ' opens on the search tab.
    If 0 < Me.TargetCustomerId Then
      Me.tc.SelectedTab = Me.tpCustomer
      ' The filter string selects just that customer. dgvEvent1 is then filled through
      ' uscCustomer_SelectionCustomerChanged when the control reports its selection.
      Me.uscCustomer.GetCustomerList("MC.CUSTOMER_ID = " & Me.TargetCustomerId.ToString)

    ElseIf 0 < Me.TargetEventId Then
      Me.tc.SelectedTab = Me.tpSearch
      Call Me.Ps_GetEventDataList()

      ' The same event id appears once for each occurrence date, so a row must match both the date
      ' and the id. The loop selects and scrolls to the first such row and then stops.
      For Each r As DataGridViewRow In Me.dgvEvent2.Rows
        Me.dgvEvent2.ClearSelection()

        If r.Cells(Me.colEvent2SDate.Index).Value = Me.TargetEventDate AndAlso _
           r.Cells(Me.colEvent2Id.Index).Value = Me.TargetEventId Then
          r.Selected = True
          Me.dgvEvent2.FirstDisplayedScrollingRowIndex = r.Index
          Exit For
        End If
      Next

    Else
      Me.tc.SelectedTab = Me.tpSearch
    End If

  End Sub

  Private Sub FormEvent_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
    Call Limitter.CountOpenWindow(WindowTypes.AlermList)
  End Sub

  ''' <summary>
  ''' Closing is refused whenever tsbExit is disabled. Anything that disables the exit button
  ''' therefore also blocks closing by other means.
  ''' </summary>
  Private Sub FormEvent_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    e.Cancel = Not Me.tsbExit.Enabled
  End Sub

#Region " コントロールの初期化 "
  ''' <summary>
  ''' Resets the filters, both grids, their count labels and the selection-dependent buttons.
  ''' Initializing stays True while this runs, so handlers that check the flag ignore the changes
  ''' made here. cmbTantou and chkLimit are left alone, so those filters survive a tab switch.
  ''' </summary>
  Private Sub InitializeControls()
    Me.Initializing = True

    Me.dttSDateS.Text = ""
    Me.dttSDateE.Text = ""
    Me.txtKeywordTitle.Text = ""
    Me.txtKeywordDetail.Text = ""
    ' With only the status-0 box ticked, the search adds STATUS = 0 as a condition.
    Me.chkStatus0.Checked = True
    Me.chkStatus1.Checked = False

    Me.uscCustomer.Clear()
    Me.tsbUpdate.Enabled = False
    Me.tsbDelete.Enabled = False

    Me.dgvEvent1.Rows.Clear()
    Me.dgvEvent2.Rows.Clear()

    Call Format.SetLabelCount(Me.lblEvent1Count, 0)
    Call Format.SetLabelCount(Me.lblEvent2Count, 0)

    Me.Initializing = False
  End Sub
#End Region

#End Region

#Region " 項目設定ボタン "

#End Region

#Region " タブコントロール "
  ''' <summary>
  ''' Every tab change clears both tabs. Moving to the search tab reruns the search with the cleared
  ''' filters. The customer tab stays empty until a customer is selected.
  ''' </summary>
  Private Sub tc_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tc.Selecting
    Call Me.InitializeControls()

    Select Case True
      Case e.TabPage Is Me.tpCustomer

      Case e.TabPage Is Me.tpSearch
        Call Me.Ps_GetEventDataList()

    End Select
  End Sub
#End Region

#Region " 顧客データ表示 "

  Private Sub uscCustomer_SelectionCustomerChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uscCustomer.SelectionCustomerChanged
    If Me.Initializing Then
      Return
    End If

    ' A negative id means no customer is selected, so the event list is simply emptied.
    If Me.uscCustomer.SelectionCustomerData.CustomerId < 0 Then
      Me.dgvEvent1.Rows.Clear()
      Return
    End If

    Call Me.Ps_GetEventList(Me.uscCustomer.SelectionCustomerData.CustomerId)

  End Sub

  ''' <summary>
  ''' Reads every T_EVENT row for one customer and builds one grid row per event, with its values
  ''' added in the grid's column order. It then re-sorts the rows by repeat group through
  ''' dgvEvent1_SortCompare, numbers them in display order and selects the first row.
  ''' </summary>
  Private Sub Ps_GetEventList(ByVal customer_id As Long)
    Dim sql As String
    Dim param As Dictionary(Of String, Object)

    '******************************
    ' SQL作成
    '******************************
    sql = ""
    sql &= " SELECT"
    sql &= "   *"
    sql &= " FROM"
    sql &= "   T_EVENT"
    sql &= " WHERE"
    sql &= "   CUSTOMER_ID = @wh_CUSTOMER_ID"
    sql &= " ORDER BY"
    sql &= "   SDATE ASC"
    sql &= " "

    param = New Dictionary(Of String, Object)()
    param("@wh_CUSTOMER_ID") = customer_id

    '******************************
    ' データセット
    '******************************
    Me.dgvEvent1.Rows.Clear()
    ' The grid was just cleared, so the label shows 0 while the read runs.
    Call Format.SetLabelCount(Me.lblEvent1Count, Me.dgvEvent1.Rows.Count)

    ' msSub is a separate MDBAssist because ms keeps its reader open for the whole loop while
    ' GetTantouNames runs a query for each row.
    Using ms As New MDBAssist(MDBAssist.OpenMode.ReadOnly), msSub As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
      ms.ExecuteReader(sql, param)

      Dim item As New List(Of Object)

      Do Until ms.Read() = False
        item.Clear()

        ' チュートリアル１などは登録時にTANTOU_IDがないため（キャンセルされる）
        Dim tantou_id As String = ms("TANTOU_ID", "")
        Dim aryTantouNames() As String = DataBase.Master.GetTantouNames(msSub, tantou_id)
        Dim tantou_names As String = String.Join(", ", aryTantouNames)

        ' A missing SDATE falls back to the current time. A missing CALL_RANGE falls back to -1,
        ' which the detail panel treats as "no notice".
        Dim sDate As Date = ms("SDATE", Now)
        Dim rptMode As Integer = ms("REPEAT_MODE", 0)
        Dim strRepeat As String = ""
        Dim lastDayWork As Integer = ms("LAST_DAY", 0)
        Dim callRange As Integer = ms("CALL_RANGE", -1)
        Dim repeatInterval As Integer = ms("REPEAT_INTERVAL", 0)

        ' The Constant modes put the interval in front of the unit; for example, ConstantWeek with
        ' REPEAT_INTERVAL 3 gives "3週間毎". A mode not listed here leaves the text empty.
        Select Case CType(rptMode, RepeatMode)
          Case RepeatMode.None : strRepeat = "なし"
          Case RepeatMode.EveryDay : strRepeat = "毎日"
          Case RepeatMode.EveryWeek : strRepeat = "毎週"
          Case RepeatMode.EveryMonth : strRepeat = "毎月"
          Case RepeatMode.EveryYear : strRepeat = "毎年"
          Case RepeatMode.ConstantWeek : strRepeat = repeatInterval & "週間毎"
          Case RepeatMode.ConstantMonth : strRepeat = repeatInterval & "ヶ月毎"
          Case RepeatMode.ConstantYear : strRepeat = repeatInterval & "年毎"
          Case RepeatMode.SelectMonth : strRepeat = "指定月日毎"
          Case RepeatMode.Irregular : strRepeat = "不定期"
        End Select

        Dim strFormat As String = "yyyy年MM月dd日"
        ' A positive LAST_DAY shows the month end instead of the day; for example, 2013-02-28 is
        ' shown as "2013年02月末日". dgvEvent1_SortCompare parses this text back into a date.
        If 0 < lastDayWork Then
          strFormat = "yyyy年MM月末日"
        End If

        ' The order of these Adds must follow the dgvEvent1 columns. The running number added
        ' fourth is temporary and is rewritten after the sort.
        item.Add(ms("EVENT_ID", -1))
        item.Add(ms("CUSTOMER_ID", -1))
        item.Add(rptMode)
        item.Add(Me.dgvEvent1.Rows.Count + 1)
        item.Add(ms("TITLE", ""))
        item.Add(sDate.ToString(strFormat))
        item.Add(ms("DETAIL", ""))
        item.Add(tantou_names)
        item.Add(strRepeat)
        item.Add(ms("REPEAT_END_DATE", Now))
        item.Add(ms("IRREGULAR", ""))
        item.Add(lastDayWork)
        item.Add(callRange)
        item.Add(repeatInterval)

        Me.dgvEvent1.Rows.Add(item.ToArray)
      Loop

    End Using

    ' Sorting on the repeat column sends each pair of rows through dgvEvent1_SortCompare, which
    ' replaces the plain text comparison.
    Call Me.dgvEvent1.Sort(Me.colEvent1Repeat, System.ComponentModel.ListSortDirection.Ascending)

    ' After the sort, the No column is renumbered from 1 in display order, and the top row is
    ' selected so its details are shown.
    For Each r As DataGridViewRow In Me.dgvEvent1.Rows
      If r.Index = 0 Then
        r.Selected = True
      End If

      r.Cells(Me.colEvent1No.Index).Value = (r.Index + 1)
    Next

    Call Format.SetLabelCount(Me.lblEvent1Count, Me.dgvEvent1.Rows.Count)

  End Sub

  ''' <summary>
  ''' A double-click works like the Update button. Header clicks come with a row index of -1 and are
  ''' ignored.
  ''' </summary>
  Private Sub dgvEvent1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEvent1.CellDoubleClick
    If e.RowIndex < 0 Then
      Return
    End If

    If Me.dgvEvent1.SelectedRows.Count <= 0 Then
      Return
    End If

    Call Me.tsbUpdate.PerformClick()
  End Sub

#Region " 繰り返し順に並び替える "
  ''' <summary>
  ''' Orders rows first by the rank from GetSortValue and, within the same rank, by start date. The
  ''' start date is rebuilt from the displayed text. For a month-end entry, "2013年02月末日" becomes
  ''' "2013年02月01日", which is moved one month forward and one day back to give Feb 28. Other columns
  ''' keep the grid's default comparison.
  ''' </summary>
  Private Sub dgvEvent1_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvEvent1.SortCompare
    If e.Column.Index <> Me.colEvent1Repeat.Index Then
      Return
    End If

    Dim dvRm1 As Integer = Me.dgvEvent1(Me.colEvent1RepeatMode.Index, e.RowIndex1).Value
    Dim dvRm2 As Integer = Me.dgvEvent1(Me.colEvent1RepeatMode.Index, e.RowIndex2).Value
    Dim dvSDate1 As Date
    Dim dvSDate2 As Date
    Dim dvSDateStr1 As String = Me.dgvEvent1(Me.colEvent1SDate.Index, e.RowIndex1).Value      '末日の表記が「2013年18月末日」としないように
    Dim dvSDateStr2 As String = Me.dgvEvent1(Me.colEvent1SDate.Index, e.RowIndex2).Value      '末日の表記が「2013年18月末日」としないように
    Dim repMode1 As Integer = 99
    Dim repMode2 As Integer = 99

    If dvSDateStr1.Contains("末") Then
      dvSDate1 = CDate(dvSDateStr1.Replace("末", "01")).AddMonths(1).AddDays(-1)
    Else
      dvSDate1 = CDate(dvSDateStr1)
    End If

    If dvSDateStr2.Contains("末") Then
      dvSDate2 = CDate(dvSDateStr2.Replace("末", "01")).AddMonths(1).AddDays(-1)
    Else
      dvSDate2 = CDate(dvSDateStr2)
    End If

    repMode1 = Me.GetSortValue(dvRm1)
    repMode2 = Me.GetSortValue(dvRm2)

    If repMode1 <> repMode2 Then
      e.SortResult = repMode1.CompareTo(repMode2)
      e.Handled = True
      Return
    End If

    e.SortResult = dvSDate1.CompareTo(dvSDate2)
    e.Handled = True
  End Sub

  ''' <summary>
  ''' Turns a raw REPEAT_MODE value into a display rank. Non-repeating events (0) get rank 8, so
  ''' they sort after code 800 (rank 7) and before code 600 (rank 9). Any code not listed gets 99
  ''' and sorts last.
  ''' </summary>
  Private Function GetSortValue(ByVal rMode As Integer) As Integer
    Select Case rMode
      Case 0 : Return 8       ' なし
      Case 100 : Return 1     ' 毎日
      Case 200 : Return 2     ' 毎週
      Case 400 : Return 3     ' 毎月
      Case 700 : Return 4     ' 毎年
      Case 300 : Return 5     ' 毎月○日毎
      Case 500 : Return 6     ' 毎年○月△日毎
      Case 800 : Return 7     ' 指定月日毎
      Case 600 : Return 9     ' n週間毎
      Case 900 : Return 10    ' n年毎
      Case Else
        Return 99
    End Select

  End Function
#End Region

#End Region

#Region " アラームデータ表示 "

  ''' <summary>
  ''' Clears the detail panel and disables the selection-dependent buttons, then fills the panel
  ''' from the first selected row. Layout is suspended for the whole update, and the Finally block
  ''' resumes it, including after the early Return.
  ''' </summary>
  Private Sub _dgvEvent1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEvent1.SelectionChanged
    Try
      Me.gbAlermData.SuspendLayout()

      Me.txtSDate.Text = ""
      Me.txtRepeat.Text = ""
      Me.txtEndRepeat.Text = ""
      Me.txtTitle.Text = ""
      Me.txtDetail.Text = ""
      Me.txtTantouNames.Text = ""
      Me.lblCallRange.Visible = False
      Me.lblEndRepeat.Visible = False
      Me.txtEndRepeat.Visible = False
      Me.lblIrregular.Visible = False
      Me.dgvIrregular.Visible = False
      Me.txtTitle.Width = Me.RegularWidth
      Me.txtDetail.Width = Me.RegularWidth
      Me.dgvIrregular.Rows.Clear()
      Me.tsbUpdate.Enabled = False
      Me.tsbDelete.Enabled = False
      Me.tsbMove.Enabled = False

      If Me.dgvEvent1.SelectedRows.Count <= 0 Then
        Return
      End If

      Me.tsbUpdate.Enabled = True
      Me.tsbDelete.Enabled = True
      Me.tsbMove.Enabled = True

      Dim r As DataGridViewRow = Me.dgvEvent1.SelectedRows(0)
      Me.txtSDate.Text = r.Cells(Me.colEvent1SDate.Index).Value
      Me.txtRepeat.Text = r.Cells(Me.colEvent1Repeat.Index).Value
      Me.txtEndRepeat.Text = r.Cells(Me.colEvent1EndRepeat.Index).Value
      Me.txtTitle.Text = r.Cells(Me.colEvent1Title.Index).Value
      Me.txtDetail.Text = r.Cells(Me.colEvent1Detail.Index).Value
      Me.txtTantouNames.Text = r.Cells(Me.colEvent1TantouNames.Index).Value

      Dim callRange As Object = r.Cells(Me.colEvent1CallRange.Index).Value
      ' The notice line appears only when CALL_RANGE is numeric and positive; for example, 7 gives
      ' "通知設定：7日前から通知する". The -1 default keeps it hidden.
      If IsNumeric(callRange) AndAlso (0 < CInt(callRange)) Then
        Me.lblCallRange.Visible = True
        Me.lblCallRange.Text = String.Format("通知設定：{0}日前から通知する", callRange)
      End If

      Dim rptMode As Integer = r.Cells(Me.colEvent1RepeatMode.Index).Value

      ' The repeat mode decides which extra fields are shown. None shows only the basic fields,
      ' and the periodic modes add the repeat end date. SelectMonth adds both the end date and the
      ' dates grid, while Irregular adds only the grid. Whenever the grid is shown, the title and
      ' detail boxes narrow to make room for it.
      Select Case CType(rptMode, RepeatMode)
        Case RepeatMode.None
        Case RepeatMode.EveryDay, RepeatMode.EveryWeek, RepeatMode.EveryMonth, RepeatMode.EveryYear, _
             RepeatMode.ConstantWeek, RepeatMode.ConstantMonth, RepeatMode.ConstantYear

          Me.lblEndRepeat.Visible = True
          Me.txtEndRepeat.Visible = True

        Case RepeatMode.SelectMonth
          Me.lblEndRepeat.Visible = True
          Me.txtEndRepeat.Visible = True
          Me.lblIrregular.Visible = True
          Me.dgvIrregular.Visible = True
          Me.txtTitle.Width = Me.IrregularWidth
          Me.txtDetail.Width = Me.IrregularWidth

          Dim irregular As String = r.Cells(Me.colEvent1Irregular.Index).Value

          If Not String.IsNullOrEmpty(irregular) Then
            ' Each line holds a date and a memo separated by a tab. ReDim Preserve row(1) makes
            ' every line exactly two fields: a line with only a date gets a Nothing memo, which
            ' the next lines replace with an empty string, and any fields past the second are
            ' dropped.
            Dim rowList As String() = irregular.Split(vbLf)
            Dim row As String()

            For Each rk As String In rowList
              row = rk.Split(vbTab)
              ReDim Preserve row(1)
              row(0) = If(row(0) IsNot Nothing, row(0), String.Empty)
              row(1) = If(row(1) IsNot Nothing, row(1), String.Empty)

              ' These entries hold only a month and a day, so a fixed year is put in front just to
              ' test that the date is valid. For example, "02/29" passes because 2012 is a leap
              ' year, while an empty trailing line fails and is skipped.
              If IsDate("2012/" & row(0)) Then
                Me.dgvIrregular.Rows.Add(row)
              End If
            Next
          End If

        Case RepeatMode.Irregular
          Me.lblIrregular.Visible = True
          Me.dgvIrregular.Visible = True
          Me.txtTitle.Width = Me.IrregularWidth
          Me.txtDetail.Width = Me.IrregularWidth

          Dim irregular As String = r.Cells(Me.colEvent1Irregular.Index).Value

          If Not String.IsNullOrEmpty(irregular) Then
            Dim rowList As String() = irregular.Split(vbLf)
            Dim row As String()

            For Each rk As String In rowList
              row = rk.Split(vbTab)
              ReDim Preserve row(1)
              row(0) = If(row(0) IsNot Nothing, row(0), String.Empty)
              row(1) = If(row(1) IsNot Nothing, row(1), String.Empty)

              ' Irregular entries hold full dates, so each is checked as it stands before it is
              ' added.
              If IsDate(row(0)) Then
                Me.dgvIrregular.Rows.Add(row)
              End If
            Next

          End If

      End Select
    Catch ex As Exception
      Throw
    Finally
      Me.gbAlermData.ResumeLayout()
    End Try
  End Sub

#End Region

#Region " 予定一覧表示 "

#Region " データ取得 "
  ''' <summary>
  ''' Searches T_EVENT_DATA, which has one row per occurrence, left-joined to its event, its
  ''' customer and the writer's name. The WHERE clause is built from the filter controls, and the
  ''' rows fill dgvEvent2 in SDATE order. It does nothing while Initializing is True.
  ''' </summary>
  Private Sub Ps_GetEventDataList()
    If Me.Initializing Then
      Return
    End If

    '******************************
    ' SQL作成
    '******************************
    Dim sql As String = " SELECT {0}" _
       & "   TED.EVENT_ID" _
       & "  ,TE.CUSTOMER_ID" _
       & "  ,TED.SDATE" _
       & "  ,MC.CUSTOMER_NAME" _
       & "  ,TE.TITLE" _
       & "  ,TE.DETAIL" _
       & "  ,TED.IRREGULAR_MEMO" _
       & "  ,TED.STATUS" _
       & "  ,TE.REPEAT_MODE" _
       & "  ,TE.TANTOU_ID" _
       & "  ,TED.FINISH_DATE" _
       & "  ,TED.MEMO1" _
       & "  ,MT.TANTOU_NAME AS WRITER_NAME" _
       & " FROM" _
       & "   ( ( T_EVENT_DATA TED" _
       & "       LEFT OUTER JOIN" _
       & "       T_EVENT TE" _
       & "       ON TED.EVENT_ID = TE.EVENT_ID" _
       & "     ) LEFT OUTER JOIN" _
       & "     M_CUSTOMER MC" _
       & "     ON TE.CUSTOMER_ID = MC.CUSTOMER_ID" _
       & "   ) LEFT OUTER JOIN" _
       & "   M_TANTOU MT" _
       & "   ON TED.WRITER_ID = MT.TANTOU_ID " _
       & "   WHERE" _
       & "   {1}" _
       & " ORDER BY" _
       & "   TED.SDATE ASC " _
       & " "

    ' The first Format fills the row-limit slot and turns {1} back into {0}. This leaves exactly
    ' one placeholder, which the second Format fills with the WHERE clause.
    If chkLimit.Checked Then
      sql = String.Format(sql, "TOP 500", "{0}")
    Else
      sql = String.Format(sql, "", "{0}")
    End If

    Dim wSql As String = ""
    Dim cndList As New List(Of String)()
    Dim param As New Dictionary(Of String, Object)()

    ' 初期条件セット
    cndList.Add("1 = 1")

    ' The dates go into the SQL as #-delimited literals that cover whole days. For example, a
    ' range from 2013/04/01 to 2013/04/30 runs from 00:00:00 on the first day to 23:59:59 on the
    ' last.
    If Me.dttSDateS.IsDate = True Then
      wSql = "#{0:yyyy/MM/dd} 00:00:00# <= TED.SDATE"
      wSql = String.Format(wSql, CType(Me.dttSDateS.Text, Date))
      cndList.Add(wSql)
    End If

    If Me.dttSDateE.IsDate = True Then
      wSql = "TED.SDATE <= #{0:yyyy/MM/dd} 23:59:59#"
      wSql = String.Format(wSql, CType(Me.dttSDateE.Text, Date))
      cndList.Add(wSql)
    End If

    ' キーワード検索
    Me.txtKeywordTitle.Text = Me.txtKeywordTitle.Text.Trim()
    If Me.txtKeywordTitle.Text <> "" Then
      cndList.Add("(TITLE LIKE @wh_TITLE OR IRREGULAR_MEMO LIKE @wh_TITLE)")
      param("@wh_TITLE") = "%" & Me.txtKeywordTitle.Text & "%"
    End If

    Me.txtKeywordDetail.Text = Me.txtKeywordDetail.Text.Trim()
    If Me.txtKeywordDetail.Text <> "" Then
      cndList.Add("DETAIL LIKE @wh_DETAIL")
      param("@wh_DETAIL") = "%" & Me.txtKeywordDetail.Text & "%"
    End If

    ' A status condition is added only when exactly one box is ticked. With both boxes ticked, or
    ' neither, all statuses are returned.
    If (Me.chkStatus0.Checked <> Me.chkStatus1.Checked) Then
      cndList.Add("STATUS = " & IIf(Me.chkStatus0.Checked, "0", "1"))
    End If

    ' 担当者
    If Me.cmbTantou.SelectedValue IsNot Nothing AndAlso _
       0 < Me.cmbTantou.SelectedValue Then
      ' The id is matched in angle brackets anywhere in TANTOU_ID. For example, choosing 5 looks
      ' for "<5>", so a stored "<15>" does not match.
      cndList.Add(String.Format("TE.TANTOU_ID LIKE '%<{0}>%'", Me.cmbTantou.SelectedValue))
    End If

    wSql = String.Join(" AND ", cndList.ToArray())
    sql = String.Format(sql, wSql)

    '******************************
    ' データセット
    '******************************
    Dim tempDate As String
    Dim tempMonth As String
    Dim tempYear As String

    Me.dgvEvent2.Rows.Clear()

    Using ms As New MDBAssist(MDBAssist.OpenMode.ReadOnly), msSub As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
      ms.ExecuteReader(sql, param)

      Dim item As New List(Of Object)

      Do Until ms.Read() = False
        item.Clear()

        Dim tantou_id As String = ms("TANTOU_ID", "")
        Dim aryTantouNames() As String = DataBase.Master.GetTantouNames(msSub, tantou_id)
        Dim tantou_names As String = String.Join(", ", aryTantouNames)
        Dim irregularMemo As String = ms("IRREGULAR_MEMO", "")
        Dim sdate As Date = ms("SDATE", Now)
        Dim title As String = ms("TITLE", "")
        ' The status cell is ticked only when STATUS is 1. A negative REPEAT_MODE marks the row as
        ' irregular.
        Dim status As Boolean = (ms("STATUS", 0) = 1)
        Dim isIrregular As Boolean = (ms("REPEAT_MODE", 0) < 0)

        item.Add(ms("EVENT_ID", -1))
        item.Add(ms("CUSTOMER_ID", -1))
        ' The hidden SDATE cell keeps the full date. Load, the detail panel, the status update and
        ' the edit dialog all read it. The year, month and day cells that follow are display text
        ' only.
        item.Add(ms("SDATE", Now))
        item.Add(status)

        ' PadLeft pads with spaces, which right-aligns the parts; for example, April becomes "
        ' 4月".
        item.Add(sdate.Year.ToString.PadLeft(4) & "年")
        item.Add(sdate.Month.ToString.PadLeft(2) & "月")
        item.Add(sdate.Day.ToString.PadLeft(2) & "日")

        item.Add(ms("CUSTOMER_NAME", ""))
        item.Add(tantou_names)
        ' When the occurrence has a memo, it is shown in parentheses after the title, as
        ' "title(memo)".
        If irregularMemo = "" Then
          item.Add(title)
        Else
          item.Add(String.Format("{0}({1})", title, irregularMemo))
        End If

        item.Add(ms("DETAIL", ""))

        item.Add(ms("WRITER_NAME", ""))
        item.Add(isIrregular)
        item.Add(ms("FINISH_DATE", Nothing))
        item.Add(ms("MEMO1", ""))

        Dim ii As Integer = Me.dgvEvent2.Rows.Add(item.ToArray)
      Loop

    End Using

    ' Hides a date part that repeats from the row above. A part is blanked only when every larger
    ' part also matches the row above. The comparisons use the original values kept in cur*
    ' variables, not the blanked cells. For example, rows dated 2013/4/1, 2013/4/1 and 2013/5/1
    ' show nothing on the second row and only " 5月 1日" on the third.
    tempYear = ""
    tempMonth = ""
    tempDate = ""

    ' ソート後に表示する
    For Each rk As DataGridViewRow In Me.dgvEvent2.Rows
      Dim curYear As String = rk.Cells(Me.colEvent2Year.Index).Value
      Dim curMonth As String = rk.Cells(Me.colEvent2Month.Index).Value
      Dim curDate As String = rk.Cells(Me.colEvent2Day.Index).Value

      If 0 < rk.Index Then
        If tempYear = curYear Then
          rk.Cells(Me.colEvent2Year.Index).Value = ""

          If tempMonth = curMonth Then
            rk.Cells(Me.colEvent2Month.Index).Value = ""

            If tempDate = curDate Then
              rk.Cells(Me.colEvent2Day.Index).Value = ""
            End If
          End If
        End If
      End If

      tempYear = curYear
      tempMonth = curMonth
      tempDate = curDate
    Next

    Call Format.SetLabelCount(Me.lblEvent2Count, Me.dgvEvent2.Rows.Count)

  End Sub

#End Region

#Region " 検索ボタン "
  Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
    Call Me.Ps_GetEventDataList()
  End Sub

  ''' <summary>
  ''' Both status boxes are ticked, so the next search has no status condition, and the first entry
  ''' of cmbTantou is selected. The search itself does not run until the user starts it.
  ''' </summary>
  Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
    Me.dttSDateS.Text = ""
    Me.dttSDateE.Text = ""
    Me.txtKeywordTitle.Text = ""
    Me.txtKeywordDetail.Text = ""
    Me.chkStatus0.Checked = True
    Me.chkStatus1.Checked = True
    Me.cmbTantou.SelectedIndex = 0
  End Sub

#End Region

#Region " 予定一覧明細 "
  ''' <summary>
  ''' Fills the search tab's detail panel from the first selected row. Only tsbMove depends on this
  ''' selection.
  ''' </summary>
  Private Sub _dgvEvent2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEvent2.SelectionChanged
    Me.txtEvent2SDate.Text = ""
    Me.txtEvent2Title.Text = ""
    Me.txtEvent2Detail.Text = ""
    Me.txtEvent2Memo.Text = ""
    Me.txtEvent2FinishDate.Text = ""
    Me.txtEvent2WriterName.Text = ""
    Me.txtEvent2TantouNames.Text = ""
    Me.tsbMove.Enabled = False

    If Me.dgvEvent2.SelectedRows.Count <= 0 Then
      Return
    End If

    Me.tsbMove.Enabled = True

    Dim r As DataGridViewRow = Me.dgvEvent2.SelectedRows(0)
    Me.txtEvent2SDate.Text = CDate(r.Cells(Me.colEvent2SDate.Index).Value).ToString("yyyy年MM月dd日")
    Me.txtEvent2Title.Text = r.Cells(Me.colEvent2Title.Index).Value
    Me.txtEvent2Detail.Text = r.Cells(Me.colEvent2Detail.Index).Value
    Me.txtEvent2Memo.Text = r.Cells(Me.colEvent2Memo.Index).Value

    ' The cell holds Nothing when FINISH_DATE was missing or when the status was unticked. That
    ' gives an empty nullable date and a blank field.
    Dim dt As Date? = r.Cells(Me.colEvent2FinishDate.Index).Value

    If (Not dt.HasValue) Then
      Me.txtEvent2FinishDate.Text = ""
    Else
      Me.txtEvent2FinishDate.Text = dt.Value.ToString("yyyy/MM/dd(ddd) HH:mm")
    End If
    Me.txtEvent2WriterName.Text = r.Cells(Me.colEvent2WriterName.Index).Value

    Me.txtEvent2TantouNames.Text = r.Cells(Me.colEvent2TantouName.Index).Value
  End Sub
#End Region

#Region " 完了報告ボタン押下時 "
  ''' <summary>
  ''' Handles clicks on the status checkbox. The value is read with GetEditedFormattedValue because
  ''' the click has not yet been committed to the cell. The new status is saved at once, and the
  ''' finish date and writer cells are updated in the grid without running the query again. An admin
  ''' user is recorded with an empty writer name.
  ''' </summary>
  Private Sub dgvEvent2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEvent2.CellContentClick
    If e.RowIndex < 0 Then
      Return
    End If

    If e.ColumnIndex <> Me.colEvent2Status.Index Then
      Return
    End If

    Dim r As DataGridViewRow = Me.dgvEvent2.Rows(e.RowIndex)

    Dim EventId As Long = r.Cells(Me.colEvent2Id.Index).Value
    Dim SDate As Date = r.Cells(Me.colEvent2SDate.Index).Value
    Dim chk As Boolean = r.Cells(Me.colEvent2Status.Index).GetEditedFormattedValue(r.Index, DataGridViewDataErrorContexts.Display)

    Utility.Update.SetEventStatus(EventId, SDate, chk)

    If chk Then
      r.Cells(Me.colEvent2FinishDate.Index).Value = Now
      r.Cells(Me.colEvent2WriterName.Index).Value = If(User.Current.IsAdmin, "", User.Current.Name)
    Else
      r.Cells(Me.colEvent2FinishDate.Index).Value = Nothing
      r.Cells(Me.colEvent2WriterName.Index).Value = ""
    End If

    ' 表示している内容の更新
    r.Selected = False
    r.Selected = True

  End Sub

#End Region

#Region " 絞込一覧 顧客チェッククリック ( 顧客詳細表示 ) "
  ''' <summary>
  ''' Switches to the customer tab, loads that customer's events and then selects the clicked event
  ''' in dgvEvent1 by its id. The tab change goes through tc_Selecting, which clears both grids
  ''' before the customer is loaded.
  ''' </summary>
  Private Sub dgvEvent2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEvent2.CellDoubleClick
    If e.RowIndex < 0 Then
      Return
    End If

    Dim r As DataGridViewRow = Me.dgvEvent2.Rows(e.RowIndex)
    Dim CustomerId As Long = r.Cells(Me.colEvent2CustomerId.Index).Value
    Dim EventId As Long = r.Cells(Me.colEvent2Id.Index).Value

    Me.tc.SelectedTab = Me.tpCustomer
    Me.uscCustomer.GetCustomerList("MC.CUSTOMER_ID = " & CustomerId.ToString)

    Me.dgvEvent1.ClearSelection()

    For Each lr As DataGridViewRow In Me.dgvEvent1.Rows
      If lr.Cells(Me.colEvent1Id.Index).Value = EventId Then
        lr.Selected = True
        Exit For
      End If
    Next

  End Sub

#End Region

#End Region

#Region " ToolStrip「戻る」 "
  ''' <summary>
  ''' One handler serves all toolbar buttons. EventId comes from the dgvEvent1 selection whatever
  ''' tab is open, and is -1 when nothing is selected. Insert, Update and Delete open an editor and
  ''' ask for a reload. Setting only shows the options dialog, and neither it nor Exit reloads
  ''' anything.
  ''' </summary>
  Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tsbExit.Click, tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbMove.Click, tsbSetting.Click
    Dim frm As Form = Nothing
    Dim reLoad As Boolean = False
    Dim CustomerId As Long
    Dim EventId As Long = If(0 < Me.dgvEvent1.SelectedRows.Count, Me.dgvEvent1.SelectedRows(0).Cells(Me.colEvent1Id.Index).Value, -1)

    CustomerId = Me.uscCustomer.SelectionCustomerData.CustomerId

    Select Case True
      Case sender Is Me.tsbInsert
        ' 更新可能回数チェック
        If Not Utility.Limitter.CheckEventCount(CustomerId) Then
          Exit Sub
        End If
        frm = New FormEditEvent(EditMode.Insert, -1, CustomerId)
        reLoad = True

      Case sender Is Me.tsbUpdate
        If EventId < 0 Then
          Exit Sub
        End If

        frm = New FormEditEvent(EditMode.Update, EventId)
        reLoad = True

      Case sender Is Me.tsbDelete
        If EventId < 0 Then
          Exit Sub
        End If

        frm = New FormEditEvent(EditMode.Delete, EventId)
        reLoad = True

      Case sender Is Me.tsbMove
        ' Move takes the customer from the selected row on the current tab. With no usable row, or
        ' on another tab, CustomerId stays -1 and the handler stops.
        CustomerId = -1
        If Me.tc.SelectedTab Is Me.tpCustomer Then
          If Me.dgvEvent1.SelectedRows.Count <= 0 Then
            Exit Sub
          End If

          CustomerId = Me.dgvEvent1.SelectedRows(0).Cells(Me.colEvent1CustomerId.Index).Value
        ElseIf Me.tc.SelectedTab Is Me.tpSearch Then
          If Me.dgvEvent2.SelectedRows.Count <= 0 Then
            Exit Sub
          End If

          CustomerId = Me.dgvEvent2.SelectedRows(0).Cells(Me.colEvent2CustomerId.Index).Value
        End If

        If CustomerId < 0 Then
          Exit Sub
        End If

        ' 戻るボタンだから閉じない予定だけど閉じちゃうことにした
        Dim fce As New FormEditCustomer(EditMode.Update, CustomerId)
        fce.SelectedTabIndex = CustomerTabIndex.Event
        frm = fce
        ' The customer editor is not shown here. It is added to MoveForm.List, and this form then
        ' closes with Cancel.
        MoveForm.List.Add(frm)

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Exit Sub

      Case sender Is Me.tsbSetting
        Using frmSetting As New DialogOption(DialogOption.TabKind.Event)
          If frmSetting.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            Exit Sub
          End If
        End Using

      Case sender Is Me.tsbExit
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Exit Sub

    End Select

    ' The dialog is disposed when it closes. Any result other than OK ends the handler without a
    ' reload.
    If frm IsNot Nothing Then
      Using frm
        If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
          Exit Sub
        End If
      End Using
    End If

    ' Tab index 0 reloads the customer's events using CustomerId. Tab index 1 reruns the search
    ' through the search button.
    If reLoad Then
      Select Case Me.tc.SelectedIndex
        Case 0
          Call Me.Ps_GetEventList(CustomerId)
        Case 1
          Call Me.btnSearch.PerformClick()
      End Select
    End If

  End Sub
#End Region

#Region " ToolStrip「挿入」 "
  ''' <summary>
  ''' Double-clicking a customer starts adding an event for that customer, through the Insert button
  ''' and its limit check.
  ''' </summary>
  Private Sub uscCustomer_CustomerDoubleClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uscCustomer.CustomerDoubleClicked
    Call Me.tsbInsert.PerformClick()
  End Sub
#End Region

#Region " 予定一覧の「変更ボタン押下時」 "
  ''' <summary>
  ''' Opens the editor for a single occurrence, given its event id and occurrence date. After OK,
  ''' the search runs again so the list shows the change.
  ''' </summary>
  Private Sub btnEditEvent2_Click(sender As System.Object, e As System.EventArgs) Handles btnEditEvent2.Click
    If Me.dgvEvent2.SelectedRows.Count <= 0 Then
      Return
    End If

    Dim r As DataGridViewRow = Me.dgvEvent2.SelectedRows(0)
    Dim EventId As Long = r.Cells(Me.colEvent2Id.Index).Value
    Dim SDate As Date = r.Cells(Me.colEvent2SDate.Index).Value

    Using f As New FormEditEvent2(EventId, SDate)
      If f.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
        Exit Sub
      End If
    End Using

    Call Me.btnSearch.PerformClick()
  End Sub
#End Region

#Region " コントロールのDrawItem "

#End Region

End Class
