''' <summary>
''' 顧客の記録（対応履歴・スケジュール・お知らせ・購買）を日時の新しい順に並べる一覧
''' </summary>
Public Class ucSummaryList

    ''' <summary>一覧から記録を編集したときに発生する</summary>
    Public Event NeedReload As EventHandler

    ''' <summary>
    ''' kindName and kindColor handle Sales in their Else branches, so a new kind added here would
    ''' be shown as a sale.
    ''' </summary>
    Private Enum Kinds
        Contact
        Schedule
        [Event]
        Sales
    End Enum

    ''' <summary>
    ''' One row of the list. TantouId holds the raw text from the database; for sales it is built as
    ''' "&lt;id&gt;".
    ''' </summary>
    Private Class Item
        Public Kind As Kinds
        Public Id As Long
        Public SDate As Date
        Public Title As String = ""
        Public Detail As String = ""
        Public TantouId As String = ""
        Public TantouName As String = ""
    End Class

    ''' <summary>
    ''' -1 until the host sets a customer.
    ''' </summary>
    Public Property CustomerId As Long = -1
    Public Property Keyword As String = ""
    Public Property ShowContact As Boolean
    Public Property ShowSchedule As Boolean
    Public Property ShowEvent As Boolean
    Public Property ShowSales As Boolean
    Public Property ShowProject As Boolean
    Public Property ShowEstimate As Boolean

    ''' <summary>
    ''' These three counts are recalculated on every GetDailyData call.
    ''' </summary>
    Private _allCount As Integer = 0
    Private _hitCount As Integer = 0
    Private _displayCount As Integer = 0

    ''' <summary>表示種別の全件数</summary>
    Public ReadOnly Property AllCount() As Integer
        Get
            Return _allCount
        End Get
    End Property

    ''' <summary>条件に該当した件数</summary>
    Public ReadOnly Property HitCount() As Integer
        Get
            Return _hitCount
        End Get
    End Property

    ''' <summary>表示した件数</summary>
    Public ReadOnly Property DisplayCount() As Integer
        Get
            Return _displayCount
        End Get
    End Property

    ''' <summary>
    ''' Wrapping and automatic row height let multi-line details show in full.
    ''' </summary>
    Public Sub Initialize()
        dgv.Rows.Clear()
        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgv.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
    End Sub

    ''' <summary>
    ''' 記録を読み込んで表示する
    ''' </summary>
    ''' <param name="tantouId">担当者ID（-1は全員）</param>
    ''' <param name="startDate">開始日（Nothingは指定なし）</param>
    ''' <param name="endDate">終了日（その日を含む）</param>
    ''' <param name="showAll">内容を全て表示する（Falseは先頭の一部）</param>
    ''' <param name="limit">直近の表示件数（-1は制限なし）</param>
    Public Sub GetDailyData(ByVal tantouId As Integer, ByVal startDate As Date?, ByVal endDate As Date?, ByVal showAll As Boolean, ByVal limit As Long)
        Dim items As New List(Of Item)
        Dim param As New Dictionary(Of String, Object)
        ' All four queries reuse this one parameter dictionary.
        param("@wh_CUSTOMER_ID") = CustomerId

        ' One connection serves every query. Each ExecuteReader replaces the previous reader, so
        ' the queries run one after another.
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            If ShowContact Then
                ma.ExecuteReader("SELECT TCH.CONTACT_ID, TCB.SDATE, TCH.TITLE, TCB.DETAIL, TCH.TANTOU_ID" & _
                                 " FROM T_CONTACT_BODY TCB INNER JOIN T_CONTACT_HEAD TCH ON TCB.CONTACT_ID = TCH.CONTACT_ID" & _
                                 " WHERE TCH.CUSTOMER_ID = @wh_CUSTOMER_ID", param)
                While ma.Read()
                    ' A missing SDATE falls back to Nothing, and addItem then drops the row.
                    addItem(items, Kinds.Contact, ma("CONTACT_ID", -1), ma("SDATE", Nothing), ma("TITLE", ""), ma("DETAIL", ""), ma("TANTOU_ID", ""))
                End While
            End If
            If ShowSchedule Then
                ma.ExecuteReader("SELECT SCHEDULE_ID, START_DATE, TITLE, DETAIL, TANTOU_ID FROM T_SCHEDULE WHERE CUSTOMER_ID = @wh_CUSTOMER_ID", param)
                While ma.Read()
                    Dim d As Date
                    ' START_DATE は yyyyMMddHHmm の文字列
                    If Date.TryParseExact(CStr(ma("START_DATE", "")), New String() {"yyyyMMddHHmm", "yyyyMMdd"}, Nothing, Globalization.DateTimeStyles.None, d) Then
                        addItem(items, Kinds.Schedule, ma("SCHEDULE_ID", -1), d, ma("TITLE", ""), ma("DETAIL", ""), ma("TANTOU_ID", ""))
                    End If
                End While
            End If
            If ShowEvent Then
                ma.ExecuteReader("SELECT TE.EVENT_ID, TED.SDATE, TE.TITLE, TE.DETAIL, TE.TANTOU_ID" & _
                                 " FROM T_EVENT_DATA TED INNER JOIN T_EVENT TE ON TED.EVENT_ID = TE.EVENT_ID" & _
                                 " WHERE TE.CUSTOMER_ID = @wh_CUSTOMER_ID", param)
                While ma.Read()
                    addItem(items, Kinds.Event, ma("EVENT_ID", -1), ma("SDATE", Nothing), ma("TITLE", ""), ma("DETAIL", ""), ma("TANTOU_ID", ""))
                End While
            End If
            If ShowSales Then
                ma.ExecuteReader("SELECT SALES_ID, SALES_DATE, KENMEI, MEMO, TOTAL, TANTOU_ID FROM T_SALES WHERE CUSTOMER_ID = @wh_CUSTOMER_ID", param)
                While ma.Read()
                    ' A TOTAL of 12500 with an empty KENMEI gives "12,500円 ", and Trim turns it
                    ' into "12,500円".
                    Dim title As String = String.Format("{0:#,0}円 {1}", CDec(ma("TOTAL", 0)), ma("KENMEI", ""))
                    ' The ID is wrapped in angle brackets so the person filter's Contains("<id>")
                    ' can match sales too.
                    addItem(items, Kinds.Sales, ma("SALES_ID", -1), ma("SALES_DATE", Nothing), title.Trim(), ma("MEMO", ""), "<" & CStr(ma("TANTOU_ID", -1)) & ">")
                End While
                ' 商品名は読み終えてから取得する（同じ接続で読むため）
                For Each it As Item In items.Where(Function(i) i.Kind = Kinds.Sales)
                    Dim names As String() = DataBase.Data.GetSalesProductNames(ma, it.Id)
                    If 0 < names.Length Then it.Detail = String.Join(", ", names) & If(it.Detail = "", "", vbCrLf & it.Detail)
                Next
            End If

            ' 担当者名（同じ担当者IDは一度だけ引く）
            Dim names_cache As New Dictionary(Of String, String)
            For Each it As Item In items
                If Not names_cache.ContainsKey(it.TantouId) Then
                    names_cache(it.TantouId) = String.Join(", ", DataBase.Master.GetTantouNames(ma, it.TantouId))
                End If
                it.TantouName = names_cache(it.TantouId)
            Next
        End Using

        ' AllCount counts every dated record of the chosen kinds, before any filtering.
        _allCount = items.Count

        Dim key As String = If(Keyword, "").Trim()
        ' The brackets keep "<1>" from matching "<12>".
        Dim tantou As String = "<" & tantouId & ">"
        ' The end date is exclusive at midnight of the next day, so an end date of the 10th
        ' includes records up to 23:59 on the 10th. Keyword matching ignores case.
        Dim hits As List(Of Item) = items.Where(Function(i) _
                (tantouId < 0 OrElse i.TantouId.Contains(tantou)) AndAlso _
                (Not startDate.HasValue OrElse startDate.Value.Date <= i.SDate) AndAlso _
                (Not endDate.HasValue OrElse i.SDate < endDate.Value.Date.AddDays(1)) AndAlso _
                (key = "" OrElse 0 <= i.Title.IndexOf(key, StringComparison.OrdinalIgnoreCase) OrElse 0 <= i.Detail.IndexOf(key, StringComparison.OrdinalIgnoreCase))) _
            .OrderByDescending(Function(i) i.SDate).ToList()
        _hitCount = hits.Count
        ' A limit of -1 means no limit, and 0 shows nothing. With a limit of 20 and 35 hits, 20
        ' rows are shown and HitCount is 35.
        If 0 <= limit AndAlso limit < hits.Count Then hits = hits.Take(CInt(limit)).ToList()
        _displayCount = hits.Count

        dgv.Rows.Clear()
        For Each it As Item In hits
            Dim detail As String = it.Detail
            ' 一部表示は1行目の先頭50文字まで
            If Not showAll Then
                ' Keeps only the first line of the detail, whether lines end with CRLF or LF.
                detail = detail.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)(0)
                ' A 60-character line becomes its first 50 characters plus "...".
                If 50 < detail.Length Then detail = detail.Substring(0, 50) & "..."
            End If
            Dim ri As Integer = dgv.Rows.Add(kindName(it.Kind), it.SDate.ToString("yyyy/MM/dd HH:mm"), it.Title, detail, it.TantouName)
            ' The Item is stored on the row so a double-click can find the record.
            dgv.Rows(ri).Tag = it
            dgv.Rows(ri).DefaultCellStyle.BackColor = kindColor(it.Kind)
        Next
    End Sub

    ''' <summary>
    ''' Parameters are Object because they come straight from the reader. Values are converted only
    ''' after the date check passes.
    ''' </summary>
    Private Shared Sub addItem(ByVal items As List(Of Item), ByVal kind As Kinds, ByVal id As Object, ByVal sdate As Object, _
                               ByVal title As Object, ByVal detail As Object, ByVal tantouId As Object)
        ' 日付のない記録は並べられないので除く
        If Not IsDate(sdate) Then Exit Sub
        items.Add(New Item With {.Kind = kind, .Id = CLng(id), .SDate = CDate(sdate), _
                                 .Title = CStr(title), .Detail = CStr(detail), .TantouId = CStr(tantouId)})
    End Sub

    Private Shared Function kindName(ByVal kind As Kinds) As String
        Select Case kind
            Case Kinds.Contact : Return "対応履歴"
            Case Kinds.Schedule : Return "スケジュール"
            Case Kinds.Event : Return "お知らせ"
            Case Else : Return "購買"
        End Select
    End Function

    Private Shared Function kindColor(ByVal kind As Kinds) As Color
        Select Case kind
            Case Kinds.Contact : Return ComConst.FormColor.ContactColor
            Case Kinds.Schedule : Return ComConst.FormColor.ScheduleColor
            Case Kinds.Event : Return ComConst.FormColor.EventColor
            ' Sales rows stay white.
            Case Else : Return Color.White
        End Select
    End Function

    ''' <summary>
    ''' ダブルクリックで記録の編集画面を開き、変更されたらNeedReloadを発生させる
    ''' </summary>
    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A double-click on the header row has a row index of -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim it As Item = CType(dgv.Rows(e.RowIndex).Tag, Item)
        Dim f As Form = Nothing
        Select Case it.Kind
            Case Kinds.Contact
                f = New FormEditContact(EditMode.Update, CustomerId, it.Id)
            Case Kinds.Schedule
                ' Now is passed along, and the customer is locked so the schedule cannot be moved
                ' to another customer.
                f = New FormEditSchedule(EditMode.Update, Now, CInt(it.Id), CInt(CustomerId)) With {.CustomerEditable = False}
            Case Kinds.Event
                f = New FormEditEvent2(it.Id, it.SDate)
            Case Kinds.Sales
                f = New CustomerManager.FormEditSales(EditMode.Update, it.Id, CustomerId, False)
        End Select
        ' Disposes the form after the dialog closes. Any result other than OK exits without asking
        ' for a reload.
        Using f
            If f.ShowDialog(Me.ParentForm) <> DialogResult.OK Then Exit Sub
        End Using
        RaiseEvent NeedReload(Me, EventArgs.Empty)
    End Sub

End Class
