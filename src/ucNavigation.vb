' A user control that fills the grid dgv with pending items read from the database: schedules,
' events, open contacts, project details and project comments. Search clears the grid, picks which
' loaders to run from the Check* flags and the four chkShow boxes, runs them, then sorts every row
' by its sort-key column. Each loader adds rows of (sort key, message, NaviTypes value), keeps ids
' in the row Tag and colors the message cell. The schedule, event and contact loaders also put a
' count on an optional host-supplied ToolStripButton. A positive CustomerId narrows most queries
' to one customer, and a double-click opens a form chosen by the row's type.
Option Strict On
Option Explicit On
Option Infer On

Imports Dsr.Control
Imports TelreLin.Utility

Public Class ucNavigation

#Region "Enum"
	''' <summary>
	''' なぜかこのコントロール内だけにあるEnum
	''' </summary>
	''' <remarks></remarks>
	Private Enum NaviTypes
		''' <summary>
		''' These values go into the grid's third column through Rows.Add, and the double-click
		''' handler reads them back as Integer for its Select Case, so the numbers must not change.
		''' </summary>
		Schedule = 0
		''' <summary>
		''' Brackets are needed because Event is a Visual Basic keyword.
		''' </summary>
		[Event] = 1
		[Contact] = 2
		Report = 3
		''' <summary>
		''' The loaders that Search calls add no rows of this type. It only appears as a case in the
		''' double-click dispatch.
		''' </summary>
		Comment = 4
		Project = 5
		ProjectComment = 6
	End Enum

#End Region

#Region "イベント"
	''' <summary>
	''' Raised after every double-click dispatch that gets past the row checks, whether or not a
	''' form was queued.
	''' </summary>
	Public Event NeedReload As EventHandler
	''' <summary>
	''' Raised before the double-click dispatch opens anything.
	''' </summary>
	Public Event NeedCloseAdvanceSearchDialog As EventHandler
#End Region

#Region "プロパティ"
	''' <summary>
	''' The Check* flags gate each loader in Search, separately from the check boxes. When a flag is
	''' False its category is skipped, even if its box is checked.
	''' </summary>
	Private _checkContact As Boolean = True
	<ComponentModel.Description("対応履歴の通知情報を検索するかどうか")> _
	<ComponentModel.DefaultValue(True)> _
	<ComponentModel.Category("動作")> _
	Public Property CheckContact() As Boolean
		Get
			Return _checkContact
		End Get
		Set(value As Boolean)
			_checkContact = value
		End Set
	End Property

	Private _checkSchedule As Boolean = True
	<ComponentModel.Category("動作")> _
	<ComponentModel.DefaultValue(True)> _
	<ComponentModel.Description("スケジュールの通知情報を検索するかどうか")>
	Public Property CheckSchedule() As Boolean
		Get
			Return _checkSchedule
		End Get
		Set(value As Boolean)
			_checkSchedule = value
		End Set
	End Property

	Private _checkEvent As Boolean = True
	<ComponentModel.Category("動作")> _
	<ComponentModel.DefaultValue(True)> _
	<ComponentModel.Description("お知らせの通知情報を検索するかどうか")>
	Public Property CheckEvent() As Boolean
		Get
			Return _checkEvent
		End Get
		Set(value As Boolean)
			_checkEvent = value
		End Set
	End Property

	''' <summary>
	''' The report loader only runs in the case where no box is checked. It returns at once.
	''' </summary>
	Private _checkReport As Boolean = True
	<ComponentModel.Category("動作")> _
	<ComponentModel.DefaultValue(True)> _
	<ComponentModel.Description("日報の通知情報を検索するかどうか")>
	Public Property CheckReport() As Boolean
		Get
			Return _checkReport
		End Get
		Set(value As Boolean)
			_checkReport = value
		End Set
	End Property

	''' <summary>
	''' This one flag gates both the project-detail loader and the project-comment loader.
	''' </summary>
	Private _checkProject As Boolean = True
	<ComponentModel.Description("案件の通知情報を検索するかどうか")>
	<ComponentModel.Category("動作")>
	<ComponentModel.DefaultValue(True)>
	Public Property CheckProject() As Boolean
		Get
			Return _checkProject
		End Get
		Set(value As Boolean)
			_checkProject = value
		End Set
	End Property


	''' <summary>
	''' These buttons are set by the host and may stay Nothing. A loader resets its button before
	''' querying and only adds a count when it found rows.
	''' </summary>
	Private _contactButton As ToolStripButton = Nothing
	<ComponentModel.Category("ボタン")> _
	<ComponentModel.Description("対応一覧ボタン")>
	Public Property ContactButton() As ToolStripButton
		Get
			Return _contactButton
		End Get
		Set(value As ToolStripButton)
			_contactButton = value
		End Set
	End Property

	Private _scheduleButton As ToolStripButton = Nothing
	<ComponentModel.Category("ボタン")> _
	<ComponentModel.Description("スケジュールボタン")>
	Public Property ScheduleButton() As ToolStripButton
		Get
			Return _scheduleButton
		End Get
		Set(value As ToolStripButton)
			_scheduleButton = value
		End Set
	End Property

	Private _eventButton As ToolStripButton = Nothing
	<ComponentModel.Category("ボタン")> _
	<ComponentModel.Description("お知らせボタン")>
	Public Property EventButton() As ToolStripButton
		Get
			Return _eventButton
		End Get
		Set(value As ToolStripButton)
			_eventButton = value
		End Set
	End Property

	Private _reportButton As ToolStripButton = Nothing
	<ComponentModel.Category("ボタン")> _
	<ComponentModel.Description("日報ボタン")>
	Public Property ReportButton() As ToolStripButton
		Get
			Return _reportButton
		End Get
		Set(value As ToolStripButton)
			_reportButton = value
		End Set
	End Property

	Private _projectButton As ToolStripButton = Nothing
	<ComponentModel.Category("ボタン")> _
	<ComponentModel.Description("案件一覧ボタン")>
	Public Property ProjectButton() As ToolStripButton
		Get
			Return _projectButton
		End Get
		Set(value As ToolStripButton)
			_projectButton = value
		End Set
	End Property

	Private _needDailyReport As Boolean = False
	Public Property NeedDailyReport() As Boolean
		Get
			Return _needDailyReport
		End Get
		Set(value As Boolean)
			_needDailyReport = value
		End Set
	End Property

	''' <summary>
	''' Each Show* property reads or writes a check box. Setting one to a new value raises
	''' CheckedChanged, which runs Search again.
	''' </summary>
	Public Overloads Property ShowSchedule() As Boolean
		Get
			Return Me.chkShowSchedule.Checked
		End Get
		Set(ByVal value As Boolean)
			Me.chkShowSchedule.Checked = value
		End Set
	End Property
	Public Overloads Property ShowEvent() As Boolean
		Get
			Return Me.chkShowEvent.Checked
		End Get
		Set(ByVal value As Boolean)
			Me.chkShowEvent.Checked = value
		End Set
	End Property
	Public Overloads Property ShowContact() As Boolean
		Get
			Return Me.chkShowContact.Checked
		End Get
		Set(ByVal value As Boolean)
			Me.chkShowContact.Checked = value
		End Set
	End Property
	Public Overloads Property ShowProject() As Boolean
		Get
			Return Me.chkShowProject.Checked
		End Get
		Set(ByVal value As Boolean)
			Me.chkShowProject.Checked = value
		End Set
	End Property

	''' <summary>
	''' The default of -1 means no customer filter. Most loaders filter only when the value is above
	''' 0. getProjectCommentInformation instead tests for a value below 0, so 0 filters that query
	''' by customer 0 while the others stay unfiltered.
	''' </summary>
	Private _customerId As Integer = -1
	<ComponentModel.Browsable(False)>
	Public Property CustomerId() As Integer
		Get
			Return Me._customerId
		End Get
		Set(ByVal value As Integer)
			Me._customerId = value
		End Set
	End Property

#End Region

#Region "コンストラクタ"
	''' <summary>
	''' コンストラクタ
	''' </summary>
	''' <remarks></remarks>
	Public Sub New()
		' この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		' InitializeComponent() 呼び出しの後で初期化を追加します。
		AddHandler chkShowSchedule.CheckedChanged, AddressOf chkShow_CheckedChanged
		' All four boxes share one handler, so any change in any box rebuilds the whole list.
		AddHandler chkShowProject.CheckedChanged, AddressOf chkShow_CheckedChanged
		AddHandler chkShowEvent.CheckedChanged, AddressOf chkShow_CheckedChanged
		AddHandler chkShowContact.CheckedChanged, AddressOf chkShow_CheckedChanged
	End Sub
#End Region

#Region "検索"
	''' <summary>
	''' 検索(通知情報)
	''' </summary>
	''' <remarks></remarks>
	Public Sub Search()
		' This stops database access while the control is shown in the forms designer.
		If Me.DesignMode Then Exit Sub
		If MySetting.ForceExit Then Exit Sub

		' Every loader appends rows, so the grid must be emptied first or rows from earlier
		' searches would pile up.
		Me.dgv.Rows.Clear()

		' True when no box is checked. In that case every category whose Check flag is on gets
		' loaded. For example, with only chkShowEvent checked this is False, so only events load
		' and reports are skipped.
		Dim isCheckAll As Boolean = Not (Me.chkShowSchedule.Checked OrElse Me.chkShowEvent.Checked OrElse Me.chkShowContact.Checked OrElse Me.chkShowProject.Checked)

		If Me.CheckSchedule Then
			If isCheckAll OrElse Me.chkShowSchedule.Checked Then
				Me.getScheduleInformation()
			End If
		End If
		If Me.CheckEvent Then
			If isCheckAll OrElse Me.chkShowEvent.Checked Then
				Me.getEventInformation()
			End If
		End If
		If Me.CheckContact Then
			If isCheckAll OrElse Me.chkShowContact.Checked Then
				Me.getContactInformation()
			End If
		End If

		If Me.CheckReport Then
			' Reports have no box of their own, so they only load in the show-all case.
			If isCheckAll Then
				Me.getReportInformation()
			End If
		End If

		If Me.CheckProject Then
			If isCheckAll OrElse Me.chkShowProject.Checked Then
				Me.getProjectInformation()
				Me.getProjectCommentInformation()
			End If
		End If

		' Sorting is by string. Schedule keys are the raw START_DATE text and the other categories
		' use "yyyyMMdd0000", so rows from different categories line up by day. Within a day, an
		' event, contact or project key sorts ahead of a schedule whose time digits are above
		' 0000.
		Me.dgv.Sort(Me.colSortKey, System.ComponentModel.ListSortDirection.Ascending)
		' Clears the selection so that no row looks chosen after a reload.
		Me.dgv.ClearSelection()

	End Sub
#End Region

#Region "通知情報"
	''' <summary>
	''' スケジュールデータ
	''' </summary>
	''' <remarks></remarks>
	Private Sub getScheduleInformation()

		If Not Me.ScheduleButton Is Nothing Then
			' The caption must be reset before the count is appended below. Otherwise each Search
			' would add another "(n)" to the text.
			Me.ScheduleButton.Text = "スケジュール"
			Me.ScheduleButton.BackColor = Nothing
			Me.ScheduleButton.ToolTipText = ""
		End If

		' Counts the rows added. It decides whether the button gets highlighted.
		Dim cnt As Integer = 0
		' The {0} placeholder is filled just below. Rows must have STATUS 0 and SHARE_TYPE 1, and
		' the first eight characters of START_DATE must be at or before the cutoff. There is no
		' lower bound, so past entries that are still open stay listed.
		Dim sql As String = "" _
						  & vbLf & " SELECT" _
						  & vbLf & "   *" _
						  & vbLf & " FROM" _
						  & vbLf & "   T_SCHEDULE TS" _
						  & vbLf & "   LEFT OUTER JOIN" _
						  & vbLf & "   M_CUSTOMER MC" _
						  & vbLf & "   ON TS.CUSTOMER_ID = MC.CUSTOMER_ID" _
						  & vbLf & " WHERE" _
						  & vbLf & "   LEFT(START_DATE, 8) <= @wh_START_DATE" _
						  & vbLf & "   AND STATUS = 0" _
						  & vbLf & "   AND {0}" _
						  & vbLf & " ORDER BY" _
						  & vbLf & "   START_DATE ASC" _
						  & vbLf & " "
		' A positive CustomerId is joined straight into the text as an integer, alongside the
		' SHARE_TYPE condition.
		If 0 < Me.CustomerId Then
			sql = String.Format(sql, "TS.CUSTOMER_ID = " & Me.CustomerId & " AND SHARE_TYPE = 1")
		Else
			sql = String.Format(sql, "SHARE_TYPE = 1")
		End If

		Dim _param As New Dictionary(Of String, Object)
		' The cutoff is today plus Utility.Ini.Schedule.NaviRange days, formatted yyyyMMdd so that
		' it compares as text with LEFT(START_DATE, 8). With a range of 3, for example, anything
		' starting up to three days ahead qualifies.
		_param("@wh_START_DATE") = Now().AddDays(Utility.Ini.Schedule.NaviRange).ToString("yyyyMMdd")
		Using sc As New Dsr.DB.MDBAssist()

			sc.ExecuteReader(sql, _param)
			While sc.Read()
				Dim start As String = CStr(sc("START_DATE", ""))
				Dim id As Long = CLng(sc("SCHEDULE_ID", -1))
				' The raw START_DATE is kept as the sort key before start is reformatted for
				' display.
				Dim sortKey As String = start
				Dim ryaku2 As String = CStr(sc("CUSTOMER_RYAKU2", ""))
				Dim title As String = CStr(sc("TITLE", ""))
				Dim detail As String = CStr(sc("DETAIL", ""))
				' An empty short customer name falls back to the full name.
				If String.IsNullOrEmpty(ryaku2) Then ryaku2 = CStr(sc("TS.CUSTOMER_NAME", ""))
				start = Utility.Format.ToLongDateString(start)
				' A start value that parses as a date is shown as "MM/dd(ddd) HH:mm". Otherwise
				' the text from Utility.Format.ToLongDateString is shown as it is.
				If IsDate(start) Then start = CDate(start).ToString("MM/dd(ddd) HH:mm")
				Dim message As String = String.Format("{0}:{1}　{2}", start, ryaku2, title)
				message = message.Replace(":　", ":")

				Dim ri As Integer = Me.dgv.Rows.Add(sortKey, message, NaviTypes.Schedule)
				' Details longer than 100 characters are cut to their first 70 plus "..."; shorter
				' details are kept whole.
				If 100 < detail.Length Then detail = detail.Substring(0, 70) & "..."
				' In the format string, {0} is the newline, so the tooltip shows start, customer,
				' title and detail on four lines.
				Me.dgv.Rows(ri).Cells(1).ToolTipText = String.Format("{1}{0}{2}{0}{3}{0}{4}", ControlChars.NewLine, start, ryaku2, title, detail)
				Me.dgv.Rows(ri).Cells(1).Style.BackColor = ComConst.FormColor.ScheduleColor
				Me.dgv.Rows(ri).Cells(1).Style.SelectionBackColor = ComConst.FormColor.SelectionScheduleColor
				Me.dgv.Rows(ri).Cells(1).Style.ForeColor = Color.Black
				Me.dgv.Rows(ri).Cells(1).Style.SelectionForeColor = Color.Black
				' The Tag holds the Long schedule id, which runSchedule later converts with CInt.
				Me.dgv.Rows(ri).Tag = id
				cnt += 1
			End While

		End Using

		' The button is only highlighted and given a count when at least one schedule row was
		' added.
		If 0 < cnt AndAlso Not Me.ScheduleButton Is Nothing Then
			Me.ScheduleButton.Text &= String.Format("({0:N0})", cnt)
			Me.ScheduleButton.BackColor = ComConst.FormColor.ScheduleColor
			Me.ScheduleButton.ToolTipText = String.Format("近日中に {0:N0}件のスケジュールがあります。", cnt)
		End If

	End Sub

	''' <summary>
	''' お知らせデータ
	''' </summary>
	''' <remarks></remarks>
	Private Sub getEventInformation()

		If Not Me.EventButton Is Nothing Then
			Me.EventButton.Text = "お知らせ"
			Me.EventButton.BackColor = Nothing
			Me.EventButton.ToolTipText = ""
		End If

		' writeCount counts rows that setEventData accepted. forceExcludedCount counts rows from
		' the second query.
		Dim writeCount As Integer = 0
		Dim param As New Dictionary(Of String, Object)

		Dim sql1 As String = Me.getEventSql1()
		Dim sql2 As String = Me.getEventSql2()
		' Fills the remaining {0}. Without a customer this gives "1 = 1". With CustomerId 5,
		' getEventSql1 has already produced "TE.CUSTOMER_ID = 5 AND {0}", and this turns it into
		' "TE.CUSTOMER_ID = 5 AND 1 = 1".
		sql1 = String.Format(sql1, "1 = 1")
		' Since sql2 is emptied here, the second-query block and the two-count button branch below
		' do not run, and the button shows writeCount alone.
		sql2 = ""
		' The cutoff is the end of the day that lies Utility.Ini.Event.NaviRange days ahead. It is
		' passed as "yyyy/MM/dd 23:59:59" text.
		param("@wh_SDATE") = Now.AddDays(Utility.Ini.Event.NaviRange).ToString("yyyy/MM/dd 23:59:59")

		Dim forceExcludedCount As Integer = 0

		Using ma As New Dsr.DB.MDBAssist

			ma.ExecuteReader(sql1, param)
			While (ma.Read())

				If Me.setEventData(ma) Then
					writeCount += 1
				End If

			End While

			If sql2 <> "" Then
				forceExcludedCount = 0
				ma.ExecuteReader(sql2, param)
				While (ma.Read())
					Dim sTime As DateTime = CDate(ma("SDATE", Now))
					Dim range As Integer = CInt(ma("CALL_RANGE", -1))
					' Rows with no positive CALL_RANGE are counted outright. Other rows count only
					' when SDATE falls by the end of the day CALL_RANGE days ahead. With a range
					' of 2, for example, a date three days out is skipped.
					If range <= 0 Then
						forceExcludedCount = forceExcludedCount + 1
					Else
						Dim checkTime As DateTime = CDate(Now.AddDays(range).ToString("yyyy/MM/dd 23:59:59"))
						If checkTime < sTime Then Continue While
						forceExcludedCount = forceExcludedCount + 1
					End If
				End While
			End If

		End Using

		' The button changes when either count is positive.
		If 0 < writeCount OrElse 0 < forceExcludedCount Then
			If Not Me.EventButton Is Nothing Then
				If sql2 <> "" Then
					' In this format string, {0} is a line feed, {1} the caller's own count and
					' {2} the overall count.
					Dim tip As String = "近日中にあなたのお知らせ情報が {1:N0}件あります。{0}全体のお知らせが {2:N0}件あります。"
					tip = String.Format(tip, vbLf, writeCount, forceExcludedCount)
					Me.EventButton.Text &= String.Format("({0:N0} / {1:N0})", writeCount, forceExcludedCount)
					Me.EventButton.BackColor = ComConst.FormColor.EventColor
					Me.EventButton.ToolTipText = String.Format(tip, writeCount)
				Else
					Me.EventButton.Text &= String.Format("({0:N0})", writeCount)
					Me.EventButton.BackColor = ComConst.FormColor.EventColor
					Me.EventButton.ToolTipText = String.Format("近日中に {0:N0}件のお知らせがあります。", writeCount)
				End If
			End If
		End If

	End Sub


	Public Function getEventSql1() As String
		Dim result As String = "" _
		& vbLf & " SELECT" _
		& vbLf & "   TED.EVENT_ID" _
		& vbLf & "  ,TED.SDATE" _
		& vbLf & "  ,CUSTOMER_NAME" _
		& vbLf & "  ,CUSTOMER_RYAKU2" _
		& vbLf & "  ,TE.TITLE" _
		& vbLf & "  ,TE.DETAIL" _
		& vbLf & "  ,IRREGULAR_MEMO" _
		& vbLf & "  ,CALL_RANGE" _
		& vbLf & " FROM" _
		& vbLf & "   ( T_EVENT_DATA TED" _
		& vbLf & "     INNER JOIN" _
		& vbLf & "     T_EVENT TE" _
		& vbLf & "     ON TED.EVENT_ID = TE.EVENT_ID" _
		& vbLf & "   ) INNER JOIN" _
		& vbLf & "   M_CUSTOMER MC" _
		& vbLf & "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID" _
		& vbLf & " WHERE" _
		& vbLf & "   (TED.SDATE <= @wh_SDATE OR 0 < TE.CALL_RANGE)" _
		& vbLf & "   AND TED.STATUS = 0" _
		& vbLf & "   AND {0}" _
		& vbLf & " ORDER BY" _
		& vbLf & "   TED.SDATE ASC" _
		& vbLf & " " _
		& vbLf & " "
		' String.Format does not expand placeholders inside its arguments, so the inserted "{0}"
		' survives for the caller's own Format call.
		If 0 < Me.CustomerId Then
			result = String.Format(result, "TE.CUSTOMER_ID = " & Me.CustomerId & " AND {0}")
		End If
		Return result
	End Function

	''' <summary>
	''' Selects only SDATE and CALL_RANGE, under the same date and status conditions as
	''' getEventSql1.
	''' </summary>
	Public Function getEventSql2() As String
		Dim result As String = "" _
		& vbLf & " SELECT" _
		& vbLf & "   TED.SDATE" _
		& vbLf & "  ,CALL_RANGE" _
		& vbLf & " FROM" _
		& vbLf & "   ( T_EVENT_DATA TED" _
		& vbLf & "     INNER JOIN" _
		& vbLf & "     T_EVENT TE" _
		& vbLf & "     ON TED.EVENT_ID = TE.EVENT_ID" _
		& vbLf & "   ) INNER JOIN" _
		& vbLf & "   M_CUSTOMER MC" _
		& vbLf & "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID" _
		& vbLf & " WHERE" _
		& vbLf & "   (TED.SDATE <= @wh_SDATE OR 0 < TE.CALL_RANGE)" _
		& vbLf & "   AND TED.STATUS = 0" _
		& vbLf & " " _
		& vbLf & " "
		If 0 < Me.CustomerId Then
			result = String.Format(result, "TE.CUSTOMER_ID = " & Me.CustomerId & " AND {0}")
		End If
		Return result
	End Function


	''' <summary>
	''' Reads the reader's current row, so the caller must already have called Read successfully. It
	''' returns False when the row is skipped and True once a grid row has been added.
	''' </summary>
	Public Function setEventData(ByVal ma As Dsr.DB.MDBAssist) As Boolean
		Dim id As Long = CLng(ma("EVENT_ID", -1))
		Dim sTime As DateTime = CDate(ma("SDATE", Now))
		' The sort key uses only the date, with "0000" as the time digits, so events sort by day.
		Dim sortKey As String = sTime.ToString("yyyyMMdd0000")
		Dim sDate As String = sTime.ToString("MM/dd(ddd)")
		Dim title As String = CStr(ma("TITLE", ""))
		Dim detail As String = CStr(ma("DETAIL", ""))
		Dim memo As String = CStr(ma("IRREGULAR_MEMO", ""))
		Dim cname As String = CStr(ma("CUSTOMER_NAME", ""))
		Dim ryaku As String = CStr(ma("CUSTOMER_RYAKU2", ""))
		Dim cn As String = If(ryaku = "", cname, ryaku)
		Dim range As Integer = CInt(ma("CALL_RANGE", -1))
		' A positive CALL_RANGE replaces the global cutoff with this event's own window. The row
		' is kept only if SDATE is no later than the end of the day range days ahead. With a range
		' of 7, a date 10 days ahead is dropped and one 5 days ahead is kept. Past dates always
		' pass.
		If 0 < range Then
			Dim nTime As DateTime = Now()
			Dim checkTime As DateTime = CDate(nTime.AddDays(range).ToString("yyyy/MM/dd 23:59:59"))
			If checkTime < sTime Then Return False
		End If

		' A memo that is not blank is appended to the title in parentheses.
		If memo.Trim <> "" Then title = title & "(" & memo & ")"

		Me.dgv.Rows.Add(sortKey, sDate & ":" & cn & "　" & title, NaviTypes.Event)
		Dim index As Integer = Me.dgv.Rows.Count - 1
		With Me.dgv.Rows(index)
			' runEvent requires exactly two elements here: a numeric id first, then a date.
			.Tag = New Object() {id, sTime}
			Dim cell As DataGridViewTextBoxCell = DirectCast(.Cells(1), DataGridViewTextBoxCell)
			cell.ToolTipText = String.Format("{1}{0}{2}{0}{3}{0}{4}", ControlChars.NewLine, sDate, cn, title, detail)
			cell.Style.BackColor = ComConst.FormColor.EventColor
			cell.Style.SelectionBackColor = ComConst.FormColor.SelectionEventColor
			cell.Style.ForeColor = Color.Black
			cell.Style.SelectionForeColor = Color.Black
		End With

		Return True

	End Function

	''' <summary>
	''' 対応履歴データ
	''' </summary>
	''' <remarks></remarks>
	Private Sub getContactInformation()

		If Not Me.ContactButton Is Nothing Then
			Me.ContactButton.Text = "対応一覧"
			Me.ContactButton.BackColor = Nothing
			Me.ContactButton.ToolTipText = ""
		End If

		Dim cont As Integer = 0
		Dim param As New Dictionary(Of String, Object)

		' This query takes no parameters, which is why ExecuteReader below is called without a
		' dictionary.
		Dim sql4 As String = Me.getContactSql4()

		Using ma As New Dsr.DB.MDBAssist
			' This counts open contacts, limited to the customer when CustomerId is set. It ignores
			' LIMIT_DATE, so the button count can differ from the listed rows.
			cont = CInt(ma.ExecuteScalar(Me.getContactSql1(), param, 0))
			ma.ExecuteReader(sql4)
			While (ma.Read())
				Dim id As Long = CLng(ma("CONTACT_ID", -1))
				' LIMIT_DATE is supplied with Now as a fallback. The query already excludes rows
				' where it is NULL.
				Dim ldate As DateTime = CDate(ma("LIMIT_DATE", Now))
				Dim ryaku As String = CStr(ma("CUSTOMER_RYAKU2", ""))
				Dim title As String = CStr(ma("TITLE", ""))

				Dim nDate As String = ldate.ToString("MM/dd(ddd)")
				If String.IsNullOrEmpty(ryaku) Then ryaku = CStr(ma("CUSTOMER_NAME", ""))
				' The limit date becomes both the sort key ("yyyyMMdd0000") and the displayed
				' date.
				Dim RowindexID As Integer = Me.dgv.Rows.Add(ldate.ToString("yyyyMMdd0000"), nDate & ":" & ryaku & "　" & title, NaviTypes.Contact)
				Dim r As DataGridViewRow = Me.dgv.Rows(RowindexID)
				With r
					' The Long contact id goes in the Tag, and runContact requires it to be
					' numeric.
					.Tag = id
					Dim c As DataGridViewCell = .Cells(1)
					c.ToolTipText = nDate & ControlChars.NewLine & ryaku & ControlChars.NewLine & title

					c.Style.BackColor = ComConst.FormColor.ContactColor
					c.Style.SelectionBackColor = ComConst.FormColor.SelectionContactColor
					c.Style.ForeColor = Color.Black
					c.Style.SelectionForeColor = Color.Black
				End With

			End While

		End Using

		' The count comes from the COUNT query, not from the rows listed, so the button can show a
		' count even when no rows were added.
		If 0 < cont AndAlso Not Me.ContactButton Is Nothing Then
			Me.ContactButton.Text &= String.Format("({0:N0})", cont)
			Me.ContactButton.BackColor = ComConst.FormColor.ContactColor
			Me.ContactButton.ToolTipText = String.Format("未対応の対応履歴が{0:N0}件あります。", cont)
		End If

	End Sub

	''' <summary>
	''' Counts open contact headers (STATUS 0). A customer condition is appended at the end when
	''' CustomerId is positive.
	''' </summary>
	Public Function getContactSql1() As String
		Dim result As String = "" _
		  & vbLf & " SELECT" _
		  & vbLf & "   COUNT(*) AS CNT" _
		  & vbLf & " FROM" _
		  & vbLf & "   T_CONTACT_HEAD" _
		  & vbLf & " WHERE" _
		  & vbLf & "   STATUS = 0" _
		  & vbLf & " "
		If 0 < Me.CustomerId Then
			result &= " AND CUSTOMER_ID = " & Me.CustomerId & " "
		End If
		Return result
	End Function

	Public Function getContactSql2() As String
		Dim result As String = Me.getContactSql1()
		' Leaves {0} for the caller to fill with a user id. Ids are kept in angle brackets, so for
		' id 12 the pattern '%<12>%' matches "<3><12>" but not "<120>".
		result &= " AND TANTOU_ID LIKE '%<{0}>%'"
		If 0 < Me.CustomerId Then
			result &= " AND CUSTOMER_ID = " & Me.CustomerId & " "
		End If
		Return result
	End Function

	''' <summary>
	''' Selects open contacts that have a limit date, with the same columns and conditions as
	''' getContactSql4.
	''' </summary>
	Public Function getContactSql3() As String
		Dim result As String = "" _
		  & vbLf & " SELECT" _
		  & vbLf & "   CONTACT_ID" _
		  & vbLf & "  ,LIMIT_DATE" _
		  & vbLf & "  ,MC.CUSTOMER_ID" _
		  & vbLf & "  ,CUSTOMER_NAME" _
		  & vbLf & "  ,CUSTOMER_RYAKU2" _
		  & vbLf & "  ,TITLE" _
		  & vbLf & " FROM" _
		  & vbLf & "   T_CONTACT_HEAD TCH" _
		  & vbLf & "   LEFT OUTER JOIN" _
		  & vbLf & "   M_CUSTOMER MC" _
		  & vbLf & "   ON" _
		  & vbLf & "     TCH.CUSTOMER_ID = MC.CUSTOMER_ID" _
		  & vbLf & " WHERE" _
		  & vbLf & "   LIMIT_DATE IS NOT NULL" _
		  & vbLf & "   AND STATUS = 0" _
		  & vbLf & " "
		If 0 < Me.CustomerId Then
			result &= " AND TCH.CUSTOMER_ID = " & Me.CustomerId & " "
		End If
		Return result
	End Function

	''' <summary>
	''' Selects open contacts (STATUS 0) that have a limit date. There is no date window, so every
	''' such contact is listed however far its limit lies.
	''' </summary>
	Public Function getContactSql4() As String
		Dim result As String = "" _
		  & vbLf & " SELECT" _
		  & vbLf & "   CONTACT_ID" _
		  & vbLf & "  ,LIMIT_DATE" _
		  & vbLf & "  ,MC.CUSTOMER_ID" _
		  & vbLf & "  ,CUSTOMER_NAME" _
		  & vbLf & "  ,CUSTOMER_RYAKU2" _
		  & vbLf & "  ,TITLE" _
		  & vbLf & " FROM" _
		  & vbLf & "   T_CONTACT_HEAD TCH" _
		  & vbLf & "   LEFT OUTER JOIN" _
		  & vbLf & "   M_CUSTOMER MC" _
		  & vbLf & "   ON" _
		  & vbLf & "     TCH.CUSTOMER_ID = MC.CUSTOMER_ID" _
		  & vbLf & " WHERE" _
		  & vbLf & "   LIMIT_DATE IS NOT NULL" _
		  & vbLf & "   AND STATUS = 0" _
		  & vbLf & " "
		If 0 < Me.CustomerId Then
			result &= " AND TCH.CUSTOMER_ID = " & Me.CustomerId & " "
		End If
		Return result
	End Function

	''' <summary>
	''' 日報データ
	''' </summary>
	''' <remarks></remarks>
	Private Sub getReportInformation()
		' Returns at once, so even in the show-all case no report rows are added.
		Exit Sub
	End Sub


#End Region

#Region "案件"
	Private Sub getProjectInformation()
		' The same designer guard as in Search. It matters here because this method queries the
		' database directly.
		If Me.DesignMode Then Exit Sub

		Dim sql As String = ""
		Dim param As New Dictionary(Of String, Object)

		' Lists open project details (DETAIL_STATUS 0) that have a limit date. As in the event
		' query, {0} may be filled in two passes.
		sql = ""
		sql &= " SELECT"
		sql &= "   TPD.*"
		sql &= "  ,TP.TITLE AS TP_TITLE"
		sql &= "  ,MC.CUSTOMER_RYAKU2"
		sql &= "  ,MC.CUSTOMER_NAME"
		sql &= " FROM"
		sql &= "   ( T_PROJECT_DETAIL TPD"
		sql &= "     LEFT OUTER JOIN"
		sql &= "     T_PROJECT TP"
		sql &= "     ON TPD.PROJECT_ID = TP.PROJECT_ID"
		sql &= "   ) LEFT OUTER JOIN"
		sql &= "   M_CUSTOMER MC"
		sql &= "   ON TP.CUSTOMER_ID = MC.CUSTOMER_ID"
		sql &= "   "
		sql &= " WHERE"
		sql &= "   DETAIL_STATUS = 0"
		sql &= "   AND LIMIT_DATE IS NOT NULL"
		sql &= "   AND {0}"
		sql &= " ORDER BY"
		sql &= "   LIMIT_DATE ASC"
		sql &= " "
		sql &= " "
		If 0 < Me.CustomerId Then
			' Leaves a new {0} for the user condition below.
			sql = String.Format(sql, " TP.CUSTOMER_ID = " & Me.CustomerId & " AND {0}")
		End If

		' Admins see every detail. Other users see only details whose TANTOU_ID contains their own
		' id in angle brackets, passed as a LIKE parameter.
		If User.Current.IsAdmin Then
			sql = String.Format(sql, "1 = 1")
		Else
			sql = String.Format(sql, "TANTOU_ID LIKE @wh_TANTOU_ID")
			param("@wh_TANTOU_ID") = String.Format("%<{0}>%", User.Current.Id)
		End If

		Using db As New Dsr.DB.MDBAssist
			db.ExecuteReader(sql, param)

			While (db.Read)
				Const DATEFORMAT_DAY As String = "MM/dd(ddd)"
				Const DATEFORMAT_KEY As String = "yyyyMMdd0000"

				Dim projectId As Integer = CInt(db("PROJECT_ID", -1))
				Dim detailId As Integer = CInt(db("DETAIL_ID", -1))

				' LIMIT_DATE is read as a nullable date. When it has no value, the date shows
				' empty and the key "000000000000" sorts ahead of every dated row.
				Dim limit As Date? = CType(db("LIMIT_DATE", Nothing), Date?)
				Dim strDate As String = If(Not limit.HasValue, "", limit.Value.ToString(DATEFORMAT_DAY))
				Dim strSortKey As String = If(Not limit.HasValue, "000000000000", limit.Value.ToString(DATEFORMAT_KEY))
				Dim cn As String = CStr(db("CUSTOMER_RYAKU2", ""))
				Dim ptitle As String = CStr(db("TP_TITLE", ""))
				Dim title As String = CStr(db("TITLE", ""))
				If String.IsNullOrEmpty(cn) Then cn = CStr(db("CUSTOMER_NAME", ""))


				' The grid text shows the project title. The tooltip adds the detail's own title
				' on a third line.
				Dim rowIndex As Integer = Me.dgv.Rows.Add(strSortKey, strDate & ":" & cn & " " & ptitle, NaviTypes.Project)
				With Me.dgv.Rows(rowIndex)
					' The Tag holds the project id and the detail id as a pair.
					.Tag = New Object() {projectId, detailId}
					Dim cell As DataGridViewCell = .Cells(1)
					cell.ToolTipText = strDate & " " & cn & ControlChars.NewLine & ptitle & ControlChars.NewLine & title
					cell.Style.BackColor = ComConst.FormColor.ProjectColor
					cell.Style.SelectionBackColor = ComConst.FormColor.SelectionProjectColor
					cell.Style.ForeColor = Color.Black
					cell.Style.SelectionForeColor = Color.Black
				End With

			End While
		End Using

	End Sub

	Private Sub getProjectCommentInformation()
		Dim sql As String = ""
		Dim param As New Dictionary(Of String, Object)

		' Lists the current user's open comment statuses, joined to the comment, the project and
		' the customer, oldest comment first.
		sql = ""
		sql &= " SELECT"
		sql &= "   TPCS.*"
		sql &= "  ,TPC.TITLE"
		sql &= "  ,TPC.COMMENT_DATE"
		sql &= "  ,MC.CUSTOMER_RYAKU2"
		sql &= "  ,MC.CUSTOMER_NAME"
		sql &= " FROM"
		sql &= "   ( ( T_PROJECT_COMMENT_STATUS TPCS"
		sql &= "       LEFT OUTER JOIN "
		sql &= "       T_PROJECT_COMMENT TPC"
		sql &= "       ON TPCS.PROJECT_ID = TPC.PROJECT_ID"
		sql &= "          AND TPCS.COMMENT_ID = TPC.COMMENT_ID"
		sql &= "     ) LEFT OUTER JOIN"
		sql &= "     T_PROJECT TP"
		sql &= "     ON TPCS.PROJECT_ID = TP.PROJECT_ID"
		sql &= "   ) LEFT OUTER JOIN"
		sql &= "   M_CUSTOMER MC"
		sql &= "   ON TP.CUSTOMER_ID = MC.CUSTOMER_ID"
		sql &= "   "
		sql &= " WHERE"
		sql &= "   TPCS.STATUS = 0"
		' This matches the user id exactly, not with the bracketed LIKE pattern used for project
		' details.
		sql &= "   AND TPCS.TANTOU_ID = @wh_ID"
		sql &= "   AND {0}"
		sql &= " ORDER BY"
		sql &= "   COMMENT_DATE ASC"
		sql &= " "
		sql &= " "
		' At the default of -1 there is no filter. Any value of 0 or above filters on the
		' comment's customer.
		If Me.CustomerId < 0 Then
			sql = String.Format(sql, "1 = 1")
		Else
			sql = String.Format(sql, "TPC.CUSTOMER_ID = " & Me.CustomerId)
		End If

		param("@wh_ID") = User.Current.Id

		Using db As New Dsr.DB.MDBAssist
			db.ExecuteReader(sql, param)

			While (db.Read)

				Dim projectId As Integer = CInt(db("PROJECT_ID", -1))
				Dim commentId As Integer = CInt(db("COMMENT_ID", -1))
				' A missing COMMENT_DATE falls back to Now, which places the row at today's date
				' in the sort.
				Dim commentDate As DateTime = CDate(db("COMMENT_DATE", Now))
				Dim strDate As String = commentDate.ToString("MM/dd(ddd)")
				Dim sortKey As String = commentDate.ToString("yyyyMMdd0000")
				Dim cname As String = CStr(db("CUSTOMER_RYAKU2", ""))
				Dim title As String = CStr(db("TITLE", ""))

				If String.IsNullOrEmpty(cname) Then cname = CStr(db("CUSTOMER_NAME", ""))
				Dim ri As Integer = Me.dgv.Rows.Add(sortKey, strDate & ":" & cname & " " & title, NaviTypes.ProjectComment)
				Dim r As DataGridViewRow = Me.dgv.Rows(ri)
				With r
					' The Tag holds the project id and the comment id.
					.Tag = New Object() {projectId, commentId}
					Dim c As DataGridViewCell = .Cells(1)
					c.ToolTipText = strDate & ControlChars.NewLine & cname & ControlChars.NewLine & title
					c.Style.BackColor = ComConst.FormColor.ProjectCommentColor
					c.Style.SelectionBackColor = ComConst.FormColor.SelectionProjectCommentColor
					c.Style.ForeColor = Color.Black
					c.Style.SelectionForeColor = Color.Black
				End With

			End While

		End Using

	End Sub

#End Region

#Region "イベント"
	''' <summary>
	''' Each box change reruns the whole search.
	''' </summary>
	Private Sub chkShow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		Me.Search()
	End Sub
	Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		Me.chkShowContact.Visible = True
		Me.chkShowSchedule.Visible = True
		Me.chkShowEvent.Visible = True
		' The project box is hidden, so from this screen it can only be changed through
		' ShowProject.
		Me.chkShowProject.Visible = False


	End Sub

	Private Sub _dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick

		' RowIndex is negative for the column header, which has no item to open.
		If e.RowIndex < 0 Then Exit Sub

		' The row comes from SelectedRows(0), not e.RowIndex, so nothing happens when no row is
		' selected.
		If Me.dgv.SelectedRows.Count <= 0 Then Exit Sub
		Dim row As DataGridViewRow = Me.dgv.SelectedRows(0)

		' The type column holds the NaviTypes value, converted to Integer for the Select Case
		' below.
		Dim id As Integer = CInt(row.Cells(Me.colType.Index).Value)

		RaiseEvent NeedCloseAdvanceSearchDialog(Me, System.EventArgs.Empty)

		Select Case id

			Case NaviTypes.Schedule     : Me.runSchedule(row)
			Case NaviTypes.Event        : Me.runEvent(row)
			Case NaviTypes.Report       : Me.runReport(row)
			Case NaviTypes.Comment      : Me.runComment(row)
			Case NaviTypes.Contact      : Me.runContact(row)
			Case NaviTypes.Project      : Me.runProject(row)
			Case NaviTypes.ProjectComment : Me.runProjectComment(row)

		End Select
		' Lets the host reload after a form has been queued.
		RaiseEvent NeedReload(Me, System.EventArgs.Empty)
	End Sub
	''' <summary>
	''' select scheduleform 
	''' </summary>
	''' <param name="row"></param>
	''' <remarks></remarks>
	Private Sub runSchedule(ByVal row As DataGridViewRow)

		Dim sortKey As String = CStr(row.Cells(Me.colSortKey.Index).Value)
		Dim tag As Object = row.Tag
		' A sort key shorter than 8 characters means no usable date, so no form is opened.
		If 8 <= sortKey.Length Then
			Dim startDate As String = Utility.Format.ToShortDateString(sortKey)

			' The Long id from the Tag is converted with CInt, and the form is passed to
			' MoveForm.List instead of being shown here.
			Dim f As New FormSchedule(CInt(tag))
			MoveForm.List.Add(f)

		End If

	End Sub

	''' <summary>
	''' select eventmainform 
	''' </summary>
	''' <param name="row"></param>
	''' <remarks></remarks>
	Private Sub runEvent(ByVal row As DataGridViewRow)

		' DirectCast requires the Tag to be an Object array. Only event rows reach this method,
		' and setEventData always sets such a Tag.
		Dim o As Object() = DirectCast(row.Tag, Object())
		If o.Length = 2 Then
			If (Not IsNumeric(o(0))) Then Exit Sub
			If (Not IsDate(o(1))) Then Exit Sub
			Dim f As New FormEvent()
			f.TargetEventId = CLng(o(0))
			f.TargetEventDate = CDate(o(1))
			MoveForm.List.Add(f)
		End If

	End Sub

	''' <summary>
	''' 日報一覧
	''' </summary>
	Private Sub runReport(ByVal row As DataGridViewRow)
		' Opens the report list no matter which row was chosen.
		Dim f As New FormReport()
		MoveForm.List.Add(f)
	End Sub

	''' <summary>
	''' 日報詳細
	''' </summary>
	Private Sub runComment(ByVal row As DataGridViewRow)
		Dim tag As Object = row.Tag
		' Only a numeric Tag gets a report form.
		If tag IsNot Nothing AndAlso IsNumeric(tag) Then
			Dim f As New FormReport(CLng(tag))
			MoveForm.List.Add(f)
		End If
	End Sub
	''' <summary>
	''' 対応履歴
	''' </summary>
	Private Sub runContact(ByVal row As DataGridViewRow)

		Dim tag As Object = row.Tag
		' The contact form opens only when the Tag holds a numeric id, as set by
		' getContactInformation.
		If tag IsNot Nothing AndAlso IsNumeric(tag) Then
			Dim f As New FormContact(CLng(tag))
			MoveForm.List.Add(f)
		End If

	End Sub

	Private Sub runProject(ByVal row As DataGridViewRow)

	End Sub

	Private Sub runProjectComment(ByVal row As DataGridViewRow)

	End Sub

#End Region

End Class
