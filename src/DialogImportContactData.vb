' Imports contact-history records from CSV rows and writes a two-line CSV template showing the
' expected columns. Each row is first normalised to exactly eleven trimmed fields through
' ContactCsv. ImportFields then checks the row and resolves names to master-table IDs, building
' one head dictionary and one body dictionary per row. The first invalid row aborts the whole
' import before anything is inserted. Inserts happen only after every row passes and the user
' confirms, and a single Commit follows all the inserts.
Imports Fensavex.DB
Imports System.IO

Public Class DialogImportContactData
    Inherits DialogBaseImportData

    ''' <summary>
    ''' Highest field index, not a count: ReDim fields(10) yields 11 slots, indices 0 through 10,
    ''' matching Index.CustomerCode through Index.FinishDate.
    ''' </summary>
    Private Const FIELDS_COUNT As Integer = 10

    ''' <summary>
    ''' Column positions shared by the CSV reader and by the order in which ExportTemplate writes
    ''' its description and example columns; both must change together.
    ''' </summary>
    Private Enum Index
        CustomerCode = 0
        OfficialName = 1
        Title = 2
        ContactFolderName = 3
        Tantou = 4
        Writer = 5
        SDate = 6
        Detail = 7
        LimitDate = 8
        Status = 9
        FinishDate = 10
    End Enum

    ''' <summary>
    ''' One instance is reused for every row in ImportFields, which is safe because SetProperties
    ''' overwrites all eleven fields on each call.
    ''' </summary>
    Private Structure ContactCsv

        Public Sub New(ByVal fields As String())
            SetProperties(fields)
        End Sub

        Public Sub SetProperties(ByVal fields As String())
            ' Pads short rows with Nothing and truncates long rows, so the Index lookups below
            ' never go out of range. Because the array is passed ByVal, the resized copy is local
            ' and the caller's array is not changed.
            ReDim Preserve fields(FIELDS_COUNT)

            For n As Integer = 0 To fields.Length - 1
                ' Missing or Nothing fields become empty strings, so later IsNullOrEmpty checks
                ' treat absent and blank columns alike.
                fields(n) = (If(fields(n), "")).Trim()
            Next

            _CustomerCode = fields(Index.CustomerCode)
            _OfficialName = fields(Index.OfficialName)
            _Title = fields(Index.Title)
            _ContactFolderName = fields(Index.ContactFolderName)
            _Tantou = fields(Index.Tantou)
            _Writer = fields(Index.Writer)
            _SDate = fields(Index.SDate)
            _Detail = fields(Index.Detail)
            _LimitDate = fields(Index.LimitDate)
            _Status = fields(Index.Status)
            _FinishDate = fields(Index.FinishDate)
        End Sub

        Private _CustomerCode As String
        Public Property CustomerCode() As String
            Get
                Return _CustomerCode
            End Get
            Set(ByVal value As String)
                _CustomerCode = value
            End Set
        End Property

        Private _OfficialName As String
        Public Property OfficialName() As String
            Get
                Return _OfficialName
            End Get
            Set(ByVal value As String)
                _OfficialName = value
            End Set
        End Property

        Private _Title As String
        Public Property Title() As String
            Get
                Return _Title
            End Get
            Set(ByVal value As String)
                _Title = value
            End Set
        End Property

        Private _ContactFolderName As String
        Public Property ContactFolderName() As String
            Get
                Return _ContactFolderName
            End Get
            Set(ByVal value As String)
                _ContactFolderName = value
            End Set
        End Property

        Private _Tantou As String
        Public Property Tantou() As String
            Get
                Return _Tantou
            End Get
            Set(ByVal value As String)
                _Tantou = value
            End Set
        End Property

        Private _Writer As String
        Public Property Writer() As String
            Get
                Return _Writer
            End Get
            Set(ByVal value As String)
                _Writer = value
            End Set
        End Property

        Private _SDate As String
        Public Property SDate() As String
            Get
                Return _SDate
            End Get
            Set(ByVal value As String)
                _SDate = value
            End Set
        End Property

        Private _Detail As String
        Public Property Detail() As String
            Get
                Return _Detail
            End Get
            Set(ByVal value As String)
                _Detail = value
            End Set
        End Property

        Private _LimitDate As String
        Public Property LimitDate() As String
            Get
                Return _LimitDate
            End Get
            Set(ByVal value As String)
                _LimitDate = value
            End Set
        End Property

        Private _Status As String
        Public Property Status() As String
            Get
                Return _Status
            End Get
            Set(ByVal value As String)
                _Status = value
            End Set
        End Property

        Private _FinishDate As String
        Public Property FinishDate() As String
            Get
                Return _FinishDate
            End Get
            Set(ByVal value As String)
                _FinishDate = value
            End Set
        End Property

    End Structure

    Protected Overrides ReadOnly Property KindName() As String
        Get
            Return "対応履歴"
        End Get
    End Property

    ''' <summary>
    ''' Writes a header line of column descriptions and one example row, each value CSV-escaped and
    ''' joined with commas, overwriting any existing file.
    ''' </summary>
    Protected Overrides Sub ExportTemplate(ByVal filename As String)
        Dim oCONTACT_FOLDER_COMBO() As ComboItem = DataBase.Master.GetContactFolderComboItems(-1, "")
        Dim oTANTOU_COMBO() As ComboItem = DataBase.Master.GetTantouComboItems("")
        ' Uses the second combo item's name as the example when more than one item exists;
        ' otherwise it falls back to a literal example.
        Dim contactFolderEx As String = If(1 < oCONTACT_FOLDER_COMBO.Length, oCONTACT_FOLDER_COMBO(1).Name, "商談")
        Dim tantouEx As String = If(1 < oTANTOU_COMBO.Length, oTANTOU_COMBO(1).Name, "山田　太郎")
        Dim tantouName As String = ""
        tantouName = "担当者"
        Dim customerCode As String = String.Empty
        Dim customerName As String = String.Empty

        Using mdb As MDBAssist = New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' Takes the first customer ordered by the numeric value of its code, so code "2" sorts
            ' before "10". The last argument is passed as "0001" for both lookups.
            customerCode = mdb.ExecuteScalar("CUSTOMER_CODE", "M_CUSTOMER", "", "VAL(CUSTOMER_CODE) ASC", "0001")
            customerName = mdb.ExecuteScalar("CUSTOMER_NAME", "M_CUSTOMER", "", "VAL(CUSTOMER_CODE) ASC", "0001")
        End Using

        Dim descriptions As New List(Of String)
        descriptions.Add("顧客番号【必須】（半角数字）")
        descriptions.Add("ご担当（全半角20文字）")
        descriptions.Add("概要【必須】")
        descriptions.Add("対応分類（対応分類マスターに登録されたもの　　例：" & contactFolderEx & "）")
        With descriptions
            .Add("担当者（" & tantouName & "マスターに登録されたもの　　例：" & tantouEx & "）")
            .Add("記録者（" & tantouName & "マスターに登録されたもの　　例：" & tantouEx & "）")
            .Add("対応日時【必須】（例：2013/01/01 12:00）")
            .Add("内容（全半角16000文字，改行可）")
            .Add("対応期限（例：2013/01/01）")
            .Add("完了状態（0:未, 1:済）")
            .Add("完了日時（例：2013/01/01 12:00）")
            ' Escaping happens after all descriptions are built, so the embedded examples are
            ' escaped along with their text.
            For n As Integer = 0 To descriptions.Count - 1
                descriptions(n) = TelreLin.Utility.Format.CSVEscape(descriptions(n))
            Next
        End With

        ' The example values follow the Index order exactly, eleven entries from CustomerCode to
        ' FinishDate.
        Dim exFields As New List(Of String)
        exFields.Add(customerCode)
        exFields.Add(customerName)
        exFields.Add("○○について")
        exFields.Add(contactFolderEx)
        exFields.Add(tantouEx)
        exFields.Add(tantouEx)
        ' The example service date is seven days back, while the limit and finish examples use
        ' today.
        exFields.Add(Now.AddDays(-7).ToString("yyyy/MM/dd HH:mm"))
        exFields.Add("○○の仕様について" & vbNewLine & "××会社のテスト担当者様と打合せを行った。")
        exFields.Add(Now.ToString("yyyy/MM/dd"))
        ' Added as an integer and converted to the string "1" by the list, marking the example as
        ' finished.
        exFields.Add(1)
        exFields.Add(Now.ToString("yyyy/MM/dd HH:mm"))
        For n As Integer = 0 To exFields.Count - 1
            exFields(n) = TelreLin.Utility.Format.CSVEscape(exFields(n))
        Next

        Using st As StreamWriter = New StreamWriter(filename, False, TelreLin.Utility.MySetting.ShiftJisEncoding)
            st.WriteLine(String.Join(",", descriptions.ToArray))
            st.WriteLine(String.Join(",", exFields.ToArray))
        End Using

    End Sub

    ''' <summary>
    ''' Returns the number of records imported, or -1 when validation fails or the user declines the
    ''' confirmation.
    ''' </summary>
    Protected Overrides Function ImportFields(ByVal fieldsArray As System.Collections.Generic.IEnumerable(Of String())) As Integer
        ' One timestamp shared by every inserted row's add and update dates.
        Dim nowText As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim message As String = ""
        Dim row As Integer = 1
        Dim id As Integer = -1
        Dim where As New Dictionary(Of String, Object)

        Dim csv As New ContactCsv()
        Dim insertListHead As New List(Of Dictionary(Of String, Object))
        Dim insertListBody As New List(Of Dictionary(Of String, Object))

        Using MDB As MDBAssist = New MDBAssist(MDBAssist.OpenMode.BulkInsert)
            ' Largest existing CONTACT_ID, or 0 when the table is empty, so new IDs start right
            ' after it.
            Dim maxContactId As Integer = CInt(MDB.ExecuteScalar("SELECT TOP 1 CONTACT_ID FROM T_CONTACT_HEAD ORDER BY CONTACT_ID DESC", where, 0))

            For Each fields As String() In fieldsArray
                ReDim Preserve fields(FIELDS_COUNT)

                Dim insertHead As New Dictionary(Of String, Object)
                Dim insertBody As New Dictionary(Of String, Object)
                row += 1

                csv.SetProperties(fields)

                If String.IsNullOrEmpty(csv.CustomerCode) Then
                    message = String.Format("{0}行目の顧客番号が空です。", row)
                    MsgBox(message, MsgBoxStyle.Information, Me.Text)
                    Return -1
                End If

                ' The parameter dictionary is shared by all lookups and must be cleared before
                ' each one so stale parameters are not sent.
                where.Clear()
                where("@wh_CUSTOMER_CODE") = csv.CustomerCode
                id = CInt(MDB.ExecuteScalar("SELECT CUSTOMER_ID FROM M_CUSTOMER WHERE CUSTOMER_CODE = @wh_CUSTOMER_CODE", where, -1))
                If id < 0 Then
                    message = String.Format("{0}行目の顧客番号に該当する顧客データが見つかりません。" & vbLf & vbLf & "顧客番号：", row) & csv.CustomerCode
                    MsgBox(message, MsgBoxStyle.Information, Me.Text)
                    Return -1
                End If
                insertHead("CUSTOMER_ID") = id
                insertHead("OFFICIAL_NAME") = csv.OfficialName
                If String.IsNullOrEmpty(csv.Title) Then
                    message = String.Format("{0}行目の概要が入力されていません。", row)
                    MsgBox(message, MsgBoxStyle.Information, Me.Text)
                    Return -1
                End If
                insertHead("TITLE") = csv.Title
                insertHead("CONTACT_FOLDER_ID") = -1
                If Not String.IsNullOrEmpty(csv.ContactFolderName) Then
                    where.Clear()
                    where("@wh_CONTACT_FOLDER_NAME") = csv.ContactFolderName
                    ' When several folders share a name, TOP 1 with the numeric code order picks
                    ' the one with the lowest code.
                    id = CInt(MDB.ExecuteScalar("SELECT TOP 1 CONTACT_FOLDER_ID FROM M_CONTACT_FOLDER WHERE CONTACT_FOLDER_NAME = @wh_CONTACT_FOLDER_NAME ORDER BY VAL(CONTACT_FOLDER_CODE) ASC", where, -1))
                    If id < 0 Then
                        message = String.Format("{0}行目の対応分類にマスターに存在しない名称が指定されています。" & vbLf & vbLf & "対応分類：", row) & csv.ContactFolderName
                        MsgBox(message, MsgBoxStyle.Information, Me.Text)
                        Return -1
                    End If
                    insertHead("CONTACT_FOLDER_ID") = id
                End If

                ' Stored as a bracketed string such as "<12>", unlike the plain integer IDs used
                ' for the other references. An empty assignee is stored as "<-1>".
                insertHead("TANTOU_ID") = "<-1>"
                If Not String.IsNullOrEmpty(csv.Tantou) Then
                    where.Clear()
                    where("@wh_TANTOU_NAME") = csv.Tantou
                    id = CInt(MDB.ExecuteScalar("SELECT TOP 1 TANTOU_ID FROM M_TANTOU WHERE TANTOU_NAME = @wh_TANTOU_NAME ORDER BY VAL(TANTOU_CODE) ASC", where, -1))
                    If id < 0 Then
                        message = String.Format("{0}行目の担当者にマスターに存在しない名称が指定されています。" & vbLf & vbLf & "担当者：", row) & csv.Tantou
                        MsgBox(message, MsgBoxStyle.Information, Me.Text)
                        Return -1
                    End If
                    insertHead("TANTOU_ID") = String.Format("<{0}>", id)
                End If

                ' The recorder is looked up in the same master table as the assignee but stored on
                ' the body record as a plain integer, -1 when blank.
                insertBody("WRITER_ID") = -1
                If Not String.IsNullOrEmpty(csv.Writer) Then
                    where.Clear()
                    where("@wh_TANTOU_NAME") = csv.Writer
                    id = CInt(MDB.ExecuteScalar("SELECT TOP 1 TANTOU_ID FROM M_TANTOU WHERE TANTOU_NAME = @wh_TANTOU_NAME ORDER BY VAL(TANTOU_CODE) ASC", where, -1))
                    If id < 0 Then
                        message = String.Format("{0}行目の記録者にマスターに存在しない名称が指定されています。" & vbLf & vbLf & "記録者：", row) & csv.Writer
                        MsgBox(message, MsgBoxStyle.Information, Me.Text)
                        Return -1
                    End If
                    insertBody("WRITER_ID") = id
                End If

                ' The service date is the only required date; it is stored with seconds forced to
                ' 00.
                If Not IsDate(csv.SDate) Then
                    message = String.Format("{0}行目の対応日が不正な値です。" & vbLf & vbLf & "対応日：", row) & csv.SDate
                    MsgBox(message, MsgBoxStyle.Information, Me.Text)
                    Return -1
                End If
                ' Every imported contact gets exactly one body record, numbered 1.
                insertBody("BODY_ID") = 1
                insertBody("SDATE") = CDate(csv.SDate).ToString("yyyy/MM/dd HH:mm:00")
                insertBody("DETAIL") = csv.Detail

                ' An unparsable limit date is silently left out rather than rejected.
                If IsDate(csv.LimitDate) Then
                    insertHead("LIMIT_DATE") = CDate(csv.LimitDate).ToString("yyyy/MM/dd")
                End If

                insertHead("STATUS") = 0
                ' Only a value that converts to 1 means finished; for example "1" gives 1, "2"
                ' gives 0, and "0.6" rounds to 1. Non-numeric text keeps the default 0.
                If IsNumeric(csv.Status) Then
                    insertHead("STATUS") = If(CInt(csv.Status) = 1, 1, 0)
                End If
                ' A finish date is stored only for finished records. It defaults to the current
                ' time and is replaced by the CSV value when that parses as a date, so an
                ' unfinished row's FinishDate is ignored.
                If insertHead("STATUS") = 1 Then
                    insertHead("FINISH_DATE") = DateTime.Now.ToString("yyyy/MM/dd HH:mm:00")
                    If IsDate(csv.FinishDate) Then
                        insertHead("FINISH_DATE") = CDate(csv.FinishDate).ToString("yyyy/MM/dd HH:mm:00")
                    End If
                End If

                ' IDs are consecutive in file order. For example, with maxContactId 57, rows 2 and
                ' 3 get 58 and 59. Head and body share the same ID.
                insertHead("CONTACT_ID") = maxContactId + row - 1
                insertHead("LST_ADD_DATE") = nowText
                insertHead("LST_UPD_DATE") = nowText
                insertBody("CONTACT_ID") = maxContactId + row - 1
                insertBody("LST_ADD_DATE") = nowText
                insertBody("LST_UPD_DATE") = nowText

                insertListHead.Add(insertHead)
                insertListBody.Add(insertBody)

                ' Reports the number of rows validated so far.
                bwImport.ReportProgress(2, insertListHead.Count)
            Next

            ' Turns the 1-based row counter into the record count. For example, three data rows
            ' leave row at 4, which becomes 3. With no rows the count is 0, and confirming returns
            ' 0.
            row -= 1
            message = String.Format("{0:N0}件の" & Me.KindName & "データを取り込みます。{1}{1}よろしいですか？", row, vbLf)
            ' Any answer other than Yes returns -1 with nothing inserted, because all inserts come
            ' after this point.
            If MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then
                Return -1
            End If

            ' Head and body lists were filled in step, so index n pairs each head with its body.
            For n As Integer = 0 To insertListHead.Count - 1
                MDB.InsertData("T_CONTACT_HEAD", insertListHead(n), True, False)
                MDB.InsertData("T_CONTACT_BODY", insertListBody(n), True, False)

                bwImport.ReportProgress(3, n)
                bwImport.ReportProgress(4, row + n)
            Next

            ' Inserts are committed together once the whole batch has been written.
            MDB.Commit()
        End Using

        Return row
    End Function

End Class
