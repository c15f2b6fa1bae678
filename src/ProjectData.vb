' Loads one sales project and its child records from the database through MDBAssist, turns it into
' DataGridView rows, and writes it back or deletes it. Reload fills four shared lookup
' dictionaries from master tables. Create calls Reload, builds the object from the current row of
' GetSql's query, and then calls Complement, which reads from those dictionaries to fill in names.
' Save and Delete each open their own transaction and act on the project row and its child tables,
' all matched by PROJECT_ID.
Imports Dsr.DB
Imports TelreLin.ComConst

Public Class ProjectData
    ''' <summary>
    ''' Opens its own connection and delegates, for callers that have no MDBAssist open.
    ''' </summary>
    Public Shared Sub Reload()
        Using ma = New MDBAssist(MDBAssist.OpenMode.JustOpen)
            Reload(ma)
        End Using
    End Sub
    ''' <summary>
    ''' Runs three queries in turn on the same connection, reading each to the end before starting
    ''' the next. Entries are written by id and never removed, so a master row deleted from the
    ''' table stays cached until the process ends. A duplicate id keeps the last row read, and a row
    ''' whose id reads back as the default -1 is stored under key -1.
    ''' </summary>
    Public Shared Sub Reload(ma As MDBAssist)
        Dim sql_type As String = "SELECT * FROM M_BUSINESS_TYPE "
        Dim sql_acr As String = "SELECT * FROM M_JYUCHU_KAKUDO "
        Dim sql_user As String = "SELECT * FROM M_TANTOU "
        Dim id As Integer
        Dim code As String
        Dim name As String
        ma.ExecuteReader(sql_type)
        While ma.Read()
            id = ma("BUSINESS_TYPE_ID", -1)
            name = ma("BUSINESS_TYPE_NAME", "")
            businessTypes(id) = name
        End While
        ma.ExecuteReader(sql_acr)
        While ma.Read()
            id = ma("JYUCHU_KAKUDO_ID", -1)
            name = ma("JYUCHU_KAKUDO_NAME", "")
            accuracies(id) = name
        End While
        ma.ExecuteReader(sql_user)
        While ma.Read()
            id = ma("TANTOU_ID", -1)
            code = ma("TANTOU_CODE", "")
            name = ma("TANTOU_NAME", "")
            ' Both codes and users are keyed by TANTOU_ID, so one id resolves to both a code and a
            ' name.
            codes(id) = code
            users(id) = name
        End While
    End Sub
    ''' <summary>
    ''' Returns Nothing when no row matches. The filter is appended as " AND ..." because GetSql
    ''' ends in "WHERE 1 = 1". Reload runs first so the dictionaries are fresh before Complement
    ''' reads them. Only the first matching row is used.
    ''' </summary>
    Public Shared Function Create(project_id As Integer) As ProjectData
        Dim pd As ProjectData = Nothing
        Dim sql As String = GetSql()
        sql += " AND PROJECT_ID = " & project_id
        Using ma = New MDBAssist(MDBAssist.OpenMode.JustOpen)
            Reload(ma)
            ma.ExecuteReader(sql)
            If ma.Read() Then
                pd = New ProjectData(ma)
                pd.Complement(ma)
            End If
        End Using
        Return pd
    End Function
    ''' <summary>
    ''' Shared by all instances and filled only by Reload. An instance completed without a prior
    ''' Reload gets empty or unchanged names.
    ''' </summary>
    Private Shared accuracies As New Dictionary(Of Integer, String)
    Private Shared businessTypes As New Dictionary(Of Integer, String)
    Private Shared codes As New Dictionary(Of Integer, String)
    Private Shared users As New Dictionary(Of Integer, String)

#Region "Properties"
    'プロジェクトID
    Public Property ProjectId As Integer = -1
    'お客様id
    Public Property CustomerId As Integer = -1
    'お客様名称
    Public Property CustomerName As String = ""
    '正式名称
    Public Property OfficialName As String = ""
    '担当者ID
    Public Property TantouId As String = "<-1>"
    '担当者名
    Public Property TantouName As String = "全員"
    '業種ID
    Public Property BusinessTypeId As Integer = -1
    '業種名
    Public Property BusinessTypeName As String = ""
    'タイトル
    Public Property Title As String = ""
    '現在交渉タイプID
    Private _nowNegotiateTypeId As Integer = -1
    ''' <summary>
    ''' Set only by Complement, from the detail row with the highest negotiate type code. It stays
    ''' -1 when the project has no details.
    ''' </summary>
    Public Property NowNegotiateTypeId As Integer
        Get
            Return _nowNegotiateTypeId
        End Get
        Private Set(value As Integer)
            _nowNegotiateTypeId = value
        End Set
    End Property
    Private _nowNegotiateTypeName As String = ""
    Public Property NowNegotiateTypeName As String
        Get
            Return _nowNegotiateTypeName
        End Get
        Private Set(value As String)
            _nowNegotiateTypeName = value
        End Set
    End Property
    '受注確度ID
    Public Property AccuracyId As Integer = -1
    ''' <summary>
    ''' Has no initializer, so it stays Nothing unless Complement finds AccuracyId in the accuracies
    ''' dictionary.
    ''' </summary>
    Public Property AccuracyName As String
    '見込売上金額
    Public Property ProspectivePrice As Decimal = 0
    '見込原価
    Public Property Cost As Decimal = 0
    ''' <summary>
    ''' Computed on every read rather than stored, e.g. ProspectivePrice 1,000,000 and Cost 700,000
    ''' give 300,000. Save does not write it.
    ''' </summary>
    Public ReadOnly Property Profit As Decimal
        Get
            Return ProspectivePrice - Cost
        End Get
    End Property
    '入手日
    Public Property OrderTime As Date? = Nothing
    '入手区分
    Public Property OrderStatus As Integer = 0
    '入手区分
    Public Property OrderStatusName As String
    '発注・断念日
    Public Property OrderDate As Date? = Nothing
    '発注金額
    Public Property OrderPrice As Decimal? = Nothing
    '案件状況
    Public Property ProjectStatus As Integer = 0
    ''' <summary>
    ''' Derived only in the row constructor, so changing ProjectStatus later does not update this
    ''' text.
    ''' </summary>
    Public Property ProjectStatusName As String
    '完了日付
    Public Property FinishDate As Date? = Nothing

    ''' <summary>
    ''' Only the reference is private; callers can still add to or remove from the list. Save writes
    ''' back exactly the items it holds.
    ''' </summary>
    Private _details As New List(Of ProjectDetail)
    Public Property Details As List(Of ProjectDetail)
        Get
            Return _details
        End Get
        Private Set(value As List(Of ProjectDetail))
            _details = value
        End Set
    End Property

    Private _negotiateTypeNames As New List(Of String)

    ''' <summary>
    ''' The earliest and latest WRITE_DATE among the project's detail rows, taken from GetSql's
    ''' grouped subquery. Both are null when there are no details, and Save never writes them.
    ''' </summary>
    Public Property StartDate As Date? = Nothing
    Public Property LastDate As Date? = Nothing

    Private _comments As New List(Of ProjectComment)
    Public Property Comments As List(Of ProjectComment)
        Get
            Return _comments
        End Get
        Private Set(value As List(Of ProjectComment))
            _comments = value
        End Set
    End Property

#End Region

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Reads the reader's current row. Each column goes through ma's indexer with the default
    ''' written beside it. The two status names are derived here from the numeric statuses.
    ''' </summary>
    Public Sub New(ma As MDBAssist)
        ProjectId = ma("PROJECT_ID", -1)
        CustomerId = ma("CUSTOMER_ID", -1)
        CustomerName = ma("CUSTOMER_NAME", "")
        OfficialName = ma("OFFICIAL_NAME", "")
        TantouId = ma("TANTOU_ID", -1)
        BusinessTypeId = ma("BUSINESS_TYPE_ID", -1)
        Title = ma("TITLE", "")
        AccuracyId = ma("ACCURACY_ID", -1)
        ProspectivePrice = ma("PROSPECTIVE_PRICE", 0)
        Cost = ma("COST", 0)
        OrderTime = ma("ORDER_TIME", Nothing)
        OrderStatus = ma("ORDER_STATUS", 0)
        OrderDate = ma("ORDER_DATE", Nothing)
        OrderPrice = ma("ORDER_PRICE", Nothing)
        ProjectStatus = ma("PROJECT_STATUS", 0)
        FinishDate = ma("FINISH_DATE", Nothing)
        ' 0 gives 未完, any negative value gives ロス (e.g. -1), and any positive value gives 完了.
        OrderStatusName = If(OrderStatus = 0, "未完", If(OrderStatus < 0, "ロス", "完了"))
        ' Only exactly 1 counts as 完了. Every other value, such as 0 or 2, shows 未完.
        ProjectStatusName = If(ProjectStatus = 1, "完了", "未完")
        StartDate = ma("START_DATE", Nothing)
        LastDate = ma("LAST_DATE", Nothing)
    End Sub

    ''' <summary>
    ''' Returns the project query with the customer name and the first and last detail dates joined
    ''' in. It ends in "WHERE 1 = 1" so callers can append " AND ..." conditions without checking
    ''' whether a WHERE already exists.
    ''' </summary>
    Public Shared Function GetSql() As String
        Dim sql = ""
        sql += " SELECT"
        sql += "   *"
        sql += " FROM"
        ' The first join is wrapped in parentheses so the second join can chain onto it, as
        ' Access-style SQL needs.
        sql += "   ( T_PROJECT TP"
        sql += "     LEFT OUTER JOIN"
        sql += "     ( SELECT"
        sql += "         PROJECT_ID AS PROJECT_ID2"
        ' Because both joins are LEFT OUTER, a project with no detail rows still appears, with
        ' START_DATE and LAST_DATE null.
        sql += "        ,MIN(WRITE_DATE) AS START_DATE"
        sql += "        ,MAX(WRITE_DATE) AS LAST_DATE"
        sql += "       FROM"
        sql += "         T_PROJECT_DETAIL"
        sql += "       GROUP BY"
        sql += "         PROJECT_ID"
        sql += "     ) TPD"
        sql += "     ON TP.PROJECT_ID = TPD.PROJECT_ID2"
        sql += "   ) LEFT OUTER JOIN"
        sql += "   ( SELECT"
        sql += "       CUSTOMER_ID AS CUSTOMER_ID2"
        sql += "      ,CUSTOMER_NAME"
        sql += "      ,GROUP_ID"
        sql += "     FROM"
        sql += "       M_CUSTOMER"
        sql += "   ) MC"
        sql += "   ON TP.CUSTOMER_ID = MC.CUSTOMER_ID2"
        sql += "   "
        sql += " WHERE"
        sql += "   1 = 1"
        sql += " "
        sql += " "
        Return sql
    End Function
    ''' <summary>
    ''' Needs ProjectId set already, because getSubSql embeds it in every query. Details and
    ''' Comments are appended to and never cleared, so calling this twice on one instance duplicates
    ''' their entries. The steps run in a fixed order: details, comments, each comment's statuses,
    ''' the current negotiate type, then the lookup names.
    ''' </summary>
    Public Sub Complement(ma As MDBAssist, Optional get_full_data As Boolean = False)
        Dim sql_join_codes As String
        Dim sql_join_names As String
        Dim sql_nego_type_name As String
        Dim subsqls() As String = getSubSql()
        sql_join_codes = subsqls(0)
        sql_join_names = subsqls(1)
        sql_nego_type_name = subsqls(2)
        ma.ExecuteReader(sql_join_codes)
        Dim pd As ProjectDetail
        Dim pc As ProjectComment
        Dim cs As ProjectComment.CommentStatus
        Dim nego_id As Integer
        Dim nego_name As String
        While ma.Read()
            pd = New ProjectDetail(ma)
            ' A writer id not in the users cache gives an empty name instead of an error.
            pd.WriterName = If(users.ContainsKey(pd.WriterId), users(pd.WriterId), "")
            Me.Details.Add(pd)
        End While
        ma.ExecuteReader(sql_join_names)
        While ma.Read()
            pc = New ProjectComment(ma)
            pc.WriterName = If(users.ContainsKey(pc.WriterId), users(pc.WriterId), "")
            Me.Comments.Add(pc)
        End While
        Dim sql_comment_statuses As String
        ' This runs only after the comment reader has been fully read, because each status query
        ' reuses the same ma. It issues one query per comment.
        For Each pc In Me.Comments
            sql_comment_statuses = pc.GetProjectCommentStatusSql()
            ma.ExecuteReader(sql_comment_statuses)
            While ma.Read()
                cs = New ProjectComment.CommentStatus(ma)
                cs.TantouCode = If(codes.ContainsKey(cs.TantouId), codes(cs.TantouId), "")
                cs.TantouName = If(users.ContainsKey(cs.TantouId), users(cs.TantouId), "")
                pc.Statuses.Add(cs)
            End While
        Next

        ' The query is TOP 1, so the loop assigns these fields at most once.
        ma.ExecuteReader(sql_nego_type_name)
        While ma.Read()
            nego_id = ma("NEGOTIATE_TYPE_ID", -1)
            nego_name = ma("NEGOTIATE_TYPE_NAME", "")
            Me.NowNegotiateTypeId = nego_id
            Me.NowNegotiateTypeName = nego_name
        End While

        ' When an id is not cached, the name keeps its current value rather than being cleared.
        If accuracies.ContainsKey(Me.AccuracyId) Then Me.AccuracyName = accuracies(Me.AccuracyId)
        If businessTypes.ContainsKey(Me.BusinessTypeId) Then Me.BusinessTypeName = businessTypes(Me.BusinessTypeId)
        ' All returned names are joined with ", ", e.g. two names "A" and "B" become "A, B".
        Dim tantouNames As String() = DataBase.Master.GetTantouNames(ma, TantouId)
        TantouName = String.Join(", ", tantouNames)
    End Sub
    ''' <summary>
    ''' Returns three queries in a fixed order that Complement depends on. Index 0 holds the details
    ''' with their negotiate type name, ordered by DETAIL_ID. Index 1 holds the comments, ordered by
    ''' COMMENT_ID. Index 2 holds the single negotiate type with the highest code.
    ''' </summary>
    Public Function getSubSql() As String()
        Dim sql_join_codes As String
        Dim sql_join_names As String
        Dim sql_nego_type_name As String
        sql_join_codes = ""
        sql_join_codes += vbLf + " SELECT"
        sql_join_codes += vbLf + "   TPD.*"
        sql_join_codes += vbLf + "  ,MNT.NEGOTIATE_TYPE_NAME"
        sql_join_codes += vbLf + " FROM"
        sql_join_codes += vbLf + "   T_PROJECT_DETAIL TPD"
        sql_join_codes += vbLf + "   LEFT OUTER JOIN"
        sql_join_codes += vbLf + "   M_NEGOTIATE_TYPE MNT"
        sql_join_codes += vbLf + "   ON TPD.NEGOTIATE_TYPE_ID = MNT.NEGOTIATE_TYPE_ID"
        sql_join_codes += vbLf + "   "
        sql_join_codes += vbLf + " WHERE"
        sql_join_codes += vbLf + "   PROJECT_ID = " & Me.ProjectId
        sql_join_codes += vbLf + " ORDER BY"
        sql_join_codes += vbLf + "   DETAIL_ID ASC"
        sql_join_codes += vbLf + " "
        sql_join_names = ""
        sql_join_names += vbLf + " SELECT"
        sql_join_names += vbLf + "   *"
        sql_join_names += vbLf + " FROM"
        sql_join_names += vbLf + "   T_PROJECT_COMMENT"
        sql_join_names += vbLf + " WHERE"
        sql_join_names += vbLf + "   PROJECT_ID = " & Me.ProjectId
        sql_join_names += vbLf + " ORDER BY"
        sql_join_names += vbLf + "   COMMENT_ID ASC"
        sql_join_names += vbLf + " "
        sql_nego_type_name = ""
        sql_nego_type_name += vbLf + " SELECT TOP 1"
        sql_nego_type_name += vbLf + "   MNT.NEGOTIATE_TYPE_ID"
        sql_nego_type_name += vbLf + "  ,MNT.NEGOTIATE_TYPE_NAME"
        sql_nego_type_name += vbLf + " FROM"
        sql_nego_type_name += vbLf + "   T_PROJECT_DETAIL TPD"
        sql_nego_type_name += vbLf + "   LEFT OUTER JOIN"
        sql_nego_type_name += vbLf + "   M_NEGOTIATE_TYPE MNT"
        sql_nego_type_name += vbLf + "   ON TPD.NEGOTIATE_TYPE_ID = MNT.NEGOTIATE_TYPE_ID"
        sql_nego_type_name += vbLf + " WHERE"
        sql_nego_type_name += vbLf + "   PROJECT_ID = " & Me.ProjectId
        sql_nego_type_name += vbLf + " ORDER BY"
        ' Sorts by the numeric value of the code and treats a null code as 0. For example, codes
        ' "2", "10" and null rank 10 first, whereas a text sort would put "2" ahead of "10".
        sql_nego_type_name += vbLf + "   IIF(ISNULL(NEGOTIATE_TYPE_CODE), 0, VAL(NEGOTIATE_TYPE_CODE)) DESC"
        sql_nego_type_name += vbLf + " "
        sql_nego_type_name += vbLf + " "
        Dim result(2) As String
        result(0) = sql_join_codes
        result(1) = sql_join_names
        result(2) = sql_nego_type_name
        Return result
    End Function
    ''' <summary>
    ''' Adding a row and removing it at once yields a detached row whose cells follow the grid's
    ''' columns, and the grid itself is left unchanged. The grid must have at least 16 columns,
    ''' because cells 0 to 15 are written.
    ''' </summary>
    Public Function CreateHeaderRow(dgv As DataGridView) As DataGridViewRow
        Dim index = dgv.Rows.Add()
        Dim dgvr = dgv.Rows(index)
        dgv.Rows.RemoveAt(index)
        dgvr.Cells(0).Value = Me.ProjectId
        dgvr.Cells(1).Value = True
        dgvr.Cells(2).Value = False
        dgvr.Cells(3).Value = "+"
        dgvr.Cells(4).Value = Me.CustomerName
        dgvr.Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvr.Cells(5).Value = Me.Title
        dgvr.Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvr.Cells(6).Value = Me.NowNegotiateTypeName
        dgvr.Cells(6).Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvr.Cells(7).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvr.Cells(8).Value = Me.TantouName
        dgvr.Cells(8).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvr.Cells(9).Value = Me.ProjectStatusName
        dgvr.Cells(9).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvr.Cells(10).Value = Me.AccuracyName
        dgvr.Cells(10).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' N0 rounds to whole units with group separators in the current culture, e.g. 1234567.8
        ' becomes 1,234,568.
        dgvr.Cells(11).Value = Me.ProspectivePrice.ToString("N0")
        dgvr.Cells(11).Style.Alignment = DataGridViewContentAlignment.MiddleRight

        dgvr.Cells(12).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvr.Cells(13).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvr.Cells(14).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvr.Cells(15).Style.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The values are set after the alignments, and only when present. Null dates and a null
        ' order price leave their cells empty.
        If Me.LastDate.HasValue Then dgvr.Cells(7).Value = Me.LastDate.Value.ToString("yyyy/MM/dd HH:mm")
        If Me.StartDate.HasValue Then dgvr.Cells(12).Value = Me.StartDate.Value.ToString("yyyy/MM/dd HH:mm")
        If Me.OrderTime.HasValue Then dgvr.Cells(13).Value = Me.OrderTime.Value.ToString("yyyy/MM/dd")
        If Me.OrderDate.HasValue Then dgvr.Cells(14).Value = Me.OrderDate.Value.ToString("yyyy/MM/dd HH:mm")
        ' C0 formats as currency with no decimals in the current culture.
        If Me.OrderPrice.HasValue Then dgvr.Cells(15).Value = Me.OrderPrice.Value.ToString("C0")

        ' The whole row is coloured only when the project is still open (status 0) and at least
        ' one detail has DetailStatus 0. The loop stops at the first such detail.
        If Me.ProjectStatus = 0 Then
            Dim d As ProjectDetail
            For Each d In Me.Details
                If d.DetailStatus = 0 Then
                    dgvr.DefaultCellStyle.BackColor = FormColor.ProjectColor
                    Exit For
                End If
            Next
        End If
        ' Tag carries the object itself, so grid handlers can get back to this ProjectData from a
        ' row.
        dgvr.Tag = Me
        Return dgvr
    End Function
    ''' <summary>
    ''' Returns a detail header row followed by one row per detail. The details are sorted by
    ''' NegotiateTypeId and then WriteDate, not by the DETAIL_ID order they were loaded in.
    ''' </summary>
    Public Function CreateDetailRows(dgv As DataGridView) As DataGridViewRow()
        Dim result As New List(Of DataGridViewRow)
        Dim dgvr As DataGridViewRow = Nothing

        '----------------------------
        ' ヘッダー行を追加
        '----------------------------
        dgvr = ProjectDetail.CreateDetailHeaderRow(dgv, Me.ProjectId)
        result.Add(dgvr)

        '----------------------------
        ' 更新内容を追加
        '----------------------------
        Dim ordered = (From pd In Details Order By pd.NegotiateTypeId, pd.WriteDate)
        Dim detail As ProjectDetail
        For Each detail In ordered
            dgvr = detail.CreateDetailRow(dgv)
            result.Add(dgvr)
        Next
        Return result.ToArray()
    End Function

    ''' <summary>
    ''' Writes the project row and then replaces all of its detail, comment and comment status rows
    ''' with the contents of the in-memory lists. Every write shares one transaction, opened with
    ''' OpenAndTransaction.
    ''' </summary>
    Public Sub Save()
        Dim insert_or_update As New Dictionary(Of String, Object)
        Dim where_clauses As New Dictionary(Of String, Object)
        Dim now_date = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Using ma = New MDBAssist(MDBAssist.OpenMode.OpenAndTransaction)
            ' A negative ProjectId marks a project that has not been saved yet. The new id is the
            ' highest stored PROJECT_ID plus one, e.g. 41 gives 42, and an empty table falls back
            ' to 0 and gives 1.
            If Me.ProjectId < 0 Then
                Dim project_id As Integer = ma.ExecuteScalar("PROJECT_ID", "T_PROJECT", "", "PROJECT_ID DESC", 0)
                Me.ProjectId = project_id + 1
                insert_or_update("PROJECT_ID") = Me.ProjectId
                insert_or_update("LST_ADD_DATE") = now_date
                ' Only the key and the add date are inserted here. The update below then fills the
                ' other columns, so new and existing projects share one write path.
                ma.InsertData("T_PROJECT", insert_or_update, True, False)
                ' Cleared so the insert's keys are not carried into the update dictionary.
                insert_or_update.Clear()
            End If
            insert_or_update("CUSTOMER_ID") = Me.CustomerId
            insert_or_update("OFFICIAL_NAME") = Me.OfficialName
            insert_or_update("TANTOU_ID") = Me.TantouId
            insert_or_update("BUSINESS_TYPE_ID") = Me.BusinessTypeId
            insert_or_update("TITLE") = Me.Title
            insert_or_update("ACCURACY_ID") = Me.AccuracyId
            insert_or_update("PROSPECTIVE_PRICE") = Me.ProspectivePrice
            insert_or_update("COST") = Me.Cost
            ' Each nullable column is first set to DBNull and overwritten below only when a value
            ' is present, so clearing a date in memory clears it in the table.
            insert_or_update("ORDER_TIME") = DBNull.Value
            insert_or_update("ORDER_STATUS") = Me.OrderStatus
            insert_or_update("ORDER_DATE") = DBNull.Value
            insert_or_update("ORDER_PRICE") = DBNull.Value
            insert_or_update("PROJECT_STATUS") = Me.ProjectStatus
            insert_or_update("FINISH_DATE") = DBNull.Value
            insert_or_update("LST_UPD_DATE") = now_date
            ' ORDER_TIME is kept whenever it has a value, regardless of OrderStatus.
            If Me.OrderTime.HasValue Then insert_or_update("ORDER_TIME") = Me.OrderTime.Value.ToString("yyyy/MM/dd HH:mm:ss")
            ' ORDER_DATE and ORDER_PRICE are kept only while OrderStatus is decided (not 0); an
            ' undecided status writes them back as null.
            If Me.OrderStatus <> 0 Then
                If Me.OrderDate.HasValue Then insert_or_update("ORDER_DATE") = Me.OrderDate.Value.ToString("yyyy/MM/dd HH:mm:ss")
            End If
            If Me.OrderStatus <> 0 Then
                If Me.OrderPrice.HasValue Then insert_or_update("ORDER_PRICE") = Me.OrderPrice.Value
            End If
            ' FINISH_DATE is kept only while ProjectStatus is 1. Any other status writes it back
            ' as null.
            If Me.ProjectStatus = 1 Then
                If Me.FinishDate.HasValue Then insert_or_update("FINISH_DATE") = Me.FinishDate.Value.ToString("yyyy/MM/dd HH:mm:ss")
            End If
            where_clauses("PROJECT_ID") = Me.ProjectId
            ma.UpdateData("T_PROJECT", insert_or_update, where_clauses, True, False)
            ' Details are deleted and reinserted rather than updated, so a row removed from
            ' Details disappears from the table. Each DETAIL_ID is written exactly as held in
            ' memory.
            ma.DeleteData("T_PROJECT_DETAIL", where_clauses, True, False)
            For Each pd In Me.Details
                insert_or_update.Clear()
                insert_or_update("PROJECT_ID") = Me.ProjectId
                insert_or_update("DETAIL_ID") = pd.DetailId
                insert_or_update("NEGOTIATE_TYPE_ID") = pd.NegotiateTypeId
                insert_or_update("WRITE_DATE") = pd.WriteDate.ToString("yyyy/MM/dd HH:mm:ss")
                insert_or_update("WRITER_ID") = pd.WriterId
                insert_or_update("TITLE") = pd.Title
                insert_or_update("DETAIL") = pd.Detail
                insert_or_update("NEXT_WORK") = pd.NextWork
                insert_or_update("LIMIT_DATE") = DBNull.Value
                insert_or_update("DETAIL_STATUS") = pd.DetailStatus
                insert_or_update("FINISH_DATE") = DBNull.Value
                insert_or_update("ATTACHMENT") = pd.Attachment
                ' Both LST_ADD_DATE and LST_UPD_DATE are set to this save's time on every save,
                ' because every row is reinserted.
                insert_or_update("LST_ADD_DATE") = now_date
                insert_or_update("LST_UPD_DATE") = now_date
                If pd.LimitDate.HasValue Then insert_or_update("LIMIT_DATE") = pd.LimitDate.Value.ToString("yyyy/MM/dd HH:mm:ss")
                If pd.FinishDate.HasValue Then insert_or_update("FINISH_DATE") = pd.FinishDate.Value.ToString("yyyy/MM/dd HH:mm:ss")
                ma.InsertData("T_PROJECT_DETAIL", insert_or_update, True, False)
            Next

            ma.DeleteData("T_PROJECT_COMMENT", where_clauses, True, False)
            ' The statuses are deleted by PROJECT_ID alone, which clears them for every comment of
            ' the project before they are reinserted inside the comment loop.
            ma.DeleteData("T_PROJECT_COMMENT_STATUS", where_clauses, True, False)
            For Each pc In Me.Comments
                insert_or_update.Clear()
                insert_or_update("PROJECT_ID") = Me.ProjectId
                insert_or_update("COMMENT_ID") = pc.CommentId
                insert_or_update("COMMENT_DATE") = pc.CommentDate.ToString("yyyy/MM/dd HH:mm:ss")
                insert_or_update("WRITER_ID") = pc.WriterId
                insert_or_update("TITLE") = pc.Title
                insert_or_update("DETAIL") = pc.Detail
                ma.InsertData("T_PROJECT_COMMENT", insert_or_update, True, False)
                For Each cs In pc.Statuses
                    insert_or_update.Clear()
                    insert_or_update("PROJECT_ID") = Me.ProjectId
                    insert_or_update("COMMENT_ID") = pc.CommentId
                    insert_or_update("TANTOU_ID") = cs.TantouId
                    insert_or_update("STATUS") = cs.Status
                    insert_or_update("FINISH_DATE") = DBNull.Value
                    If cs.FinishDate.HasValue Then insert_or_update("FINISH_DATE") = cs.FinishDate.Value.ToString("yyyy/MM/dd HH:mm:ss")
                    ma.InsertData("T_PROJECT_COMMENT_STATUS", insert_or_update, True, False)
                Next
            Next
            ' Commit is reached only after every delete and insert above has been issued.
            ma.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Opens its own transaction and commits it once all five tables have been cleared.
    ''' </summary>
    Public Sub Delete()
        Using ma = New MDBAssist(MDBAssist.OpenMode.OpenAndTransaction)
            Delete(ma)
            ma.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Uses the caller's connection and does not commit, so the caller decides when the deletion
    ''' takes effect. It also clears T_PROJECT_MITSUMORI, a table Save never writes.
    ''' </summary>
    Public Sub Delete(ma As MDBAssist)
        Dim where_clauses As New Dictionary(Of String, Object)
        where_clauses("PROJECT_ID") = Me.ProjectId
        ma.DeleteData("T_PROJECT", where_clauses, True, False)
        ma.DeleteData("T_PROJECT_DETAIL", where_clauses, True, False)
        ma.DeleteData("T_PROJECT_COMMENT", where_clauses, True, False)
        ma.DeleteData("T_PROJECT_COMMENT_STATUS", where_clauses, True, False)
        ma.DeleteData("T_PROJECT_MITSUMORI", where_clauses, True, False)
    End Sub
End Class
