''' <summary>
''' Holds one customer record together with its sales data: the business type, a deposit type, and a
''' group of Cover_ fields with their own address, company and Tantou details. The constructor fills
''' every property from one result row read through ma, using the column names and aliases produced
''' by GetSql. It formats dates and builds the joined phone and address text. GetCountSql counts the
''' rows GetSql would return, because it uses the same joins and filter. Save lets the base class
''' write first, then makes sure an M_CUSTOMER_SALES row exists for CustomerId and overwrites its
''' fields.
''' </summary>
Public Class CustomerDataSales
  Inherits CustomerData

  Public Property Address As String = ""
  Public Property Gyousyu As String = ""
  Public Property DepositTypeId As Integer = 0
  Public Property DepositTypeName As String = ""
  Public Property Cover_Comment_Text As String = ""
  Public Property Cover_Print As Integer = 0
  Public Property Cover_ZipCode As String = ""
  ''' <summary>
  ''' Starts at -1, the same value the row constructor uses when COVER_PREF is read; Save writes
  ''' this id and not the Cover_Pref name.
  ''' </summary>
  Public Property Cover_PrefId As Integer = -1
  Public Property Cover_Pref As String = ""
  Public Property Cover_Address1 As String = ""
  Public Property Cover_Address2 As String = ""
  Public Property Cover_CompanyName As String = ""
  Public Property Cover_Ryaku As String = ""
  Public Property Cover_Unit As String = ""
  Public Property Cover_Post As String = ""
  Public Property Cover_Tantou As String = ""
  Public Property Cover_TantouRyaku As String = ""
  ''' <summary>
  ''' Holds either a "yyyy/MM/dd" string or an empty string when the row value is not a date.
  ''' </summary>
  Public Property LstAddDate() As String = ""
  Public Property LstUpdDate() As String = ""

  ''' <summary>
  ''' Leaves every property declared in this class at its initializer value. This differs from the
  ''' row constructor, which uses -1 instead of 0 as the default for DepositTypeId.
  ''' </summary>
  Public Sub New()

  End Sub

  '==========================================================================================
  ' Name : New(ByVal ma As Dsr.DB.MDBAssist)
  ' Note : コンストラクタ
  ' Date : 09/04/07
  '==========================================================================================
  Public Sub New(ByVal ma As Dsr.DB.MDBAssist)
    Dim tmp As List(Of String)

    ' Each read passes a default for the column: -1 for id columns, 0 for the type and print
    ' flags, and an empty string for text. The column names must match the names and aliases
    ' selected in GetSql.
    CustomerId = ma("CUSTOMER_ID", -1)
    CustomerTypeId = ma("CUSTOMER_TYPE", 0)
    ' Only 0 maps to "個人"; any other value, including a missing type read as 0's alternative, maps
    ' to "法人".
    CustomerType = IIf(CustomerTypeId = 0, "個人", "法人")
    CustomerCode = ma("CUSTOMER_CODE", "")
    CustomerName = ma("CUSTOMER_NAME", "")
    CustomerKana = ma("CUSTOMER_KANA", "")
    CustomerRyaku = ma("CUSTOMER_RYAKU", "")
    CustomerRyaku2 = ma("CUSTOMER_RYAKU2", "")
    GenderId = ma("GENDER", -1)
    ' The id is passed as text, so the default -1 is looked up as "-1".
    GenderName = Gender.GetGenderStr(CStr(GenderId))

    ' The value is kept as an Object so IsDate can test the raw column value. A parseable value
    ' becomes a 10-character "yyyy/MM/dd" string, and anything else gives an empty string.
    Dim dte As Object = ma("BIRTH_DATE", "")
    BirthDate = If(IsDate(dte), CDate(dte).ToString("yyyy/MM/dd"), "")
    If BirthDate.Length = 8 Then
      BirthDate = BirthDate.Insert(6, "/").Insert(4, "/")
    End If

    Tel1 = ma("TEL1", "")
    Tel2 = ma("TEL2", "")
    Tel3 = ma("TEL3", "")
    Tel1Memo = ma("TEL1_MEMO", "")
    Tel2Memo = ma("TEL2_MEMO", "")
    Tel3Memo = ma("TEL3_MEMO", "")

    ' Collects only the non-empty numbers, so TelAll never has blank lines. For example, Tel1 "A",
    ' Tel2 "" and Tel3 "C" give "A", a newline, then "C"; when all three are empty the result is
    ' "".
    tmp = New List(Of String)
    If Tel1 <> "" Then tmp.Add(Tel1)
    If Tel2 <> "" Then tmp.Add(Tel2)
    If Tel3 <> "" Then tmp.Add(Tel3)
    TelAll = String.Join(vbNewLine, tmp.ToArray)

    Fax = ma("FAX", "")
    Mail = ma("MAIL", "")
    MobileMail = ma("MOBILE_MAIL", "")

    GroupId = ma("GROUP_ID", -1)
    GroupName = ma("GROUP_NAME", "")

    ZipCode = ma("ZIPCODE", "")
    PrefId = ma("PREF", -1)
    Address1 = ma("ADDRESS1", "")
    Address2 = ma("ADDRESS2", "")

    Memo1 = ma("MEMO1", "")
    Memo2 = ma("MEMO2", "")
    Memo3 = ma("MEMO3", "")
    JobId = ma("JOB_ID", -1)
    JobName = ma("JOB_NAME", "")

    Url = ma("URL", "")
    FilePath = ma("FILE_PATH", "")

    WorkPlaceName = ma("WORKPLACE_NAME", "")
    WorkPlaceKana = ma("WORKPLACE_KANA", "")
    WorkPlaceUnit = ma("WORKPLACE_UNIT", "")
    WorkPlacePost = ma("WORKPLACE_POST", "")
    WorkPlaceTel = ma("WORKPLACE_TEL", "")
    WorkPlaceZipCode = ma("WORKPLACE_ZIPCODE", "")
    WorkPlacePrefId = ma("WORKPLACE_PREF", -1)
    WorkPlaceAddress1 = ma("WORKPLACE_ADDRESS1", "")
    WorkPlaceAddress2 = ma("WORKPLACE_ADDRESS2", "")

    ' The special days are read as raw text here. They are normalized further down, after all the
    ' other fields are loaded.
    SpecialDay1 = ma("SPECIAL_DAY1", "")
    SpecialDay2 = ma("SPECIAL_DAY2", "")
    SpecialDay3 = ma("SPECIAL_DAY3", "")

    SpecialText1 = ma("SPECIAL_TEXT1", "")
    SpecialText2 = ma("SPECIAL_TEXT2", "")
    SpecialText3 = ma("SPECIAL_TEXT3", "")
    SpecialText4 = ma("SPECIAL_TEXT4", "")
    SpecialText5 = ma("SPECIAL_TEXT5", "")

    ' The ON/OK/OT/OM/OCN/OU/OP aliases with suffix 1 to 3 come from the three official subqueries
    ' MCF1 to MCF3 in GetSql.
    Official1Name = ma("ON1", "")
    Official1Kana = ma("OK1", "")
    Official1Tel = ma("OT1", "")
    Official1Mail = ma("OM1", "")
    Official1Company = ma("OCN1", "")
    Official1Unit = ma("OU1", "")
    Official1Post = ma("OP1", "")
    Official2Name = ma("ON2", "")
    Official2Kana = ma("OK2", "")
    Official2Tel = ma("OT2", "")
    Official2Mail = ma("OM2", "")
    Official2Company = ma("OCN2", "")
    Official2Unit = ma("OU2", "")
    Official2Post = ma("OP2", "")
    Official3Name = ma("ON3", "")
    Official3Kana = ma("OK3", "")
    Official3Tel = ma("OT3", "")
    Official3Mail = ma("OM3", "")
    Official3Company = ma("OCN3", "")
    Official3Unit = ma("OU3", "")
    Official3Post = ma("OP3", "")

    StaffLink = ma("STAFF_LINK", "")
    TantouId = ma("TANTOU_ID", "")

    ' Only values that parse as dates are rewritten as "yyyy/MM/dd". Any other text is kept
    ' exactly as it was read, so these fields can hold non-date text.
    If IsDate(SpecialDay1) Then
      SpecialDay1 = CType(SpecialDay1, Date).ToString("yyyy/MM/dd")
    End If
    If IsDate(SpecialDay2) Then
      SpecialDay2 = CType(SpecialDay2, Date).ToString("yyyy/MM/dd")
    End If
    If IsDate(SpecialDay3) Then
      SpecialDay3 = CType(SpecialDay3, Date).ToString("yyyy/MM/dd")
    End If

    ' The name is looked up only when the id is numeric, and the default -1 counts as numeric, so
    ' -1 is still passed to Prefectural.ToName.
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

    ' Adds a single space only when Address2 is not empty. For example, "X" and "Y" give "X Y",
    ' while "X" and "" give "X".
    Address = Address1 & IIf(Address2 <> "", " " & Address2, "")

    Gyousyu = ma("GYOUSYU", "")
    ' The default here is -1, while the property initializer is 0, so a record built from a row
    ' and a blank record differ when the column has no value.
    DepositTypeId = ma("DEPOSIT_TYPE_ID", -1)
    DepositTypeName = ma("DEPOSIT_TYPE_NAME", "")

    Cover_Comment_Text = ma("COVER_COMMENT_TEXT", "")
    Cover_Print = ma("COVER_PRINT", 0)
    Cover_ZipCode = ma("COVER_ZIPCODE", "")
    Cover_PrefId = ma("COVER_PREF", -1)
    ' Cover_PrefId is an Integer, so unlike the other prefecture lookups there is no numeric
    ' check; the default -1 goes straight to Prefectural.ToName.
    Cover_Pref = Prefectural.ToName(Cover_PrefId)
    Cover_Address1 = ma("COVER_ADDRESS1", "")
    Cover_Address2 = ma("COVER_ADDRESS2", "")
    Cover_CompanyName = ma("COVER_COMPANY_NAME", "")
    Cover_Ryaku = ma("COVER_RYAKU", "")
    Cover_Unit = ma("COVER_UNIT", "")
    Cover_Post = ma("COVER_POST", "")
    Cover_Tantou = ma("COVER_TANTOU", "")
    Cover_TantouRyaku = ma("COVER_TANTOU_RYAKU", "")

    ' Reuses dte and applies the same date rule as BIRTH_DATE.
    dte = ma("LST_ADD_DATE", "")
    LstAddDate = If(IsDate(dte), CDate(dte).ToString("yyyy/MM/dd"), "")
    dte = ma("LST_UPD_DATE", "")
    LstUpdDate = If(IsDate(dte), CDate(dte).ToString("yyyy/MM/dd"), "")

  End Sub

  '==========================================================================================
  ' Name : GetSql() As String
  ' Note : データ取得用Sql文の取得
  ' Date : 09/04/08
  '==========================================================================================
  Public Overloads Shared Function GetSql() As String
    ' Each subquery keeps one OFFICIAL_NO. Joining all three as MCF1 to MCF3 puts up to three
    ' officials on a single customer row.
    Dim official1 As String = "SELECT * FROM M_CUSTOMER_OFFICIAL WHERE OFFICIAL_NO=1"
    Dim official2 As String = "SELECT * FROM M_CUSTOMER_OFFICIAL WHERE OFFICIAL_NO=2"
    Dim official3 As String = "SELECT * FROM M_CUSTOMER_OFFICIAL WHERE OFFICIAL_NO=3"
    ' Only customers whose MC.ENABLED equals 1 are selected.
    Dim enabled As Integer = 1

    ' The joins are nested with nine opening parentheses for ten joins. Each join except the last
    ' M_DEPOSIT_TYPE join closes one of them, so adding a join needs one more "(" at the front and
    ' one more ")" before the next LEFT OUTER JOIN. MJ is joined through MCD.JOB_ID, so JOB_NAME
    ' is filled only when a detail row exists.
    Dim sql As String = _
    " SELECT {0}" & _
    "   MC.CUSTOMER_ID" & _
    "  ,CUSTOMER_TYPE" & _
    "  ,CUSTOMER_CODE" & _
    "  ,CUSTOMER_NAME" & _
    "  ,CUSTOMER_KANA" & _
    "  ,CUSTOMER_RYAKU" & _
    "  ,CUSTOMER_RYAKU2" & _
    "  ,GENDER" & _
    "  ,BIRTH_DATE" & _
    "  ,TEL1" & _
    "  ,TEL2" & _
    "  ,TEL3" & _
    "  ,TEL1_MEMO" & _
    "  ,TEL2_MEMO" & _
    "  ,TEL3_MEMO" & _
    "  ,FAX" & _
    "  ,MAIL" & _
    "  ,MOBILE_MAIL" & _
    "  ,MC.GROUP_ID" & _
    "  ,MG.GROUP_NAME" & _
    "  ,ZIPCODE" & _
    "  ,PREF" & _
    "  ,ADDRESS1" & _
    "  ,ADDRESS2" & _
    "  ,MCO.MEMO1" & _
    "  ,MCO.MEMO2" & _
    "  ,MCO.MEMO3" & _
    "  ,MCD.JOB_ID" & _
    "  ,MJ.JOB_NAME" & _
    "  ,URL" & _
    "  ,FILE_PATH" & _
    "  ,WORKPLACE_NAME" & _
    "  ,WORKPLACE_KANA" & _
    "  ,WORKPLACE_UNIT" & _
    "  ,WORKPLACE_POST" & _
    "  ,WORKPLACE_TEL" & _
    "  ,WORKPLACE_ZIPCODE" & _
    "  ,WORKPLACE_PREF" & _
    "  ,WORKPLACE_ADDRESS1" & _
    "  ,WORKPLACE_ADDRESS2" & _
    "  ,MCS.SPECIAL_DAY1" & _
    "  ,MCS.SPECIAL_DAY2" & _
    "  ,MCS.SPECIAL_DAY3" & _
    "  ,MCS.SPECIAL_TEXT1" & _
    "  ,MCS.SPECIAL_TEXT2" & _
    "  ,MCS.SPECIAL_TEXT3" & _
    "  ,MCS.SPECIAL_TEXT4" & _
    "  ,MCS.SPECIAL_TEXT5" & _
    "  ,MCO.STAFF_LINK" & _
    "  ,MCO.TANTOU_ID" & _
    "  ,MCF1.OFFICIAL_NAME AS ON1, MCF1.OFFICIAL_KANA AS OK1, MCF1.OFFICIAL_TEL AS OT1, MCF1.OFFICIAL_MAIL AS OM1, MCF1.OFFICIAL_COMPANY_NAME AS OCN1, MCF1.OFFICIAL_UNIT AS OU1, MCF1.OFFICIAL_POST AS OP1" & _
    "  ,MCF2.OFFICIAL_NAME AS ON2, MCF2.OFFICIAL_KANA AS OK2, MCF2.OFFICIAL_TEL AS OT2, MCF2.OFFICIAL_MAIL AS OM2, MCF2.OFFICIAL_COMPANY_NAME AS OCN2, MCF2.OFFICIAL_UNIT AS OU2, MCF2.OFFICIAL_POST AS OP2" & _
    "  ,MCF3.OFFICIAL_NAME AS ON3, MCF3.OFFICIAL_KANA AS OK3, MCF3.OFFICIAL_TEL AS OT3, MCF3.OFFICIAL_MAIL AS OM3, MCF3.OFFICIAL_COMPANY_NAME AS OCN3, MCF3.OFFICIAL_UNIT AS OU3, MCF3.OFFICIAL_POST AS OP3" & _
    "  ,MCSL.GYOUSYU" & _
    "  ,MCSL.DEPOSIT_TYPE_ID" & _
    "  ,MDT.DEPOSIT_TYPE_NAME" & _
    "  ,MCSL.BIKO" & _
    "  ,MCSL.COVER_COMMENT_TEXT" & _
    "  ,MCSL.COVER_PRINT" & _
    "  ,MCSL.COVER_ZIPCODE" & _
    "  ,MCSL.COVER_PREF" & _
    "  ,MCSL.COVER_ADDRESS1" & _
    "  ,MCSL.COVER_ADDRESS2" & _
    "  ,MCSL.COVER_COMPANY_NAME" & _
    "  ,MCSL.COVER_RYAKU" & _
    "  ,MCSL.COVER_UNIT" & _
    "  ,MCSL.COVER_POST" & _
    "  ,MCSL.COVER_TANTOU" & _
    "  ,MCSL.COVER_TANTOU_RYAKU" & _
    "  ,MC.LST_ADD_DATE" & _
    "  ,MC.LST_UPD_DATE" & _
    " FROM" & _
    "   (((((((((M_CUSTOMER MC" & _
    "           LEFT OUTER JOIN" & _
    "           M_CUSTOMER_DETAIL MCD" & _
    "           ON MC.CUSTOMER_ID = MCD.CUSTOMER_ID" & _
    "          )LEFT OUTER JOIN" & _
    "          M_CUSTOMER_OTHER MCO" & _
    "          ON MC.CUSTOMER_ID = MCO.CUSTOMER_ID" & _
    "         )LEFT OUTER JOIN" & _
    "         M_JOB MJ" & _
    "         ON MCD.JOB_ID = MJ.JOB_ID" & _
    "        )LEFT OUTER JOIN" & _
    "        M_GROUP MG" & _
    "        ON MC.GROUP_ID = MG.GROUP_ID" & _
    "       )LEFT OUTER JOIN" & _
    "       M_CUSTOMER_SPECIAL MCS" & _
    "       ON MC.CUSTOMER_ID = MCS.CUSTOMER_ID" & _
    "      ) LEFT OUTER JOIN ({1}) MCF1" & _
    "      ON MC.CUSTOMER_ID = MCF1.CUSTOMER_ID" & _
    "     )LEFT OUTER JOIN ({2}) MCF2" & _
    "     ON MC.CUSTOMER_ID = MCF2.CUSTOMER_ID" & _
    "    )LEFT OUTER JOIN ({3}) MCF3" & _
    "    ON MC.CUSTOMER_ID = MCF3.CUSTOMER_ID" & _
    "   )LEFT OUTER JOIN" & _
    "   M_CUSTOMER_SALES MCSL" & _
    "   ON MC.CUSTOMER_ID = MCSL.CUSTOMER_ID" & _
    "  )LEFT OUTER JOIN" & _
    "  M_DEPOSIT_TYPE MDT" & _
    "  ON MCSL.DEPOSIT_TYPE_ID = MDT.DEPOSIT_TYPE_ID" & _
    "    WHERE " & _
    " MC.ENABLED = " & enabled.ToString() & " "
    ' The text "{0}" is substituted back into itself, so the placeholder after SELECT survives for
    ' the caller to fill later. Only {1} to {3} receive the official subqueries; a caller that
    ' does not format the result again would send a literal "{0}".
    sql = String.Format(sql, "{0}", official1, official2, official3)

    Return sql
  End Function

  '==========================================================================================
  ' Name : GetCountSql() As String
  ' Note : データ件数取得用Sql文の取得
  ' Date : 09/04/14
  '==========================================================================================
  Public Overloads Shared Function GetCountSql() As String
    ' These subqueries and the FROM/WHERE below must stay the same as in GetSql, so the count
    ' equals the number of rows that query returns.
    Dim official1 As String = "SELECT * FROM M_CUSTOMER_OFFICIAL WHERE OFFICIAL_NO=1"
    Dim official2 As String = "SELECT * FROM M_CUSTOMER_OFFICIAL WHERE OFFICIAL_NO=2"
    Dim official3 As String = "SELECT * FROM M_CUSTOMER_OFFICIAL WHERE OFFICIAL_NO=3"
    Dim enabled As Integer = 1

    Dim sql As String = _
    " SELECT " & _
    "  COUNT(*) AS CNT" & _
    " FROM" & _
    "   (((((((((M_CUSTOMER MC" & _
    "           LEFT OUTER JOIN" & _
    "           M_CUSTOMER_DETAIL MCD" & _
    "           ON MC.CUSTOMER_ID = MCD.CUSTOMER_ID" & _
    "          )LEFT OUTER JOIN" & _
    "          M_CUSTOMER_OTHER MCO" & _
    "          ON MC.CUSTOMER_ID = MCO.CUSTOMER_ID" & _
    "         )LEFT OUTER JOIN" & _
    "         M_JOB MJ" & _
    "         ON MCD.JOB_ID = MJ.JOB_ID" & _
    "        )LEFT OUTER JOIN" & _
    "        M_GROUP MG" & _
    "        ON MC.GROUP_ID = MG.GROUP_ID" & _
    "       )LEFT OUTER JOIN" & _
    "       M_CUSTOMER_SPECIAL MCS" & _
    "       ON MC.CUSTOMER_ID = MCS.CUSTOMER_ID" & _
    "      )LEFT OUTER JOIN ({0}) MCF1" & _
    "      ON MC.CUSTOMER_ID = MCF1.CUSTOMER_ID" & _
    "     )LEFT OUTER JOIN ({1}) MCF2" & _
    "     ON MC.CUSTOMER_ID = MCF2.CUSTOMER_ID" & _
    "    )LEFT OUTER JOIN ({2}) MCF3" & _
    "    ON MC.CUSTOMER_ID = MCF3.CUSTOMER_ID" & _
    "   )LEFT OUTER JOIN" & _
    "   M_CUSTOMER_SALES MCSL" & _
    "   ON MC.CUSTOMER_ID = MCSL.CUSTOMER_ID" & _
    "  )LEFT OUTER JOIN" & _
    "  M_DEPOSIT_TYPE MDT" & _
    "  ON MCSL.DEPOSIT_TYPE_ID = MDT.DEPOSIT_TYPE_ID" & _
    " WHERE" & _
    " MC.ENABLED = " & enabled.ToString() & " "
    ' There is no SELECT placeholder here, so the subqueries fill {0} to {2} and the returned text
    ' needs no further formatting.
    sql = String.Format(sql, official1, official2, official3)

    Return sql
  End Function

  '==========================================================================================
  ' Name : Save(ByVal ma As Dsr.DB.MDBAssist)
  ' Note : データの保存
  ' Date : 09/06/20
  '==========================================================================================
  Public Overrides Sub Save(ByVal ma As Dsr.DB.MDBAssist)
    ' The base save runs first, so the sales row is written using whatever CustomerId holds after
    ' the base class has saved.
    MyBase.Save(ma)

    Dim param As New Dictionary(Of String, Object)
    Dim keys As New Dictionary(Of String, Object)
    ' 年商,業種データがあるか?
    Dim res As Object = _
      ma.ExecuteScalar("*", "M_CUSTOMER_SALES", "CUSTOMER_ID = " & Me.CustomerId.ToString, "", Nothing)
    ' A Nothing result means no sales row was found for this customer. In that case a row with
    ' only CUSTOMER_ID is inserted, so the update below always has a row to change. Together the
    ' two calls act as insert-or-update.
    If res Is Nothing Then
      param.Clear()
      param("CUSTOMER_ID") = Me.CustomerId
      ma.InsertData("M_CUSTOMER_SALES", param, True, False)
    End If
    ' The update is limited to this customer's CUSTOMER_ID.
    keys("CUSTOMER_ID") = Me.CustomerId

    param.Clear()
    ' Every listed field is overwritten on each save, whether it changed or not. DEPOSIT_TYPE_NAME
    ' is not written because GetSql reads it from M_DEPOSIT_TYPE, and BIKO is not written here.
    param("GYOUSYU") = Me.Gyousyu
    param("DEPOSIT_TYPE_ID") = Me.DepositTypeId
    param("COVER_COMMENT_TEXT") = Me.Cover_Comment_Text
    param("COVER_PRINT") = Me.Cover_Print
    param("COVER_ZIPCODE") = Me.Cover_ZipCode
    param("COVER_PREF") = Me.Cover_PrefId
    param("COVER_ADDRESS1") = Me.Cover_Address1
    param("COVER_ADDRESS2") = Me.Cover_Address2
    param("COVER_COMPANY_NAME") = Me.Cover_CompanyName
    param("COVER_RYAKU") = Me.Cover_Ryaku
    param("COVER_UNIT") = Me.Cover_Unit
    param("COVER_POST") = Me.Cover_Post
    param("COVER_TANTOU") = Me.Cover_Tantou
    param("COVER_TANTOU_RYAKU") = Me.Cover_TantouRyaku

    ma.UpdateData("M_CUSTOMER_SALES", param, keys, True, False)

  End Sub

  '==========================================================================================
  ' Name : deleteSales(ByVal ma As Dsr.DB.MDBAssist)
  ' Note : 13系データの削除処理
  ' Date : 09/08/07
  '==========================================================================================
  Protected Overrides Sub deleteSales(ByVal ma As Dsr.DB.MDBAssist)
  End Sub
End Class
