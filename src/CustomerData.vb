' Holds one customer record as a flat set of properties and moves it between the database, the
' screen and the printed list. Loading runs through the query text from GetSql, whose current row
' is handed to the MDBAssist constructor, and then through Completion, which fills in the staff
' names and up to three officials that the main query leaves empty. Save writes the properties
' back across four customer tables, creating the rows and a new id first when CustomerId is
' negative. Delete removes the customer together with its schedules, events, sales and contacts.
' The forms of Save and Delete that take an MDBAssist run on the caller's helper and leave the
' commit to the caller, while the forms without arguments open a read-write helper and commit
' themselves.
Imports System.Text
Imports Fensavex

''' <summary>
''' Fields are Protected and properties Overridable, so a subclass can replace any accessor. The
''' loading constructor, Save, Clone and CopyToBasic all read and write through the properties, not
''' the fields, so an override takes part in each of them.
''' </summary>
Public Class CustomerData
    ''' <summary>
    ''' A negative value marks a customer not yet stored: Save then allocates an id through getNewId
    ''' and inserts the rows before updating them.
    ''' </summary>
    Protected _customerId As Long = -1  'マスターキー
    ''' <summary>
    ''' The loading constructor gives type 0 the first of its two type labels and any other value
    ''' the second, storing the label in _customerType.
    ''' </summary>
    Protected _customerTypeId As Integer = 0
    Protected _customerType As String = ""
    Protected _customerCode As String = ""
    Protected _customerName As String = ""
    Protected _customerKana As String = ""
    Protected _customerRyaku As String = ""
    Protected _customerRyaku2 As String = ""
    ''' <summary>
    ''' -1 is also the fallback passed when GENDER is read, and the loading constructor turns
    ''' whatever id it gets into GenderName through Gender.GetGenderStr.
    ''' </summary>
    Protected _genderId As Integer = -1
    Protected _genderName As String = ""
    ''' <summary>
    ''' Kept as text. Loading normalises a parseable value to yyyy/MM/dd, and Save writes DBNull
    ''' when the text doesn't parse as a date, so an empty string is stored as DBNull.
    ''' </summary>
    Protected _birthDate As String = ""
    Protected _tel1 As String = ""
    Protected _tel2 As String = ""
    Protected _tel3 As String = ""
    ''' <summary>
    ''' Derived only by the loading constructor from the non-empty Tel1 to Tel3. Setting Tel1 to
    ''' Tel3 later doesn't refresh it, and Save never writes it.
    ''' </summary>
    Protected _telAll As String = ""
    Protected _tel1Memo As String = ""
    Protected _tel2Memo As String = ""
    Protected _tel3Memo As String = ""
    Protected _fax As String = ""
    Protected _mail As String = ""
    Protected _mobileMail As String = ""
    Protected _groupId As Integer = -1
    Protected _groupName As String = ""
    Protected _zipCode As String = ""
    ''' <summary>
    ''' The loading constructor resolves _pref and _workPlacePref from these ids; only the ids are
    ''' saved.
    ''' </summary>
    Protected _prefId As Integer = -1
    Protected _pref As String = ""
    Protected _address1 As String = ""
    Protected _address2 As String = ""
    Protected _memo1 As String = ""
    Protected _memo2 As String = ""
    Protected _memo3 As String = ""
    Protected _jobId As Integer = -1
    Protected _jobName As String = ""
    Protected _url As String = ""
    Protected _filePath As String = ""
    Protected _workPlaceName As String = ""
    Protected _workPlaceKana As String = ""
    Protected _workPlaceUnit As String = ""
    Protected _workPlacePost As String = ""
    Protected _workPlaceTel As String = ""
    Protected _workPlaceZipCode As String = ""
    Protected _workPlacePrefId As Integer = -1
    Protected _workPlacePref As String = ""
    Protected _workPlaceAddress1 As String = ""
    Protected _workPlaceAddress2 As String = ""
    Protected _specialDay1 As String = ""
    Protected _specialDay2 As String = ""
    Protected _specialDay3 As String = ""
    Protected _specialText1 As String = ""
    Protected _specialText2 As String = ""
    Protected _specialText3 As String = ""
    Protected _specialText4 As String = ""
    Protected _specialText5 As String = ""
    Protected _staffLink As String = ""
    ''' <summary>
    ''' All three official slots arrive empty from a GetSql row and are loaded by Completion in row
    ''' order. Save writes none of them.
    ''' </summary>
    Protected _official1Type As String = ""
    Protected _official1Name As String = ""  '重要人物1 名前
    Protected _official1Kana As String = ""  '重要人物1 フリガナ
    Protected _official1Tel As String = ""   '重要人物1 TEL
    Protected _official1Mail As String = ""  '重要人物1 メール
    Protected _official1Company As String = ""   '重要人物1 所属会社
    Protected _official1Unit As String = ""  '重要人物1 所属部署
    Protected _official1Post As String = ""  '重要人物1 役職
    Protected _official1Memo As String = ""
    Protected _official2Type As String = ""
    Protected _official2Name As String = ""    '重要人物2 名前
    Protected _official2Kana As String = ""   '重要人物2 フリガナ
    Protected _official2Tel As String = ""   '重要人物2 TEL
    Protected _official2Mail As String = ""    '重要人物2 メール
    Protected _official2Company As String = ""    '重要人物2 所属会社
    Protected _official2Unit As String = ""    '重要人物2 所属部署
    Protected _official2Post As String = ""    '重要人物2 役職
    Protected _official2Memo As String = ""
    Protected _official3Type As String = ""
    Protected _official3Name As String = ""    '重要人物3 名前
    Protected _official3Kana As String = ""   '重要人物3 フリガナ
    Protected _official3Tel As String = ""   '重要人物3 TEL
    Protected _official3Mail As String = ""    '重要人物3 メール
    Protected _official3Company As String = ""    '重要人物3 所属会社
    Protected _official3Unit As String = ""    '重要人物3 所属部署
    Protected _official3Post As String = ""    '重要人物3 役職
    Protected _official3Memo As String = ""
    ''' <summary>
    ''' This default applies only to objects built with New(); the loading constructor uses an empty
    ''' string when TANTOU_ID falls back. Completion passes the string as it stands to
    ''' DataBase.Master.GetTantouNames.
    ''' </summary>
    Protected _tantouId As String = "<-1>"
    Protected _tantouNames As String = "全員"
    ''' <summary>
    ''' Nothing for a new object. On load it takes LAST_ACCESS_DATE from the LAD join, which stays
    ''' null for a customer with no rows in any source combined by SQL2_7.
    ''' </summary>
    Protected _LastActionDate As Nullable(Of DateTime)
    ''' <summary>
    ''' Set when the object is created, so a new customer saved later gets its creation day as
    ''' REGIST_DATE, not the save day. A loaded customer falls back to the load time only when
    ''' REGIST_DATE is missing.
    ''' </summary>
    Protected _RegistDate As DateTime = Now

    ''' <summary>
    ''' SQL1_1 to SQL1_3 differ only in the OFFICIAL_NO they select. Each returns official rows with
    ''' the type name as OTN, and GetSql and GetCountSql left-join them as MCF1 to MCF3.
    ''' </summary>
    Const SQL1_1 As String = "SELECT CO.*, OT.OFFICIAL_TYPE_NAME AS OTN FROM M_CUSTOMER_OFFICIAL CO LEFT OUTER JOIN M_OFFICIAL_TYPE OT ON CO.OFFICIAL_TYPE_ID = OT.OFFICIAL_TYPE_ID WHERE OFFICIAL_NO = 1"
    Const SQL1_2 As String = "SELECT CO.*, OT.OFFICIAL_TYPE_NAME AS OTN FROM M_CUSTOMER_OFFICIAL CO LEFT OUTER JOIN M_OFFICIAL_TYPE OT ON CO.OFFICIAL_TYPE_ID = OT.OFFICIAL_TYPE_ID WHERE OFFICIAL_NO = 2"
    Const SQL1_3 As String = "SELECT CO.*, OT.OFFICIAL_TYPE_NAME AS OTN FROM M_CUSTOMER_OFFICIAL CO LEFT OUTER JOIN M_OFFICIAL_TYPE OT ON CO.OFFICIAL_TYPE_ID = OT.OFFICIAL_TYPE_ID WHERE OFFICIAL_NO = 3"
    ''' <summary>
    ''' Builds a per-customer sales summary (latest SALES_DATE, count, total) inside a window. {1}
    ''' and {2} are filled by String.Format on the whole built query. The fixed times make the
    ''' window cover whole days: the start bound gets 00:00:00 and the end bound 23:59:59, so every
    ''' sale on the last day counts. The # marks delimit date literals in this SQL dialect.
    ''' </summary>
    Const SQL1_4 As String = "SELECT CUSTOMER_ID, MAX(SALES_DATE) AS LAST_SALES_DATE, COUNT(SALES_ID) AS CNT, SUM(TOTAL) AS TTL FROM T_SALES WHERE SALES_DATE BETWEEN #{1:yyyy/MM/dd 00:00:00}# AND #{2:yyyy/MM/dd 23:59:59}# GROUP BY CUSTOMER_ID"
    ''' <summary>
    ''' SQL2_1 to SQL2_6 each give the latest date per customer from one source. SQL2_7 repeats the
    ''' first five of them inline, so editing one of these constants doesn't change SQL2_7.
    ''' </summary>
    Const SQL2_1 As String = " SELECT CUSTOMER_ID, MAX(FINISH_DATE) AS SDATE FROM T_CONTACT_HEAD GROUP BY CUSTOMER_ID"
    Const SQL2_2 As String = " SELECT CUSTOMER_ID, MAX(TCB.SDATE) AS SDATE FROM T_CONTACT_BODY TCB INNER JOIN T_CONTACT_HEAD TCH ON TCB.CONTACT_ID = TCH.CONTACT_ID GROUP BY CUSTOMER_ID"
    Const SQL2_3 As String = " SELECT CUSTOMER_ID, MAX(FINISH_DATE) AS SDATE FROM T_SCHEDULE GROUP BY CUSTOMER_ID"
    Const SQL2_4 As String = " SELECT CUSTOMER_ID, MAX(TED.FINISH_DATE) AS SDATE FROM T_EVENT_DATA TED INNER JOIN T_EVENT TE ON TED.EVENT_ID = TE.EVENT_ID GROUP BY CUSTOMER_ID"
    Const SQL2_5 As String = " SELECT CUSTOMER_ID, MAX(SALES_DATE) AS SDATE FROM T_SALES GROUP BY CUSTOMER_ID"
    Const SQL2_6 As String = " SELECT CUSTOMER_ID, MAX(TPD.WRITE_DATE) AS SDATE FROM T_PROJECT TP INNER JOIN T_PROJECT_DETAIL TPD ON TP.PROJECT_ID = TPD.PROJECT_ID GROUP BY CUSTOMER_ID"
    ''' <summary>
    ''' Finds the latest activity date per customer across contact heads, contact bodies, schedules,
    ''' events and sales. Each branch takes a per-source maximum, UNION ALL stacks the results and
    ''' the outer MAX picks the newest. Example: a customer whose newest contact is on day 2 and
    ''' newest sale on day 5 gets day 5. GetSql joins this as LAD to supply LAST_ACCESS_DATE.
    ''' </summary>
    Const SQL2_7 As String = _
        " SELECT CUSTOMER_ID, MAX(SDATE) AS LAST_ACCESS_DATE FROM " _
        & " ( " _
        & "  SELECT CUSTOMER_ID, MAX(FINISH_DATE) AS SDATE FROM T_CONTACT_HEAD GROUP BY CUSTOMER_ID " _
        & " UNION ALL " _
        & "  SELECT CUSTOMER_ID, MAX(TCB.SDATE) AS SDATE FROM T_CONTACT_BODY TCB INNER JOIN T_CONTACT_HEAD TCH ON TCB.CONTACT_ID = TCH.CONTACT_ID GROUP BY CUSTOMER_ID " _
        & " UNION ALL " _
        & "  SELECT CUSTOMER_ID, MAX(FINISH_DATE) AS SDATE FROM T_SCHEDULE GROUP BY CUSTOMER_ID " _
        & " UNION ALL " _
        & "  SELECT CUSTOMER_ID, MAX(TED.FINISH_DATE) AS SDATE FROM T_EVENT_DATA TED INNER JOIN T_EVENT TE ON TED.EVENT_ID = TE.EVENT_ID GROUP BY CUSTOMER_ID " _
        & " UNION ALL " _
        & "  SELECT CUSTOMER_ID, MAX(SALES_DATE) AS SDATE FROM T_SALES GROUP BY CUSTOMER_ID " _
        & ")" _
        & " GROUP BY " _
        & "  CUSTOMER_ID " _
        & ""
    ''' <summary>
    ''' 顧客一覧表の印刷
    ''' </summary>
    Public Shared Sub PrintCustomerList(ByVal owner_form As Form, ByVal customers As IEnumerable(Of CustomerData))
        'チェック
        Dim msg As String = ""
        ' An empty or Nothing selection shows a notice and returns before any confirmation. Count
        ' here is the extension over IEnumerable, so each call enumerates customers, and so does
        ' the loop below; a deferred query would run once for each of these.
        If customers Is Nothing OrElse customers.Count <= 0 Then
            msg = "顧客が選択されていません。"
            MsgBox(msg, MsgBoxStyle.Information, My.Application.Info.ProductName)
            Exit Sub
        End If

        ' {0:N0} prints the count with group separators and no decimals, so a count of 1234 shows
        ' as 1,234.
        msg = "選択された {0:N0}行のデータを印刷します。"
        msg = String.Format(msg, customers.Count)
        Dim result As MsgBoxResult = MsgBox(msg, MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, My.Application.Info.ProductName)
        ' Any answer but OK, including closing the box, returns before any report row is built.
        If result <> MsgBoxResult.Ok Then
            Exit Sub
        End If

        ' Holds one PrintData entry per customer, in the order customers enumerates.
        Dim plist As List(Of rptCustomerList.PrintData) = New List(Of rptCustomerList.PrintData)

        '顧客一覧の作成
        For Each cust As CustomerData In customers
            Dim pd As rptCustomerList.PrintData = New rptCustomerList.PrintData
            pd.CustomerCode = cust.CustomerCode
            pd.CustomerName = cust.CustomerName
            pd.CustomerKana = cust.CustomerKana
            ' TelAll is used as stored. For a loaded customer it holds the non-empty numbers
            ' joined by CRLF; for a customer built in code it stays empty unless someone sets it.
            pd.Tel = cust.TelAll
            pd.Email = cust.Mail
            ' With a zip code the address is prefixed by the postal mark, the code and a
            ' full-width space; otherwise it is just prefecture name plus both address lines. Trim
            ' means a zip made only of spaces counts as none, and ZipCode must not be Nothing here
            ' because Trim is called on it.
            If cust.ZipCode.Trim <> "" Then
                pd.Address = "〒" & cust.ZipCode & "　" & cust.Pref & cust.Address1 & cust.Address2
            Else
                pd.Address = cust.Pref & cust.Address1 & cust.Address2
            End If
            plist.Add(pd)
        Next

        ' The report and the print dialog are both disposed when the modal ShowDialog returns,
        ' whatever the user did in the dialog.
        Using report As New rptCustomerList(plist)
            Using dp As New DialogPrint("顧客一覧", report, False)
                dp.ShowDialog(owner_form)
            End Using
        End Using
        ' Runs only after both objects are disposed. It empties the row list and forces a
        ' collection, and changes nothing in the printed output.
        plist.Clear()
        GC.Collect()
    End Sub

#Region "プロパティ"
    Public Overridable Property CustomerId() As Long
        Get
            Return _customerId
        End Get
        Set(ByVal Value As Long)
            _customerId = Value
        End Set
    End Property

    Public Overridable Property CustomerTypeId() As Integer
        Get
            Return _customerTypeId
        End Get
        Set(ByVal Value As Integer)
            _customerTypeId = Value
        End Set
    End Property

    Public Overridable Property CustomerType() As String
        Get
            Return _customerType
        End Get
        Set(ByVal Value As String)
            _customerType = Value
        End Set
    End Property

    Public Overridable Property CustomerCode() As String
        Get
            Return _customerCode
        End Get
        Set(ByVal Value As String)
            _customerCode = Value
        End Set
    End Property

    Public Overridable Property CustomerName() As String
        Get
            Return _customerName
        End Get
        Set(ByVal Value As String)
            _customerName = Value
        End Set
    End Property

    Public Overridable Property CustomerKana() As String
        Get
            Return _customerKana
        End Get
        Set(ByVal Value As String)
            _customerKana = Value
        End Set
    End Property

    Public Overridable Property CustomerRyaku() As String
        Get
            Return _customerRyaku
        End Get
        Set(ByVal Value As String)
            _customerRyaku = Value
        End Set
    End Property

    Public Overridable Property CustomerRyaku2() As String
        Get
            Return _customerRyaku2
        End Get
        Set(ByVal Value As String)
            _customerRyaku2 = Value
        End Set
    End Property

    Public Overridable Property GenderId() As Integer
        Get
            Return _genderId
        End Get
        Set(ByVal Value As Integer)
            _genderId = Value
        End Set
    End Property

    Public Overridable Property GenderName() As String
        Get
            Return _genderName
        End Get
        Set(ByVal Value As String)
            _genderName = Value
        End Set
    End Property

    Public Overridable Property BirthDate() As String
        Get
            Return _birthDate
        End Get
        Set(ByVal Value As String)
            _birthDate = Value
        End Set
    End Property

    Public Overridable Property Tel1() As String
        Get
            Return _tel1
        End Get
        Set(ByVal Value As String)
            _tel1 = Value
        End Set
    End Property

    Public Overridable Property Tel2() As String
        Get
            Return _tel2
        End Get
        Set(ByVal Value As String)
            _tel2 = Value
        End Set
    End Property

    Public Overridable Property Tel3() As String
        Get
            Return _tel3
        End Get
        Set(ByVal Value As String)
            _tel3 = Value
        End Set
    End Property

    Public Overridable Property TelAll() As String
        Get
            Return _telAll
        End Get
        Set(ByVal value As String)
            _telAll = value
        End Set
    End Property

    Public Overridable Property Tel1Memo() As String
        Get
            Return _tel1Memo
        End Get
        Set(ByVal Value As String)
            _tel1Memo = Value
        End Set
    End Property

    Public Overridable Property Tel2Memo() As String
        Get
            Return _tel2Memo
        End Get
        Set(ByVal Value As String)
            _tel2Memo = Value
        End Set
    End Property

    Public Overridable Property Tel3Memo() As String
        Get
            Return _tel3Memo
        End Get
        Set(ByVal Value As String)
            _tel3Memo = Value
        End Set
    End Property

    Public Overridable Property Fax() As String
        Get
            Return _fax
        End Get
        Set(ByVal Value As String)
            _fax = Value
        End Set
    End Property

    Public Overridable Property Mail() As String
        Get
            Return _mail
        End Get
        Set(ByVal Value As String)
            _mail = Value
        End Set
    End Property

    Public Overridable Property MobileMail() As String
        Get
            Return _mobileMail
        End Get
        Set(ByVal Value As String)
            _mobileMail = Value
        End Set
    End Property

    Public Overridable Property GroupId() As Integer
        Get
            Return _groupId
        End Get
        Set(ByVal Value As Integer)
            _groupId = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from MG.GROUP_NAME on load; Save writes only GroupId, so changing this name alone is
    ''' never stored.
    ''' </summary>
    Public Overridable Property GroupName() As String
        Get
            Return _groupName
        End Get
        Set(ByVal Value As String)
            _groupName = Value
        End Set
    End Property

    Public Overridable Property ZipCode() As String
        Get
            Return _zipCode
        End Get
        Set(ByVal Value As String)
            _zipCode = Value
        End Set
    End Property

    Public Overridable Property PrefId() As Integer
        Get
            Return _prefId
        End Get
        Set(ByVal Value As Integer)
            _prefId = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by the loading constructor from PrefId through Prefectural.ToName. It isn't recomputed
    ''' when PrefId changes and isn't saved.
    ''' </summary>
    Public Overridable Property Pref() As String
        Get
            Return _pref
        End Get
        Set(ByVal Value As String)
            _pref = Value
        End Set
    End Property

    Public Overridable Property Address1() As String
        Get
            Return _address1
        End Get
        Set(ByVal Value As String)
            _address1 = Value
        End Set
    End Property

    Public Overridable Property Address2() As String
        Get
            Return _address2
        End Get
        Set(ByVal Value As String)
            _address2 = Value
        End Set
    End Property

    Public Overridable Property Memo1() As String
        Get
            Return _memo1
        End Get
        Set(ByVal Value As String)
            _memo1 = Value
        End Set
    End Property

    Public Overridable Property Memo2() As String
        Get
            Return _memo2
        End Get
        Set(ByVal Value As String)
            _memo2 = Value
        End Set
    End Property

    Public Overridable Property Memo3() As String
        Get
            Return _memo3
        End Get
        Set(ByVal Value As String)
            _memo3 = Value
        End Set
    End Property

    Public Overridable Property JobId() As Integer
        Get
            Return _jobId
        End Get
        Set(ByVal Value As Integer)
            _jobId = Value
        End Set
    End Property

    ''' <summary>
    ''' Comes from the M_JOB join on load; Save writes only JobId.
    ''' </summary>
    Public Overridable Property JobName() As String
        Get
            Return _jobName
        End Get
        Set(ByVal Value As String)
            _jobName = Value
        End Set
    End Property

    Public Overridable Property Url() As String
        Get
            Return _url
        End Get
        Set(ByVal Value As String)
            _url = Value
        End Set
    End Property

    Public Overridable Property FilePath() As String
        Get
            Return _filePath
        End Get
        Set(ByVal Value As String)
            _filePath = Value
        End Set
    End Property

    Public Overridable Property WorkPlaceName() As String
        Get
            Return _workPlaceName
        End Get
        Set(ByVal Value As String)
            _workPlaceName = Value
        End Set
    End Property

    Public Overridable Property WorkPlaceKana() As String
        Get
            Return _workPlaceKana
        End Get
        Set(ByVal Value As String)
            _workPlaceKana = Value
        End Set
    End Property

    Public Overridable Property WorkPlaceUnit() As String
        Get
            Return _workPlaceUnit
        End Get
        Set(ByVal Value As String)
            _workPlaceUnit = Value
        End Set
    End Property

    Public Overridable Property WorkPlacePost() As String
        Get
            Return _workPlacePost
        End Get
        Set(ByVal Value As String)
            _workPlacePost = Value
        End Set
    End Property

    Public Overridable Property WorkPlaceTel() As String
        Get
            Return _workPlaceTel
        End Get
        Set(ByVal Value As String)
            _workPlaceTel = Value
        End Set
    End Property

    Public Overridable Property WorkPlaceZipCode() As String
        Get
            Return _workPlaceZipCode
        End Get
        Set(ByVal Value As String)
            _workPlaceZipCode = Value
        End Set
    End Property

    Public Overridable Property WorkPlacePrefId() As Integer
        Get
            Return _workPlacePrefId
        End Get
        Set(ByVal Value As Integer)
            _workPlacePrefId = Value
        End Set
    End Property

    ''' <summary>
    ''' Resolved from WorkPlacePrefId when loading, like Pref; not saved.
    ''' </summary>
    Public Overridable Property WorkPlacePref() As String
        Get
            Return _workPlacePref
        End Get
        Set(ByVal Value As String)
            _workPlacePref = Value
        End Set
    End Property

    Public Overridable Property WorkPlaceAddress1() As String
        Get
            Return _workPlaceAddress1
        End Get
        Set(ByVal Value As String)
            _workPlaceAddress1 = Value
        End Set
    End Property

    Public Overridable Property WorkPlaceAddress2() As String
        Get
            Return _workPlaceAddress2
        End Get
        Set(ByVal Value As String)
            _workPlaceAddress2 = Value
        End Set
    End Property

    Public Overridable Property SpecialDay1() As String
        Get
            Return _specialDay1
        End Get
        Set(ByVal Value As String)
            _specialDay1 = Value
        End Set
    End Property

    Public Overridable Property SpecialDay2() As String
        Get
            Return _specialDay2
        End Get
        Set(ByVal Value As String)
            _specialDay2 = Value
        End Set
    End Property

    Public Overridable Property SpecialDay3() As String
        Get
            Return _specialDay3
        End Get
        Set(ByVal Value As String)
            _specialDay3 = Value
        End Set
    End Property

    Public Overridable Property SpecialText1() As String
        Get
            Return _specialText1
        End Get
        Set(ByVal Value As String)
            _specialText1 = Value
        End Set
    End Property

    Public Overridable Property SpecialText2() As String
        Get
            Return _specialText2
        End Get
        Set(ByVal Value As String)
            _specialText2 = Value
        End Set
    End Property

    Public Overridable Property SpecialText3() As String
        Get
            Return _specialText3
        End Get
        Set(ByVal Value As String)
            _specialText3 = Value
        End Set
    End Property

    Public Overridable Property SpecialText4() As String
        Get
            Return _specialText4
        End Get
        Set(ByVal Value As String)
            _specialText4 = Value
        End Set
    End Property

    Public Overridable Property SpecialText5() As String
        Get
            Return _specialText5
        End Get
        Set(ByVal Value As String)
            _specialText5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by Completion from OFFICIAL_TYPE_NAME. Clone doesn't copy the three type properties, so
    ''' a clone has them empty.
    ''' </summary>
    Public Overridable Property Official1Type() As String
        Get
            Return _official1Type
        End Get
        Set(ByVal value As String)
            _official1Type = value
        End Set
    End Property

    Public Overridable Property Official1Name() As String
        Get
            Return _official1Name
        End Get
        Set(ByVal Value As String)
            _official1Name = Value
        End Set
    End Property

    Public Overridable Property Official1Kana() As String
        Get
            Return _official1Kana
        End Get
        Set(ByVal Value As String)
            _official1Kana = Value
        End Set
    End Property

    Public Overridable Property Official1Tel() As String
        Get
            Return _official1Tel
        End Get
        Set(ByVal Value As String)
            _official1Tel = Value
        End Set
    End Property

    Public Overridable Property Official1Mail() As String
        Get
            Return _official1Mail
        End Get
        Set(ByVal Value As String)
            _official1Mail = Value
        End Set
    End Property

    Public Overridable Property Official1Company() As String
        Get
            Return _official1Company
        End Get
        Set(ByVal Value As String)
            _official1Company = Value
        End Set
    End Property

    Public Overridable Property Official1Unit() As String
        Get
            Return _official1Unit
        End Get
        Set(ByVal Value As String)
            _official1Unit = Value
        End Set
    End Property

    Public Overridable Property Official1Post() As String
        Get
            Return _official1Post
        End Get
        Set(ByVal Value As String)
            _official1Post = Value
        End Set
    End Property

    ''' <summary>
    ''' Only Completion reads the memo; the loading constructor leaves all three official memos
    ''' empty.
    ''' </summary>
    Public Overridable Property Official1Memo() As String
        Get
            Return _official1Memo
        End Get
        Set(ByVal Value As String)
            _official1Memo = Value
        End Set
    End Property

    Public Overridable Property Official2Type() As String
        Get
            Return _official2Type
        End Get
        Set(ByVal value As String)
            _official2Type = value
        End Set
    End Property

    Public Overridable Property Official2Name() As String
        Get
            Return _official2Name
        End Get
        Set(ByVal Value As String)
            _official2Name = Value
        End Set
    End Property

    Public Overridable Property Official2Kana() As String
        Get
            Return _official2Kana
        End Get
        Set(ByVal Value As String)
            _official2Kana = Value
        End Set
    End Property

    Public Overridable Property Official2Tel() As String
        Get
            Return _official2Tel
        End Get
        Set(ByVal Value As String)
            _official2Tel = Value
        End Set
    End Property

    Public Overridable Property Official2Mail() As String
        Get
            Return _official2Mail
        End Get
        Set(ByVal Value As String)
            _official2Mail = Value
        End Set
    End Property

    Public Overridable Property Official2Company() As String
        Get
            Return _official2Company
        End Get
        Set(ByVal Value As String)
            _official2Company = Value
        End Set
    End Property

    Public Overridable Property Official2Unit() As String
        Get
            Return _official2Unit
        End Get
        Set(ByVal Value As String)
            _official2Unit = Value
        End Set
    End Property

    Public Overridable Property Official2Post() As String
        Get
            Return _official2Post
        End Get
        Set(ByVal Value As String)
            _official2Post = Value
        End Set
    End Property

    Public Overridable Property Official2Memo() As String
        Get
            Return _official2Memo
        End Get
        Set(ByVal Value As String)
            _official2Memo = Value
        End Set
    End Property

    Public Overridable Property Official3Type() As String
        Get
            Return _official3Type
        End Get
        Set(ByVal value As String)
            _official3Type = value
        End Set
    End Property

    Public Overridable Property Official3Name() As String
        Get
            Return _official3Name
        End Get
        Set(ByVal Value As String)
            _official3Name = Value
        End Set
    End Property

    Public Overridable Property Official3Kana() As String
        Get
            Return _official3Kana
        End Get
        Set(ByVal Value As String)
            _official3Kana = Value
        End Set
    End Property

    Public Overridable Property Official3Tel() As String
        Get
            Return _official3Tel
        End Get
        Set(ByVal Value As String)
            _official3Tel = Value
        End Set
    End Property

    Public Overridable Property Official3Mail() As String
        Get
            Return _official3Mail
        End Get
        Set(ByVal Value As String)
            _official3Mail = Value
        End Set
    End Property

    Public Overridable Property Official3Company() As String
        Get
            Return _official3Company
        End Get
        Set(ByVal Value As String)
            _official3Company = Value
        End Set
    End Property

    Public Overridable Property Official3Unit() As String
        Get
            Return _official3Unit
        End Get
        Set(ByVal Value As String)
            _official3Unit = Value
        End Set
    End Property

    Public Overridable Property Official3Post() As String
        Get
            Return _official3Post
        End Get
        Set(ByVal Value As String)
            _official3Post = Value
        End Set
    End Property

    Public Overridable Property Official3Memo() As String
        Get
            Return _official3Memo
        End Get
        Set(ByVal Value As String)
            _official3Memo = Value
        End Set
    End Property

    ''' <summary>
    ''' Comma-separated customer ids read by InitOfficialComboBox to list related customers. Save
    ''' doesn't write it, and CopyToBasic doesn't copy it.
    ''' </summary>
    Public Overridable Property StaffLink() As String
        Get
            Return _staffLink
        End Get
        Set(ByVal Value As String)
            _staffLink = Value
        End Set
    End Property

    Public Overridable Property TantouId() As String
        Get
            Return _tantouId
        End Get
        Set(ByVal Value As String)
            _tantouId = Value
        End Set
    End Property

    ''' <summary>
    ''' Completion replaces the default with the names looked up for TantouId, joined with a comma
    ''' and a space.
    ''' </summary>
    Public Overridable Property TantouNames() As String
        Get
            Return _tantouNames
        End Get
        Set(ByVal value As String)
            _tantouNames = value
        End Set
    End Property

    Public Overridable Property LastActionDate() As Nullable(Of DateTime)
        Get
            Return _LastActionDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            _LastActionDate = value
        End Set
    End Property

    Public Overridable Property RegistDate() As DateTime
        Get
            Return _RegistDate
        End Get
        Set(ByVal Value As DateTime)
            _RegistDate = Value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Leaves every field at its declared default, so CustomerId is -1 and the first Save inserts.
    ''' Clone starts from this constructor as well.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' DBからデータを取得する場合のオーバーロード
    ''' </summary>
    ''' <param name="ma">DataBase.MDBAssistでインスタンス化されたもの</param>
    Public Sub New(ByVal ma As DB.MDBAssist)
        '各変数の設定
        CustomerId = ma.Data("CUSTOMER_ID", -1)
        ' The column names match the select list of GetSql, so ma should sit on a row of that
        ' query. Each column is read with the fallback given as the second argument. CustomerType
        ' isn't stored in the database; it is derived from the id here.
        CustomerTypeId = ma.Data("CUSTOMER_TYPE", 0)
        CustomerType = IIf(CustomerTypeId = 0, "個人", "法人")
        CustomerCode = ma.Data("CUSTOMER_CODE", "")
        CustomerName = ma.Data("CUSTOMER_NAME", "")
        CustomerKana = ma.Data("CUSTOMER_KANA", "")
        CustomerRyaku = ma.Data("CUSTOMER_RYAKU", "")
        CustomerRyaku2 = ma.Data("CUSTOMER_RYAKU2", "")
        GenderId = ma.Data("GENDER", -1)
        ' The name is computed from the id, not read from the row.
        GenderName = Gender.GetGenderStr(GenderId)
        ' BIRTH_DATE becomes yyyy/MM/dd when it parses as a date, and an empty string otherwise.
        Dim bd As Object = ma.Data("BIRTH_DATE", "")
        BirthDate = If(IsDate(bd), CDate(bd).ToString("yyyy/MM/dd"), "")

        ' An 8-character value AAAABBCC becomes AAAA/BB/CC. The slash at index 6 goes in first so
        ' that index 4 still points between the year and month digits for the second insert.
        If BirthDate.Length = 8 Then
            BirthDate = BirthDate.Insert(6, "/").Insert(4, "/")
        End If

        Tel1 = ma.Data("TEL1", "")
        Tel2 = ma.Data("TEL2", "")
        Tel3 = ma.Data("TEL3", "")
        Tel1Memo = ma.Data("TEL1_MEMO", "")
        Tel2Memo = ma.Data("TEL2_MEMO", "")
        Tel3Memo = ma.Data("TEL3_MEMO", "")
        ' Builds TelAll from the filled numbers only, in Tel1, Tel2, Tel3 order. Tel1 A, an empty
        ' Tel2 and Tel3 C give A, CRLF, C; three empty numbers give an empty string.
        Dim tels As New List(Of String)
        If Tel1 <> "" Then tels.Add(Tel1)
        If Tel2 <> "" Then tels.Add(Tel2)
        If Tel3 <> "" Then tels.Add(Tel3)
        TelAll = String.Join(vbCrLf, tels.ToArray)
        Fax = ma.Data("FAX", "")
        Mail = ma.Data("MAIL", "")
        MobileMail = ma.Data("MOBILE_MAIL", "")
        GroupId = ma.Data("GROUP_ID", -1)
        GroupName = ma.Data("GROUP_NAME", "")
        ZipCode = ma.Data("ZIPCODE", "")
        ' Only the prefecture id is read here; the name is resolved at the end of the constructor.
        PrefId = ma.Data("PREF", -1)
        Address1 = ma.Data("ADDRESS1", "")
        Address2 = ma.Data("ADDRESS2", "")
        Memo1 = ma.Data("MEMO1", "")
        Memo2 = ma.Data("MEMO2", "")
        Memo3 = ma.Data("MEMO3", "")
        JobId = ma.Data("JOB_ID", -1)
        JobName = ma.Data("JOB_NAME", "")
        Url = ma.Data("URL", "")
        FilePath = ma.Data("FILE_PATH", "")
        WorkPlaceName = ma.Data("WORKPLACE_NAME", "")
        WorkPlaceKana = ma.Data("WORKPLACE_KANA", "")
        WorkPlaceUnit = ma.Data("WORKPLACE_UNIT", "")
        WorkPlacePost = ma.Data("WORKPLACE_POST", "")
        WorkPlaceTel = ma.Data("WORKPLACE_TEL", "")
        WorkPlaceZipCode = ma.Data("WORKPLACE_ZIPCODE", "")
        WorkPlacePrefId = ma.Data("WORKPLACE_PREF", -1)
        WorkPlaceAddress1 = ma.Data("WORKPLACE_ADDRESS1", "")
        WorkPlaceAddress2 = ma.Data("WORKPLACE_ADDRESS2", "")
        SpecialDay1 = ma.Data("SPECIAL_DAY1", "")
        SpecialDay2 = ma.Data("SPECIAL_DAY2", "")
        SpecialDay3 = ma.Data("SPECIAL_DAY3", "")
        SpecialText1 = ma.Data("SPECIAL_TEXT1", "")
        SpecialText2 = ma.Data("SPECIAL_TEXT2", "")
        SpecialText3 = ma.Data("SPECIAL_TEXT3", "")
        SpecialText4 = ma.Data("SPECIAL_TEXT4", "")
        SpecialText5 = ma.Data("SPECIAL_TEXT5", "")

        ' OTN1 to OP3 are empty literals in GetSql, so these slots start empty here and Completion
        ' overwrites them from M_CUSTOMER_OFFICIAL.
        Official1Type = ma.Data("OTN1", "")
        Official1Name = ma.Data("ON1", "")
        Official1Kana = ma.Data("OK1", "")
        Official1Tel = ma.Data("OT1", "")
        Official1Mail = ma.Data("OM1", "")
        Official1Company = ma.Data("OCN1", "")
        Official1Unit = ma.Data("OU1", "")
        Official1Post = ma.Data("OP1", "")

        Official2Type = ma.Data("OTN2", "")
        Official2Name = ma.Data("ON2", "")
        Official2Kana = ma.Data("OK2", "")
        Official2Tel = ma.Data("OT2", "")
        Official2Mail = ma.Data("OM2", "")
        Official2Company = ma.Data("OCN2", "")
        Official2Unit = ma.Data("OU2", "")
        Official2Post = ma.Data("OP2", "")

        Official3Type = ma.Data("OTN3", "")
        Official3Name = ma.Data("ON3", "")
        Official3Kana = ma.Data("OK3", "")
        Official3Tel = ma.Data("OT3", "")
        Official3Mail = ma.Data("OM3", "")
        Official3Company = ma.Data("OCN3", "")
        Official3Unit = ma.Data("OU3", "")
        Official3Post = ma.Data("OP3", "")

        StaffLink = ma.Data("STAFF_LINK", "")
        ' The fallback is an empty string, not the "<-1>" that a New() object starts with.
        TantouId = ma.Data("TANTOU_ID", "")
        ' LAST_ACCESS_DATE comes from the LAD join in GetSql.
        LastActionDate = ma.Data("LAST_ACCESS_DATE", Nothing)
        ' A missing REGIST_DATE falls back to the load time.
        RegistDate = ma.Data("REGIST_DATE", Now)

        ' Special days are read as raw text and reformatted to yyyy/MM/dd only when they parse;
        ' text that doesn't parse is kept as read.
        If (IsDate(SpecialDay1)) Then SpecialDay1 = CDate(SpecialDay1).ToString("yyyy/MM/dd")
        If (IsDate(SpecialDay2)) Then SpecialDay2 = CDate(SpecialDay2).ToString("yyyy/MM/dd")
        If (IsDate(SpecialDay3)) Then SpecialDay3 = CDate(SpecialDay3).ToString("yyyy/MM/dd")

        ' Both prefecture names are looked up with Prefectural.ToName from the ids just read, not
        ' taken from the row.
        If IsNumeric(PrefId) Then
            Pref = Prefectural.ToName(PrefId)
        Else
            Pref = ""
        End If
        If IsNumeric(WorkPlacePrefId) Then
            WorkPlacePref = Prefectural.ToName(WorkPlacePrefId)
        Else
            WorkPlacePref = ""
        End If

    End Sub

#Region "顧客取得用のSQL生成"
    ''' <summary>
    ''' Builds the customer list query with three placeholders: {0} right after SELECT, and {1} and
    ''' {2} inside the sales window of SQL1_4. Callers must String.Format all three before running
    ''' it, as CheckCustomerCount does for the count query. WHERE 1 = 1 lets callers append
    ''' conditions that each start with AND.
    ''' </summary>
    Public Shared Function GetSql() As String
        Dim sql As StringBuilder = New StringBuilder
        sql.Append(" SELECT {0} ")
        sql.Append("  MC.CUSTOMER_ID ")  'マスターキー
        sql.Append(" ,CUSTOMER_TYPE ")
        sql.Append(" ,CUSTOMER_CODE ")
        sql.Append(" ,CUSTOMER_NAME ")
        sql.Append(" ,CUSTOMER_KANA ")
        sql.Append(" ,CUSTOMER_RYAKU ")
        sql.Append(" ,CUSTOMER_RYAKU2 ")
        sql.Append(" ,GENDER ")
        sql.Append(" ,BIRTH_DATE ")
        sql.Append(" ,TEL1 ")
        sql.Append(" ,TEL2 ")
        sql.Append(" ,TEL3 ")
        sql.Append(" ,TEL1_MEMO ")
        sql.Append(" ,TEL2_MEMO ")
        sql.Append(" ,TEL3_MEMO ")
        sql.Append(" ,FAX ")
        sql.Append(" ,MAIL ")
        sql.Append(" ,MOBILE_MAIL ")
        sql.Append(" ,MC.GROUP_ID ")
        sql.Append(" ,MG.GROUP_NAME ")
        sql.Append(" ,ZIPCODE ")
        sql.Append(" ,PREF ")
        sql.Append(" ,ADDRESS1 ")
        sql.Append(" ,ADDRESS2 ")
        sql.Append(" ,MCO.MEMO1 ")
        sql.Append(" ,MCO.MEMO2 ")
        sql.Append(" ,MCO.MEMO3 ")
        sql.Append(" ,MCD.JOB_ID ")
        sql.Append(" ,MJ.JOB_NAME ")
        sql.Append(" ,URL ")
        sql.Append(" ,FILE_PATH ")
        sql.Append(" ,WORKPLACE_NAME ")
        sql.Append(" ,WORKPLACE_KANA ")
        sql.Append(" ,WORKPLACE_UNIT ")
        sql.Append(" ,WORKPLACE_POST ")
        sql.Append(" ,WORKPLACE_TEL ")
        sql.Append(" ,WORKPLACE_ZIPCODE ")
        sql.Append(" ,WORKPLACE_PREF ")
        sql.Append(" ,WORKPLACE_ADDRESS1 ")
        sql.Append(" ,WORKPLACE_ADDRESS2 ")
        sql.Append(" ,MCS.SPECIAL_DAY1 ")
        sql.Append(" ,MCS.SPECIAL_DAY2 ")
        sql.Append(" ,MCS.SPECIAL_DAY3 ")
        sql.Append(" ,MCS.SPECIAL_TEXT1 ")
        sql.Append(" ,MCS.SPECIAL_TEXT2 ")
        sql.Append(" ,MCS.SPECIAL_TEXT3 ")
        sql.Append(" ,MCS.SPECIAL_TEXT4 ")
        sql.Append(" ,MCS.SPECIAL_TEXT5 ")
        sql.Append(" ,MCO.STAFF_LINK ")
        sql.Append(" ,MCO.TANTOU_ID ")
        ' The official columns are empty literals, which gives the row the shape the loading
        ' constructor reads; the MCF1 to MCF3 joins add no columns to the select list.
        sql.Append(" ,'' AS ON1") '重要人物1 名前
        sql.Append(" ,'' AS OK1") '重要人物1 フリガナ
        sql.Append(" ,'' AS OT1") '重要人物1 TEL
        sql.Append(" ,'' AS OM1") '重要人物1 メール
        sql.Append(" ,'' AS OCN1") '重要人物1 所属会社
        sql.Append(" ,'' AS OU1") '重要人物1 所属部署
        sql.Append(" ,'' AS OP1") '重要人物1 役職
        sql.Append(" ,'' AS OTN1")
        sql.Append(" ,'' AS ON2")   '重要人物2 名前
        sql.Append(" ,'' AS OK2")  '重要人物2 フリガナ
        sql.Append(" ,'' AS OT2")  '重要人物2 TEL
        sql.Append(" ,'' AS OM2")   '重要人物2 メール
        sql.Append(" ,'' AS OCN2")   '重要人物2 所属会社
        sql.Append(" ,'' AS OU2")   '重要人物2 所属部署
        sql.Append(" ,'' AS OP2")   '重要人物2 役職
        sql.Append(" ,'' AS OTN2")
        sql.Append(" ,'' AS ON3")   '重要人物3 名前
        sql.Append(" ,'' AS OK3")  '重要人物3 フリガナ
        sql.Append(" ,'' AS OT3")  '重要人物3 TEL
        sql.Append(" ,'' AS OM3")   '重要人物3 メール
        sql.Append(" ,'' AS OCN3")   '重要人物3 所属会社
        sql.Append(" ,'' AS OU3")   '重要人物3 所属部署
        sql.Append(" ,'' AS OP3")   '重要人物3 役職
        sql.Append(" ,'' AS OTN3")

        ' The sales summary for the formatted window is selected here, but the loading constructor
        ' doesn't read these three columns.
        sql.Append("  ,TS.LAST_SALES_DATE, TS.CNT AS SALES_COUNT, TS.TTL AS SALES_TOTAL ")
        sql.Append(" ,REGIST_DATE ")
        sql.Append(" ,LAST_ACCESS_DATE")
        sql.Append(" FROM ")
        ' Each of the nine parentheses closes just before the next join, so every join after the
        ' first wraps the result of the ones before it. Adding a join means adding one opening
        ' parenthesis here and a closing one before it.
        sql.Append("  (((((((((M_CUSTOMER MC ")
        sql.Append("           LEFT JOIN ")
        sql.Append("           M_CUSTOMER_DETAIL MCD ")
        sql.Append("           ON MC.CUSTOMER_ID = MCD.CUSTOMER_ID")
        sql.Append("          )LEFT JOIN")
        sql.Append("          M_CUSTOMER_OTHER MCO")
        sql.Append("          ON MC.CUSTOMER_ID = MCO.CUSTOMER_ID")
        sql.Append("         )LEFT JOIN")
        sql.Append("         M_JOB MJ")
        ' MJ is joined on MCD.JOB_ID, so it relies on MCD being joined earlier in the chain.
        sql.Append("         ON MCD.JOB_ID = MJ.JOB_ID")
        sql.Append("        )LEFT JOIN")
        sql.Append("        M_GROUP MG")
        sql.Append("        ON MC.GROUP_ID = MG.GROUP_ID")
        sql.Append("       )LEFT JOIN")
        sql.Append("       M_CUSTOMER_SPECIAL MCS")
        sql.Append("       ON MC.CUSTOMER_ID = MCS.CUSTOMER_ID")
        sql.Append("      ) LEFT JOIN (" & SQL1_1 & ") MCF1")
        sql.Append("      ON MC.CUSTOMER_ID = MCF1.CUSTOMER_ID")
        sql.Append("     )LEFT JOIN (" & SQL1_2 & ") MCF2")
        sql.Append("     ON MC.CUSTOMER_ID = MCF2.CUSTOMER_ID")
        sql.Append("    )LEFT JOIN (" & SQL1_3 & ") MCF3")
        sql.Append("    ON MC.CUSTOMER_ID = MCF3.CUSTOMER_ID")
        sql.Append("   )LEFT JOIN (" & SQL1_4 & ") TS")
        sql.Append("   ON MC.CUSTOMER_ID = TS.CUSTOMER_ID")
        sql.Append("  )LEFT JOIN (" & SQL2_7 & ") LAD")
        sql.Append("  ON MC.CUSTOMER_ID = LAD.CUSTOMER_ID")
        sql.Append(" WHERE ")
        sql.Append("  1 = 1 ")


        ' SlimString shrinks the indented layout above before the text is returned.
        Return SlimString(sql.ToString)
    End Function
    ''' <summary>
    ''' Uses the same FROM chain as GetSql but selects only the id and stops after TS, without the
    ''' LAD join. Conditions appended to it therefore can't refer to LAST_ACCESS_DATE. It still
    ''' holds {0}, {1} and {2} and needs the same String.Format.
    ''' </summary>
    Public Shared Function GetCountSql() As String
        Dim sql As StringBuilder = New StringBuilder
        sql.Append(" SELECT {0} ")
        sql.Append("  MC.CUSTOMER_ID") 'マスターキー
        sql.Append(" FROM ")
        ' This chain has nine joins and nine parentheses, so the last one closes after the final
        ' ON clause instead of before another join.
        sql.Append("  (((((((((M_CUSTOMER MC ")
        sql.Append("           LEFT JOIN ")
        sql.Append("           M_CUSTOMER_DETAIL MCD ")
        sql.Append("           ON MC.CUSTOMER_ID = MCD.CUSTOMER_ID")
        sql.Append("          )LEFT JOIN")
        sql.Append("          M_CUSTOMER_OTHER MCO")
        sql.Append("          ON MC.CUSTOMER_ID = MCO.CUSTOMER_ID")
        sql.Append("         )LEFT JOIN")
        sql.Append("         M_JOB MJ")
        sql.Append("         ON MCD.JOB_ID = MJ.JOB_ID")
        sql.Append("        )LEFT JOIN")
        sql.Append("        M_GROUP MG")
        sql.Append("        ON MC.GROUP_ID = MG.GROUP_ID")
        sql.Append("       )LEFT JOIN")
        sql.Append("       M_CUSTOMER_SPECIAL MCS")
        sql.Append("       ON MC.CUSTOMER_ID = MCS.CUSTOMER_ID")
        sql.Append("      )LEFT JOIN (" & SQL1_1 & ") MCF1")
        sql.Append("      ON MC.CUSTOMER_ID = MCF1.CUSTOMER_ID")
        sql.Append("     )LEFT JOIN (" & SQL1_2 & ") MCF2")
        sql.Append("     ON MC.CUSTOMER_ID = MCF2.CUSTOMER_ID")
        sql.Append("    )LEFT JOIN (" & SQL1_3 & ") MCF3")
        sql.Append("    ON MC.CUSTOMER_ID = MCF3.CUSTOMER_ID")
        sql.Append("   )LEFT JOIN (" & SQL1_4 & ") TS")
        sql.Append("   ON MC.CUSTOMER_ID = TS.CUSTOMER_ID)")
        sql.Append(" WHERE ")
        sql.Append("  1 = 1 ")

        Return SlimString(sql.ToString)
    End Function
    ''' <summary>
    ''' Repeats each Replace until nothing matches, because one pass over three spaces leaves two.
    ''' Example: SELECT, two spaces, MC.CUSTOMER_ID, two spaces, ,CUSTOMER_TYPE becomes SELECT
    ''' MC.CUSTOMER_ID,CUSTOMER_TYPE. It works on the whole text, quoted literals included, so any
    ''' literal value in the query with double spaces or a space beside a comma changes too.
    ''' </summary>
    Private Shared Function SlimString(ByVal str As String) As String
        While str.Contains("  ")
            str = str.Replace("  ", " ")
        End While

        ' Runs after the spaces are collapsed, so at most one space is left beside each comma to
        ' remove.
        While str.Contains(", ")
            str = str.Replace(", ", ",")
        End While
        While str.Contains(" ,")
            str = str.Replace(" ,", ",")
        End While

        Return str

    End Function
#End Region

    ''' <summary>
    ''' Runs SQL2_7 for a single customer: each branch is filtered to customerId before grouping,
    ''' and the outer MAX gives the newest date. The result is formatted as yyyy/MM/dd HH:mm. The
    ''' method returns an empty string when no source has a row or the maximum is null. customerId
    ''' is placed into the text as a number.
    ''' </summary>
    Public Shared Function GetLastActionDateTime(ByVal ma As DB.MDBAssist, ByVal customerId As Integer) As String
        Dim sql As String = String.Format(" SELECT MAX(SDATE) AS SDATE FROM " _
             + " ( " _
             + "  SELECT CUSTOMER_ID, MAX(FINISH_DATE) AS SDATE FROM T_CONTACT_HEAD WHERE CUSTOMER_ID = {0} GROUP BY CUSTOMER_ID " _
             + " UNION ALL " _
             + "  SELECT CUSTOMER_ID, MAX(TCB.SDATE) AS SDATE FROM T_CONTACT_BODY TCB INNER JOIN T_CONTACT_HEAD TCH ON TCB.CONTACT_ID = TCH.CONTACT_ID WHERE CUSTOMER_ID = {0} GROUP BY CUSTOMER_ID " _
             + " UNION ALL " _
             + "  SELECT CUSTOMER_ID, MAX(FINISH_DATE) AS SDATE FROM T_SCHEDULE WHERE CUSTOMER_ID = {0} GROUP BY CUSTOMER_ID " _
             + " UNION ALL " _
             + "  SELECT CUSTOMER_ID, MAX(TED.FINISH_DATE) AS SDATE FROM T_EVENT_DATA TED INNER JOIN T_EVENT TE ON TED.EVENT_ID = TE.EVENT_ID WHERE CUSTOMER_ID = {0} GROUP BY CUSTOMER_ID " _
             + " UNION ALL " _
             + "  SELECT CUSTOMER_ID, MAX(SALES_DATE) AS SDATE FROM T_SALES WHERE CUSTOMER_ID = {0} GROUP BY CUSTOMER_ID " _
             + ")" _
             + " GROUP BY " _
             + "  CUSTOMER_ID " _
             + "", customerId)
        ma.ExecuteReader(sql)
        Dim dt As Nullable(Of DateTime)
        While ma.Read
            dt = ma.Data("SDATE", Nothing)
            ' Returns on the first row that has a value; the grouping on one customer leaves at
            ' most one row.
            If dt.HasValue Then Return dt.Value.ToString("yyyy/MM/dd HH:mm")
        End While
        Return ""
    End Function

    ''' <param name="ma">DataBase.MDBAssistでインスタンス化されたもの</param>
    Public Overridable Sub Completion(ByVal ma As DB.MDBAssist)
        ' Meant to run after loading to fill what GetSql leaves out: the staff names for TantouId
        ' and up to three officials, each query running through ma.
        Dim tnms() As String
        Dim curTantouId As String = Me.TantouId
        tnms = DataBase.Master.GetTantouNames(ma, Me.TantouId)
        ' Names X and Y give "X, Y"; an empty array gives an empty string.
        TantouNames = String.Join(", ", tnms)
        Dim sql As String = ""
        ' TOP 3 with ORDER BY OFFICIAL_NO takes the lowest-numbered officials, and the three Read
        ' blocks below use them up in that order. CustomerId is put into the text as a number.
        sql &= " SELECT TOP 3"
        sql &= "  MCO.*"
        sql &= " ,MOT.OFFICIAL_TYPE_NAME"
        sql &= " FROM"
        sql &= "  M_CUSTOMER_OFFICIAL MCO"
        sql &= "  LEFT OUTER JOIN"
        sql &= "  M_OFFICIAL_TYPE MOT"
        sql &= "  ON MCO.OFFICIAL_TYPE_ID = MOT.OFFICIAL_TYPE_ID"
        sql &= " WHERE"
        sql &= "  CUSTOMER_ID = " & Me.CustomerId
        sql &= " ORDER BY"
        sql &= "  OFFICIAL_NO ASC"
        sql &= " "

        ma.ExecuteReader(sql)



        ' Slots are filled in row order, not by OFFICIAL_NO. If a customer has only numbers 2 and
        ' 3, they land in slots 1 and 2. A slot with no row keeps its earlier value.
        If ma.Read Then
            Official1Type = ma.Data("OFFICIAL_TYPE_NAME", "")
            Official1Name = ma.Data("OFFICIAL_NAME", "")
            Official1Kana = ma.Data("OFFICIAL_KANA", "")
            Official1Tel = ma.Data("OFFICIAL_TEL", "")
            Official1Mail = ma.Data("OFFICIAL_MAIL", "")
            Official1Company = ma.Data("OFFICIAL_COMPANY_NAME", "")
            Official1Unit = ma.Data("OFFICIAL_UNIT", "")
            Official1Post = ma.Data("OFFICIAL_POST", "")
            ' This is the only place the memo is loaded.
            Official1Memo = ma.Data("OFFICIAL_MEMO", "")
        End If
        If ma.Read Then
            Official2Type = ma.Data("OFFICIAL_TYPE_NAME", "")
            Official2Name = ma.Data("OFFICIAL_NAME", "")
            Official2Kana = ma.Data("OFFICIAL_KANA", "")
            Official2Tel = ma.Data("OFFICIAL_TEL", "")
            Official2Mail = ma.Data("OFFICIAL_MAIL", "")
            Official2Company = ma.Data("OFFICIAL_COMPANY_NAME", "")
            Official2Unit = ma.Data("OFFICIAL_UNIT", "")
            Official2Post = ma.Data("OFFICIAL_POST", "")
            Official2Memo = ma.Data("OFFICIAL_MEMO", "")
        End If
        If ma.Read Then
            Official3Type = ma.Data("OFFICIAL_TYPE_NAME", "")
            Official3Name = ma.Data("OFFICIAL_NAME", "")
            Official3Kana = ma.Data("OFFICIAL_KANA", "")
            Official3Tel = ma.Data("OFFICIAL_TEL", "")
            Official3Mail = ma.Data("OFFICIAL_MAIL", "")
            Official3Company = ma.Data("OFFICIAL_COMPANY_NAME", "")
            Official3Unit = ma.Data("OFFICIAL_UNIT", "")
            Official3Post = ma.Data("OFFICIAL_POST", "")
            Official3Memo = ma.Data("OFFICIAL_MEMO", "")
        End If
        Return

    End Sub

    ''' <summary>
    ''' Checks write permission first and returns without saving when it is refused. Otherwise it
    ''' opens a read-write helper, saves and commits; if Save(ma) throws, Commit is never reached.
    ''' </summary>
    Public Overridable Sub Save()
        If Not DataBase.CheckWritePermission(True) Then Exit Sub
        Using ma = New DB.MDBAssist(DB.MDBAssist.OpenMode.ReadWrite)
            Save(ma)
            ma.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Writes through the caller's ma without committing. A negative CustomerId counts as new: an
    ''' id is taken, one row is inserted in each customer table and the sequence is recorded. After
    ''' that, the same update path as for an existing customer fills every column.
    ''' </summary>
    Public Overridable Sub Save(ByVal ma As DB.MDBAssist)
        Dim htNewVal As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
        Dim htCond As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        If CustomerId < 0 Then
            ' getNewId has to run before the inserts so all four tables get the same CUSTOMER_ID.
            ' Example: a sequence value of 41 gives 42, which this object keeps afterwards.
            getNewId(ma)
            htNewVal("CUSTOMER_ID") = CustomerId
            htNewVal("LST_ADD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
            htNewVal("ENABLED") = 1
            ma.InsertData("M_CUSTOMER", htNewVal, True, False)
            ' Only M_CUSTOMER gets ENABLED and LST_ADD_DATE. Removing them leaves CUSTOMER_ID as
            ' the only column for the other three inserts.
            htNewVal.Remove("ENABLED")
            htNewVal.Remove("LST_ADD_DATE")
            ma.InsertData("M_CUSTOMER_DETAIL", htNewVal, True, False)
            ma.InsertData("M_CUSTOMER_OTHER", htNewVal, True, False)
            ma.InsertData("M_CUSTOMER_SPECIAL", htNewVal, True, False)

            'MAX番号を記録する
            htNewVal.Clear()
            htNewVal("CUSTOMER_ID") = CustomerId
            ' The new id is written to M_SEQUENCE with an empty condition string, and getNewId
            ' reads CUSTOMER_ID from that table on the next allocation.
            ma.UpdateData("M_SEQUENCE", htNewVal, "", True, False)
        End If

        htNewVal.Clear()
        ' htCond stays the same for all four updates below, while htNewVal is cleared between
        ' tables so each update carries only its own columns.
        htCond("CUSTOMER_ID") = CustomerId

        htNewVal("CUSTOMER_TYPE") = CustomerTypeId
        htNewVal("CUSTOMER_CODE") = CustomerCode
        htNewVal("CUSTOMER_NAME") = CustomerName
        htNewVal("CUSTOMER_KANA") = CustomerKana
        htNewVal("CUSTOMER_RYAKU") = CustomerRyaku
        htNewVal("CUSTOMER_RYAKU2") = CustomerRyaku2
        htNewVal("GENDER") = GenderId
        ' Birth dates that are empty or don't parse are stored as DBNull instead of text.
        If IsDate(BirthDate) Then
            htNewVal("BIRTH_DATE") = CDate(BirthDate).ToString("yyyy/MM/dd")
        Else
            htNewVal("BIRTH_DATE") = DBNull.Value
        End If
        htNewVal("TEL1") = Tel1
        htNewVal("TEL2") = Tel2
        htNewVal("TEL3") = Tel3
        htNewVal("FAX") = Fax
        htNewVal("MAIL") = Mail
        htNewVal("MOBILE_MAIL") = MobileMail
        htNewVal("URL") = Url
        htNewVal("GROUP_ID") = GroupId
        ' REGIST_DATE keeps only the day, while LST_UPD_DATE records the save time to the second.
        htNewVal("REGIST_DATE") = RegistDate.ToString("yyyy/MM/dd")
        htNewVal("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
        ma.UpdateData("M_CUSTOMER", htNewVal, htCond, True, False)

        htNewVal.Clear()
        ' Job and prefecture are stored as ids only; the looked-up names aren't written.
        htNewVal("JOB_ID") = JobId
        htNewVal("ZIPCODE") = ZipCode
        htNewVal("PREF") = PrefId
        htNewVal("ADDRESS1") = Address1
        htNewVal("ADDRESS2") = Address2
        htNewVal("TEL1_MEMO") = Tel1Memo
        htNewVal("TEL2_MEMO") = Tel2Memo
        htNewVal("TEL3_MEMO") = Tel3Memo
        htNewVal("FILE_PATH") = FilePath
        htNewVal("WORKPLACE_NAME") = WorkPlaceName
        htNewVal("WORKPLACE_KANA") = WorkPlaceKana
        htNewVal("WORKPLACE_POST") = WorkPlacePost
        htNewVal("WORKPLACE_UNIT") = WorkPlaceUnit
        htNewVal("WORKPLACE_TEL") = WorkPlaceTel
        htNewVal("WORKPLACE_ZIPCODE") = WorkPlaceZipCode
        htNewVal("WORKPLACE_PREF") = WorkPlacePrefId
        htNewVal("WORKPLACE_ADDRESS1") = WorkPlaceAddress1
        htNewVal("WORKPLACE_ADDRESS2") = WorkPlaceAddress2
        ma.UpdateData("M_CUSTOMER_DETAIL", htNewVal, htCond, True, False)

        htNewVal.Clear()
        htNewVal("MEMO1") = Memo1
        htNewVal("MEMO2") = Memo2
        htNewVal("MEMO3") = Memo3
        ' TantouId is stored here. TantouNames, StaffLink and the officials aren't written by
        ' Save.
        htNewVal("TANTOU_ID") = TantouId
        ma.UpdateData("M_CUSTOMER_OTHER", htNewVal, htCond, True, False)

        htNewVal.Clear()
        ' Each special day follows the birth-date rule: a parseable value is stored as yyyy/MM/dd,
        ' anything else as DBNull.
        If IsDate(SpecialDay1) Then
            htNewVal("SPECIAL_DAY1") = CDate(SpecialDay1).ToString("yyyy/MM/dd")
        Else
            htNewVal("SPECIAL_DAY1") = DBNull.Value
        End If
        If IsDate(SpecialDay2) Then
            htNewVal("SPECIAL_DAY2") = CDate(SpecialDay2).ToString("yyyy/MM/dd")
        Else
            htNewVal("SPECIAL_DAY2") = DBNull.Value
        End If
        If IsDate(SpecialDay3) Then
            htNewVal("SPECIAL_DAY3") = CDate(SpecialDay3).ToString("yyyy/MM/dd")
        Else
            htNewVal("SPECIAL_DAY3") = DBNull.Value
        End If
        htNewVal("SPECIAL_TEXT1") = SpecialText1
        htNewVal("SPECIAL_TEXT2") = SpecialText2
        htNewVal("SPECIAL_TEXT3") = SpecialText3
        htNewVal("SPECIAL_TEXT4") = SpecialText4
        htNewVal("SPECIAL_TEXT5") = SpecialText5
        ma.UpdateData("M_CUSTOMER_SPECIAL", htNewVal, htCond, True, False)



    End Sub

    ''' <summary>
    ''' Turns Nothing into the given default, or into DBNull.Value when the default is also Nothing;
    ''' any other value passes through unchanged.
    ''' </summary>
    Protected Overridable Function escape(ByVal val As Object, Optional ByVal [default] As Object = Nothing) As Object
        If [default] Is Nothing Then [default] = DBNull.Value
        If val Is Nothing Then val = [default]
        Return val
    End Function
    ''' <summary>
    ''' Opens and disposes its own read-only helper just for the id lookup.
    ''' </summary>
    Protected Overridable Sub getNewId()
        Using ma As DB.MDBAssist = New DB.MDBAssist(DB.MDBAssist.OpenMode.ReadOnly)
            getNewId(ma)
        End Using
    End Sub

    Protected Overridable Sub getNewId(ByVal ma As DB.MDBAssist)
        ' Reads CUSTOMER_ID from M_SEQUENCE ordered by SEQUENCE_ID descending, converts it with
        ' CLng and adds one.
        CustomerId = CLng(ma.ExecuteScalar("CUSTOMER_ID", "M_SEQUENCE", "", "SEQUENCE_ID DESC", 0)) + 1
    End Sub

    ''' <summary>
    ''' Opens a read-write helper, deletes and commits; an exception in Delete(ma) skips the commit.
    ''' </summary>
    Public Overridable Sub Delete()
        Using ma = New DB.MDBAssist(DB.MDBAssist.OpenMode.ReadWrite)
            Delete(ma)
            ma.Commit()
        End Using
    End Sub

    Public Overridable Sub Delete(ByVal ma As DB.MDBAssist)
        ' Removes the customer tables first, then schedules, events, sales and contacts, all keyed
        ' by CustomerId. Every step uses ma, so all the deletes are covered by the caller's
        ' commit.
        deleteCustomer(ma)
        deleteSchedule(ma)
        deleteEvent(ma)
        deleteSales(ma)
        deleteContact(ma)
    End Sub
    ''' <summary>
    ''' Removes the CUSTOMER_ID rows from six customer tables using one equality dictionary.
    ''' </summary>
    Protected Overridable Sub deleteCustomer(ByVal ma As DB.MDBAssist)
        Dim ht As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        ht("CUSTOMER_ID") = CustomerId
        ma.DeleteData("M_CUSTOMER", ht, True, False)
        ma.DeleteData("M_CUSTOMER_DETAIL", ht, True, False)
        ma.DeleteData("M_CUSTOMER_OTHER", ht, True, False)
        ma.DeleteData("M_CUSTOMER_SPECIAL", ht, True, False)
        ma.DeleteData("M_CUSTOMER_OFFICIAL", ht, True, False)
        ma.DeleteData("M_CUSTOMER_SALES", ht, True, False)
    End Sub
    Protected Overridable Sub deleteSchedule(ByVal ma As DB.MDBAssist)
        Dim ht As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        ht("CUSTOMER_ID") = CustomerId
        ma.DeleteData("T_SCHEDULE", ht, True, False)

    End Sub
    Protected Overridable Sub deleteEvent(ByVal ma As DB.MDBAssist)
        ' Every event id is read before any delete runs, so the reader on ma is finished before ma
        ' issues deletes. T_EVENT_DATA rows go first, then the T_EVENT rows. Example: events 5 and
        ' 9 lead to two detail deletes and then one event delete.
        Dim sql As String = "SELECT * FROM T_EVENT WHERE CUSTOMER_ID = " & CustomerId
        Dim ids As New List(Of Long)
        Dim ht As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        ma.ExecuteReader(sql)
        While ma.Read
            ' A row whose EVENT_ID falls back adds -1, which is then used as a delete key.
            ids.Add(ma.Data("EVENT_ID", -1))
        End While
        For Each id As Long In ids
            ht("EVENT_ID") = id
            ma.DeleteData("T_EVENT_DATA", ht, True, False)
        Next
        ht.Clear()
        ht("CUSTOMER_ID") = CustomerId
        ma.DeleteData("T_EVENT", ht, True, False)
    End Sub
    Protected Overridable Sub deleteSales(ByVal ma As DB.MDBAssist)
        ' Follows the same pattern as events: all sales ids are collected, their T_SALES_DETAIL
        ' rows are removed, then the T_SALES rows.
        Dim sql As String = "SELECT * FROM T_SALES WHERE CUSTOMER_ID = " & CustomerId
        Dim ids As New List(Of Long)
        Dim ht As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        ma.ExecuteReader(sql)
        While ma.Read
            ids.Add(ma.Data("SALES_ID", -1))
        End While
        For Each id As Long In ids
            ht("SALES_ID") = id
            ma.DeleteData("T_SALES_DETAIL", ht, True, False)
        Next
        ht.Clear()
        ht("CUSTOMER_ID") = CustomerId
        ma.DeleteData("T_SALES", ht, True, False)
    End Sub
    Protected Overridable Sub deleteContact(ByVal ma As DB.MDBAssist)
        ' Contact ids are collected first, then T_CONTACT_BODY rows are removed before the
        ' T_CONTACT_HEAD rows that own them.
        Dim sql As String = "SELECT * FROM T_CONTACT_HEAD WHERE CUSTOMER_ID = " & CustomerId.ToString

        Dim ht As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        Dim ids As New List(Of Long)
        ma.ExecuteReader(sql)
        While ma.Read
            ids.Add(ma.Data("CONTACT_ID", -1))
        End While
        For Each id As Long In ids
            ht("CONTACT_ID") = id
            ma.DeleteData("T_CONTACT_BODY", ht, True, False)
        Next

        ht.Clear()
        ht("CUSTOMER_ID") = CustomerId
        ma.DeleteData("T_CONTACT_HEAD", ht, True, False)

        ht.Clear()
        ' M_CONTACT_FOLDER rows are matched on SHARE_TYPE equal to the customer id.
        ht("SHARE_TYPE") = CustomerId
        ma.DeleteData("M_CONTACT_FOLDER", ht, True, False)

    End Sub

    ''' <summary>
    ''' 顧客データの複製を作成する。
    ''' </summary>
    ''' <remarks>
    ''' 現時点で使用するパラメータのみ
    ''' </remarks>
    Public Overridable Function Clone() As CustomerData
        ' Builds a fresh object through New() and copies property by property. The official types
        ' and memos, LastActionDate and RegistDate aren't copied, so the clone has empty official
        ' types and memos, a null LastActionDate and a RegistDate set to its own creation time.
        ' Because CustomerId is copied, saving the clone updates the same customer.
        Dim me_clone As New CustomerData()
        me_clone.CustomerId = Me.CustomerId
        me_clone.CustomerTypeId = Me.CustomerTypeId
        me_clone.CustomerType = Me.CustomerType
        me_clone.CustomerCode = Me.CustomerCode
        me_clone.CustomerName = Me.CustomerName
        me_clone.CustomerKana = Me.CustomerKana
        me_clone.CustomerRyaku = Me.CustomerRyaku
        me_clone.CustomerRyaku2 = Me.CustomerRyaku2
        me_clone.GenderId = Me.GenderId
        me_clone.GenderName = Me.GenderName
        me_clone.BirthDate = Me.BirthDate
        me_clone.Tel1 = Me.Tel1
        me_clone.Tel2 = Me.Tel2
        me_clone.Tel3 = Me.Tel3
        me_clone.Tel1Memo = Me.Tel1Memo
        me_clone.Tel2Memo = Me.Tel2Memo
        me_clone.Tel3Memo = Me.Tel3Memo
        me_clone.TelAll = Me.TelAll
        me_clone.Fax = Me.Fax
        me_clone.Mail = Me.Mail
        me_clone.MobileMail = Me.MobileMail
        me_clone.GroupId = Me.GroupId
        me_clone.GroupName = Me.GroupName
        me_clone.ZipCode = Me.ZipCode
        me_clone.PrefId = Me.PrefId
        me_clone.Pref = Me.Pref
        me_clone.Address1 = Me.Address1
        me_clone.Address2 = Me.Address2
        me_clone.Memo1 = Me.Memo1
        me_clone.Memo2 = Me.Memo2
        me_clone.Memo3 = Me.Memo3
        me_clone.JobId = Me.JobId
        me_clone.JobName = Me.JobName
        me_clone.Url = Me.Url
        me_clone.FilePath = Me.FilePath
        me_clone.WorkPlaceName = Me.WorkPlaceName
        me_clone.WorkPlaceKana = Me.WorkPlaceKana
        me_clone.WorkPlaceUnit = Me.WorkPlaceUnit
        me_clone.WorkPlacePost = Me.WorkPlacePost
        me_clone.WorkPlaceTel = Me.WorkPlaceTel
        me_clone.WorkPlaceZipCode = Me.WorkPlaceZipCode
        me_clone.WorkPlacePrefId = Me.WorkPlacePrefId
        me_clone.WorkPlacePref = Me.WorkPlacePref
        me_clone.WorkPlaceAddress1 = Me.WorkPlaceAddress1
        me_clone.WorkPlaceAddress2 = Me.WorkPlaceAddress2
        me_clone.SpecialDay1 = Me.SpecialDay1
        me_clone.SpecialDay2 = Me.SpecialDay2
        me_clone.SpecialDay3 = Me.SpecialDay3
        me_clone.SpecialText1 = Me.SpecialText1
        me_clone.SpecialText2 = Me.SpecialText2
        me_clone.SpecialText3 = Me.SpecialText3
        me_clone.SpecialText4 = Me.SpecialText4
        me_clone.SpecialText5 = Me.SpecialText5
        me_clone.Official1Name = Me.Official1Name
        me_clone.Official1Kana = Me.Official1Kana
        me_clone.Official1Tel = Me.Official1Tel
        me_clone.Official1Mail = Me.Official1Mail
        me_clone.Official1Company = Me.Official1Company
        me_clone.Official1Unit = Me.Official1Unit
        me_clone.Official1Post = Me.Official1Post
        me_clone.Official2Name = Me.Official2Name
        me_clone.Official2Kana = Me.Official2Kana
        me_clone.Official2Tel = Me.Official2Tel
        me_clone.Official2Mail = Me.Official2Mail
        me_clone.Official2Company = Me.Official2Company
        me_clone.Official2Unit = Me.Official2Unit
        me_clone.Official2Post = Me.Official2Post
        me_clone.Official3Name = Me.Official3Name
        me_clone.Official3Kana = Me.Official3Kana
        me_clone.Official3Tel = Me.Official3Tel
        me_clone.Official3Mail = Me.Official3Mail
        me_clone.Official3Company = Me.Official3Company
        me_clone.Official3Unit = Me.Official3Unit
        me_clone.Official3Post = Me.Official3Post
        me_clone.StaffLink = Me.StaffLink
        me_clone.TantouId = Me.TantouId
        me_clone.TantouNames = Me.TantouNames

        Return me_clone
    End Function


    ''' <summary>
    ''' 顧客情報へデータコピー
    ''' </summary>
    Public Overridable Sub CopyToBasic(cd As CustomerData)

        ' Copies onto an existing cd everything except identity and related data: CustomerId,
        ' CustomerCode, TelAll, StaffLink, the officials and both dates keep the values cd already
        ' had. TelAll isn't rebuilt from the copied numbers.
        cd.CustomerTypeId = Me.CustomerTypeId
        cd.CustomerType = Me.CustomerType
        cd.CustomerName = Me.CustomerName
        cd.CustomerKana = Me.CustomerKana
        cd.CustomerRyaku = Me.CustomerRyaku
        cd.CustomerRyaku2 = Me.CustomerRyaku2
        cd.GenderId = Me.GenderId
        cd.GenderName = Me.GenderName
        cd.BirthDate = Me.BirthDate
        cd.Tel1 = Me.Tel1
        cd.Tel2 = Me.Tel2
        cd.Tel3 = Me.Tel3
        cd.Tel1Memo = Me.Tel1Memo
        cd.Tel2Memo = Me.Tel2Memo
        cd.Tel3Memo = Me.Tel3Memo
        cd.Fax = Me.Fax
        cd.Mail = Me.Mail
        cd.MobileMail = Me.MobileMail
        cd.GroupId = Me.GroupId
        cd.GroupName = Me.GroupName
        cd.ZipCode = Me.ZipCode
        cd.PrefId = Me.PrefId
        cd.Pref = Me.Pref
        cd.Address1 = Me.Address1
        cd.Address2 = Me.Address2
        cd.Memo1 = Me.Memo1
        cd.Memo2 = Me.Memo2
        cd.Memo3 = Me.Memo3
        cd.JobId = Me.JobId
        cd.JobName = Me.JobName
        cd.Url = Me.Url
        cd.FilePath = Me.FilePath
        cd.WorkPlaceName = Me.WorkPlaceName
        cd.WorkPlaceKana = Me.WorkPlaceKana
        cd.WorkPlaceUnit = Me.WorkPlaceUnit
        cd.WorkPlacePost = Me.WorkPlacePost
        cd.WorkPlaceTel = Me.WorkPlaceTel
        cd.WorkPlaceZipCode = Me.WorkPlaceZipCode
        cd.WorkPlacePrefId = Me.WorkPlacePrefId
        cd.WorkPlacePref = Me.WorkPlacePref
        cd.WorkPlaceAddress1 = Me.WorkPlaceAddress1
        cd.WorkPlaceAddress2 = Me.WorkPlaceAddress2
        cd.SpecialDay1 = Me.SpecialDay1
        cd.SpecialDay2 = Me.SpecialDay2
        cd.SpecialDay3 = Me.SpecialDay3
        cd.SpecialText1 = Me.SpecialText1
        cd.SpecialText2 = Me.SpecialText2
        cd.SpecialText3 = Me.SpecialText3
        cd.SpecialText4 = Me.SpecialText4
        cd.SpecialText5 = Me.SpecialText5
        cd.TantouId = Me.TantouId
        cd.TantouNames = Me.TantouNames
    End Sub

    ''' <summary>
    ''' Fills cmb with all_text first, then the customer's own name, its official names, and the
    ''' names of related customers listed in STAFF_LINK, and selects the first item. Empty names are
    ''' skipped and duplicates are kept. customer_id is placed into the text as a number.
    ''' </summary>
    Public Shared Sub InitOfficialComboBox(ByVal cmb As ComboBox, ByVal customer_id As Long, Optional ByVal all_text As String = "")
        Dim sql1 As String = "SELECT CUSTOMER_NAME FROM M_CUSTOMER WHERE CUSTOMER_ID = " & customer_id
        Dim sql2 As String = "SELECT OFFICIAL_NAME FROM M_CUSTOMER_OFFICIAL WHERE CUSTOMER_ID = " & customer_id & " ORDER BY VAL(OFFICIAL_CODE) ASC"
        Dim sql3 As String = "SELECT STAFF_LINK FROM M_CUSTOMER_OTHER WHERE CUSTOMER_ID = " & customer_id
        ' VAL sorts the codes numerically, so 2 comes before 10 where text order would put 10
        ' first.
        Dim sql4 As String = "SELECT CUSTOMER_NAME FROM M_CUSTOMER WHERE CUSTOMER_ID IN ({0}) ORDER BY VAL(CUSTOMER_CODE) ASC"
        ' params stays empty throughout.
        Dim params As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
        Dim coffice_list As List(Of String) = New List(Of String)

        Using ma As DB.MDBAssist = New DB.MDBAssist(DB.MDBAssist.OpenMode.ReadOnly)
            '顧客
            Dim tmp As String = ma.ExecuteScalar(sql1, params, "")
            If tmp <> "" Then coffice_list.Add(tmp)

            '担当者
            ma.ExecuteReader(sql2)
            While ma.Read
                tmp = ma.Data("OFFICIAL_NAME", "")
                If tmp <> "" Then coffice_list.Add(tmp)
            End While

            '関連顧客
            tmp = ma.ExecuteScalar(sql3, params, "")
            If tmp <> "" Then
                Dim id_parse As Boolean = False
                ' STAFF_LINK is split on commas and used only when every part is numeric; the
                ' whole string then goes into the IN list unchanged. Example: 3,7 gives IN (3,7),
                ' while 3,x or 3,,7 (with an empty part) skips related customers entirely.
                ' IsNumeric accepts surrounding spaces, so 3, 7 passes.
                Dim tids() As String = tmp.Split(","c)
                For Each tid As String In tids
                    If Not IsNumeric(tid) Then
                        id_parse = True
                        Exit For
                    End If
                Next
                If Not id_parse Then
                    ma.ExecuteReader(String.Format(sql4, tmp))
                    Dim ctm As String
                    While ma.Read
                        ctm = ma.Data("CUSTOMER_NAME", "")
                        If ctm <> "" Then coffice_list.Add(ctm)
                    End While
                End If
            End If
        End Using


        ' The items are replaced, not appended. Index 0 is always all_text, even when it is empty.
        With cmb
            .Items.Clear()
            .Items.Add(all_text)
            .Items.AddRange(coffice_list.ToArray)
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' Opens its own read-only helper and passes it to the overload below.
    ''' </summary>
    Public Shared Function CheckCustomerCount(Optional ByVal where As String = "", Optional ByVal param As Dictionary(Of String, Object) = Nothing) As Long
        Dim count As Long = 0
        Using ma = New DB.MDBAssist(DB.MDBAssist.OpenMode.ReadOnly)
            count = CheckCustomerCount(ma, where, param)
        End Using
        Return count
    End Function
    ''' <summary>
    ''' Counts customers that match where, with a cap: any result above 1000 comes back as exactly
    ''' 1001.
    ''' </summary>
    Public Shared Function CheckCustomerCount(ByVal ma As DB.MDBAssist, Optional ByVal where As String = "", Optional ByVal param As Dictionary(Of String, Object) = Nothing) As Long
        Dim sql As String = GetCountSql()
        Dim count As Long = 0
        ' {0} becomes empty, and the sales window runs from MySetting.MinDate to Date.MaxValue.
        ' where is appended after formatting, so braces in it aren't read as placeholders.
        sql = String.Format(sql, "", Utility.MySetting.MinDate, Date.MaxValue)
        If Not String.IsNullOrEmpty(where) Then
            sql &= " AND " + where
        End If

        If param Is Nothing Then param = New Dictionary(Of String, Object)
        ma.ExecuteReader(sql, param)
        ' Read runs before the cap check, so the row that pushes count past 1000 is consumed. From
        ' count 1000, one more row makes 1001, and the next check ends the loop; counts up to 1000
        ' are exact.
        While ma.Read AndAlso count <= 1000
            count += 1
        End While
        Return count
    End Function
End Class
