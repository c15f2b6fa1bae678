' A search dialog that turns its filter controls into one SQL condition string plus a dictionary
' of named values, and hands both to the owning FormCustomer's SearchCustomer to refresh the
' customer list. On Load it fills the combo boxes and the free-item captions, places itself
' against the owner's right edge and numbers the tab order by on-screen position. A click on
' btnSearch, or a call to Search, runs SearchCustomer, which keeps the joined condition in
' LastWhere and then copies a few fields back into the owner's Condition object. The owner must be
' a FormCustomer and must be set before the form loads, because both Load and the search read
' Owner directly.
Imports Fensavex.DB
Imports Fensavex.Controls

''' <summary>
''' Owned, non-modal-style filter panel whose every search result is pushed straight into the owner
''' rather than returned through DialogResult; only the close button sets a result.
''' </summary>
Public Class DialogSearchCustomerCondition

    Inherits BaseForm

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private _lastWhere As String = ""
    Public ReadOnly Property LastWhere() As String
        Get
            Return _lastWhere
        End Get
    End Property

    ''' <summary>
    ''' Goes through PerformClick so the disable and re-enable around the search also apply to calls
    ''' from code; PerformClick raises Click only when the button can be selected, that is when the
    ''' form is shown and the button is enabled and visible.
    ''' </summary>
    Public Sub Search()
        btnSearch.PerformClick()
    End Sub

#Region "－　初期化　－"

    ''' <summary>
    ''' Populates the combo boxes before anything reads SelectedValue, because SearchCustomer treats
    ''' a missing or non-positive value as no filter.
    ''' </summary>
    Private Sub DialogSearchCustomerCondition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DataBase.Master.InitGroupComboBox(cmbGroup, "")                             ' 顧客グループ
        DataBase.Master.InitJobComboBox(cmbJob, "")                                 ' 職種（略名２）
        DataBase.Master.InitTantouComboBox(cmbTantou, "")                           ' 担当者
        Prefectural.InitPrefComboBox(cmbPref, "")                                   ' 都道府県

        ' Reloads the free-item names first so the captions below show the current names, each
        ' followed by a full-width colon.
        SpecialItem.Reload()
        lblSpecialDay1.Text = SpecialItem.Day1 + "："
        lblSpecialDay2.Text = SpecialItem.Day2 + "："
        lblSpecialDay3.Text = SpecialItem.Day3 + "："
        lblSpecialText1.Text = SpecialItem.Text1 + "："
        lblSpecialText2.Text = SpecialItem.Text2 + "："
        lblSpecialText3.Text = SpecialItem.Text3 + "："
        lblSpecialText4.Text = SpecialItem.Text4 + "："
        lblSpecialText5.Text = SpecialItem.Text5 + "："
        lblSpecialMemo1.Text = SpecialItem.Memo1 + "："
        lblSpecialMemo2.Text = SpecialItem.Memo2 + "："
        lblSpecialMemo3.Text = SpecialItem.Memo3 + "："
        lblSpecialMaster1.Text = SpecialItem.Master1 + "："
        lblSpecialMaster2.Text = SpecialItem.Master2 + "："

        gbSales.Visible = True

        ' The width is pinned at 405 by MaximumSize, while the height starts at 658 and can be
        ' stretched up to 1010.
        Me.Size = New Drawing.Size(405, 658)
        Me.MaximumSize = New Drawing.Size(405, 1010)

        ' Aligns the dialog's right edge with the owner's right edge. For example, an owner at
        ' Left 100 with Width 1200 puts this form at Left 100 + 1200 - 405 = 895.
        Me.Left = Owner.Left + Owner.Width - Me.Width
        Me.Top = Owner.Top

        ' Runs after all sizing so tab order follows the final layout; see SetTabIndex.
        SetTabIndex(Me)

    End Sub

#End Region

#Region "－　抽出ボタン　－"

    '　該当する顧客を抽出し、顧客一覧に反映する
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' Disabling the button while the query runs keeps a second click from starting a nested
        ' search before the owner has refreshed.
        btnSearch.Enabled = False
        SearchCustomer()
        btnSearch.Enabled = True

    End Sub

#End Region

#Region "－　閉じるボタン　－"
    '■ 閉じる
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing reports Cancel; any searches already run have updated the owner and are not
        ' undone.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "－　顧客を検索する　－"

    '-----------------------------------------------------------
    '機能： 該当する顧客を抽出し、一覧に表示する。
    '-----------------------------------------------------------
    '戻値： なし
    '備考：
    Private Sub SearchCustomer()

        ' Sql is a scratch string reused for each fragment. wheres collects fragments that are
        ' later AND-ed together, and param maps each @wh_ placeholder to its value. The list is
        ' seeded with "1 = 1", so the joined text is never empty even when no filter is set.
        Dim Sql As String = ""              ' 発行するSQL文が入る
        Dim wh As String = ""
        Dim wheres As New List(Of String)
        Dim param As New Dictionary(Of String, Object)

        ' 顧客テーブル条件
        wheres.Add("1 = 1")

        ' 顧客種別
        If chkCustomerType1.Checked <> chkCustomerType2.Checked Then
            ' A type filter is added only when exactly one of the two boxes is checked; checking
            ' both or neither leaves all customer types in.
            If chkCustomerType1.Checked Then
                Sql = "CUSTOMER_TYPE = 0"
            Else
                Sql = "CUSTOMER_TYPE = 1"
            End If
            wheres.Add(Sql)
        End If

        ' 顧客コード
        txtCustomerCode.Text = txtCustomerCode.Text.Trim()
        ' Every text filter trims its box and writes the trimmed text back, so the box shows what
        ' was actually searched. Each one is a substring match: "abc" becomes "%abc%". A % or _
        ' typed by the user keeps its LIKE meaning.
        If txtCustomerCode.Text <> "" Then
            Sql = "CUSTOMER_CODE LIKE @wh_CUSTOMER_CODE"
            wheres.Add(Sql)
            param("@wh_CUSTOMER_CODE") = "%" & txtCustomerCode.Text & "%"
        End If

        ' 顧客名
        txtCustomerName.Text = txtCustomerName.Text.Trim()
        If txtCustomerName.Text <> "" Then
            Sql = "CUSTOMER_NAME LIKE @wh_CUSTOMER_NAME"
            wheres.Add(Sql)
            param("@wh_CUSTOMER_NAME") = "%" & txtCustomerName.Text & "%"
        End If

        ' 顧客カナ
        txtCustomerKana.Text = txtCustomerKana.Text.Trim()
        If txtCustomerKana.Text <> "" Then
            ' One kana value is matched against five kana columns at once, and a customer passes
            ' if any of them contains it. The aliases used here and below (MC, MCD, MCF1–3, MCS,
            ' MCO, TS) have to be defined by the query the owner builds around this text.
            Sql = "( " & _
                  "CUSTOMER_KANA LIKE @wh_CUSTOMER_KANA OR " & _
                  "WORKPLACE_KANA LIKE @wh_CUSTOMER_KANA OR " & _
                  "MCF1.OFFICIAL_KANA LIKE @wh_CUSTOMER_KANA OR " & _
                  "MCF2.OFFICIAL_KANA LIKE @wh_CUSTOMER_KANA OR " & _
                  "MCF3.OFFICIAL_KANA LIKE @wh_CUSTOMER_KANA " & _
                  ")"
            wheres.Add(Sql)
            param("@wh_CUSTOMER_KANA") = "%" & txtCustomerKana.Text & "%"
        End If

        ' 顧客略名２
        txtCustomerRyaku2.Text = txtCustomerRyaku2.Text.Trim()
        If txtCustomerRyaku2.Text <> "" Then
            Sql = "CUSTOMER_RYAKU2 LIKE @wh_CUSTOMER_RYAKU2"
            wheres.Add(Sql)
            param("@wh_CUSTOMER_RYAKU2") = "%" & txtCustomerRyaku2.Text & "%"
        End If

        ' 性別
        Do
            ' The Do … Loop While False runs once and exists only so Exit Do can skip the rest.
            ' With all three genders checked, or none, no condition is added. Checking 1 and 3
            ' gives "(GENDER = 1 OR GENDER = 3)".
            If chkGender1.Checked AndAlso chkGender2.Checked AndAlso chkGender3.Checked Then
                Exit Do
            End If
            If chkGender1.Checked OrElse chkGender2.Checked OrElse chkGender3.Checked Then
                Dim whList As New List(Of String)
                If chkGender1.Checked Then whList.Add("GENDER = 1")
                If chkGender2.Checked Then whList.Add("GENDER = 2")
                If chkGender3.Checked Then whList.Add("GENDER = 3")
                Sql = String.Join(" OR ", whList.ToArray())
                Sql = "(" & Sql & ")"
                wheres.Add(Sql)
            End If
        Loop While False

        '　誕生日
        If ctbBirthDay1.IsDate Then
            ' Birth date bounds are passed as text with start-of-day and end-of-day times, so the
            ' end date includes the whole day. An end date of 2000/05/10 is sent as that date at
            ' 23:59:59.
            Sql = "@wh_BIRTH_DATE_S <= BIRTH_DATE"
            wheres.Add(Sql)
            param("@wh_BIRTH_DATE_S") = ctbBirthDay1.Value.Value.ToString("yyyy/MM/dd 00:00:00")
        End If
        If ctbBirthDay2.IsDate Then
            Sql = "BIRTH_DATE <= @wh_BIRTH_DATE_E"
            wheres.Add(Sql)
            param("@wh_BIRTH_DATE_E") = ctbBirthDay2.Value.Value.ToString("yyyy/MM/dd 23:59:59")
        End If

        ' TEL1
        txtTel1.Text = txtTel1.Text.Trim()
        If txtTel1.Text <> "" Then
            Sql = "TEL1 LIKE @wh_TEL1"
            wheres.Add(Sql)
            param("@wh_TEL1") = "%" & txtTel1.Text & "%"
        End If

        ' TEL2
        txtTel2.Text = txtTel2.Text.Trim()
        If txtTel2.Text <> "" Then
            Sql = "TEL2 LIKE @wh_TEL2"
            wheres.Add(Sql)
            param("@wh_TEL2") = "%" & txtTel2.Text & "%"
        End If

        ' TEL3
        txtTel3.Text = txtTel3.Text.Trim()
        If txtTel3.Text <> "" Then
            Sql = "TEL3 LIKE @wh_TEL3"
            wheres.Add(Sql)
            param("@wh_TEL3") = "%" & txtTel3.Text & "%"
        End If

        ' FAX
        txtFax.Text = txtFax.Text.Trim()
        If txtFax.Text <> "" Then
            Sql = "FAX LIKE @wh_FAX"
            wheres.Add(Sql)
            param("@wh_FAX") = "%" & txtFax.Text & "%"
        End If

        ' メールアドレス
        txtEmail.Text = txtEmail.Text.Trim()
        If txtEmail.Text <> "" Then
            Sql = "MAIL LIKE @wh_MAIL"
            wheres.Add(Sql)
            param("@wh_MAIL") = "%" & txtEmail.Text & "%"
        End If

        ' 携帯メールアドレス
        txtMobileMail.Text = txtMobileMail.Text.Trim()
        If txtMobileMail.Text <> "" Then
            Sql = "MOBILE_MAIL LIKE @wh_MOBILE_MAIL"
            wheres.Add(Sql)
            param("@wh_MOBILE_MAIL") = "%" & txtMobileMail.Text & "%"
        End If

        ' 顧客グループ
        If cmbGroup.SelectedValue IsNot Nothing AndAlso 0 < cmbGroup.SelectedValue Then
            Sql = "MC.GROUP_ID = @wh_GROUP_ID"
            wheres.Add(Sql)
            param("@wh_GROUP_ID") = cmbGroup.SelectedValue
        End If

        ' 郵便番号
        txtZipcode.Text = txtZipcode.Text.Trim()
        If txtZipcode.Text <> "" Then
            Sql = "ZIPCODE LIKE @wh_ZIPCODE"
            wheres.Add(Sql)
            param("@wh_ZIPCODE") = "%" & txtZipcode.Text & "%"
        End If

        ' 都道府県
        If cmbPref.SelectedValue IsNot Nothing AndAlso 0 < cmbPref.SelectedValue Then
            Sql = "PREF = @wh_PREF"
            wheres.Add(Sql)
            param("@wh_PREF") = cmbPref.SelectedValue
        End If

        ' 住所１
        txtAddress1.Text = txtAddress1.Text.Trim()
        If txtAddress1.Text <> "" Then
            Sql = "ADDRESS1 LIKE @wh_ADDRESS1"
            wheres.Add(Sql)
            param("@wh_ADDRESS1") = "%" & txtAddress1.Text & "%"
        End If

        ' 住所２
        txtAddress2.Text = txtAddress2.Text.Trim()
        If txtAddress2.Text <> "" Then
            Sql = "ADDRESS2 LIKE @wh_ADDRESS2"
            wheres.Add(Sql)
            param("@wh_ADDRESS2") = "%" & txtAddress2.Text & "%"
        End If

        ' 職種
        If cmbJob.SelectedValue IsNot Nothing AndAlso 0 < cmbJob.SelectedValue Then
            Sql = "MCD.JOB_ID = @wh_JOB"
            wheres.Add(Sql)
            param("@wh_JOB") = cmbJob.SelectedValue
        End If

        ' URL
        txtURL.Text = txtURL.Text.Trim()
        If txtURL.Text <> "" Then
            Sql = "URL LIKE @wh_URL"
            wheres.Add(Sql)
            param("@wh_URL") = "%" & txtURL.Text & "%"
        End If

        ' 登録日
        If ctbRegistDateS.IsDate Then
            ' Unlike the birth date, registration bounds are written into the SQL text as #…# date
            ' literals, the Access date syntax, with the same 00:00:00 and 23:59:59 times. No
            ' parameter is added for them.
            Sql = "#{0:yyyy/MM/dd} 00:00:00# <= REGIST_DATE"
            Sql = String.Format(Sql, ctbRegistDateS.Value.Value)
            wheres.Add(Sql)
        End If
        If ctbRegistDateE.IsDate Then
            Sql = "REGIST_DATE <= #{0:yyyy/MM/dd} 23:59:59#"
            Sql = String.Format(Sql, ctbRegistDateE.Value.Value)
            wheres.Add(Sql)
        End If

        ' メモ１
        txtMemo1.Text = txtMemo1.Text.Trim()
        If txtMemo1.Text <> "" Then
            Sql = "MEMO1 LIKE @wh_MEMO1"
            wheres.Add(Sql)
            param("@wh_MEMO1") = "%" & txtMemo1.Text & "%"
        End If

        ' メモ２
        txtMemo2.Text = txtMemo2.Text.Trim()
        If txtMemo2.Text <> "" Then
            Sql = "MEMO2 LIKE @wh_MEMO2"
            wheres.Add(Sql)
            param("@wh_MEMO2") = "%" & txtMemo2.Text & "%"
        End If

        ' メモ３
        txtMemo3.Text = txtMemo3.Text.Trim()
        If txtMemo3.Text <> "" Then
            Sql = "MEMO3 LIKE @wh_MEMO3"
            wheres.Add(Sql)
            param("@wh_MEMO3") = "%" & txtMemo3.Text & "%"
        End If

        ' 自由１
        If ctbSpecialDay1S.IsDate Then
            ' The three free date items follow the same inline-literal pattern against
            ' MCS.SPECIAL_DAY1 to 3, each bound independent of the other.
            Sql = "#{0:yyyy/MM/dd} 00:00:00# <= MCS.SPECIAL_DAY1"
            Sql = String.Format(Sql, ctbSpecialDay1S.Value.Value)
            wheres.Add(Sql)
        End If
        If ctbSpecialDay1E.IsDate Then
            Sql = "MCS.SPECIAL_DAY1 <= #{0:yyyy/MM/dd} 23:59:59#"
            Sql = String.Format(Sql, ctbSpecialDay1E.Value.Value)
            wheres.Add(Sql)
        End If

        ' 自由２
        If ctbSpecialDay2S.IsDate Then
            Sql = "#{0:yyyy/MM/dd} 00:00:00# <= MCS.SPECIAL_DAY2"
            Sql = String.Format(Sql, ctbSpecialDay2S.Value.Value)
            wheres.Add(Sql)
        End If
        If ctbSpecialDay2E.IsDate Then
            Sql = "MCS.SPECIAL_DAY2 <= #{0:yyyy/MM/dd} 23:59:59#"
            Sql = String.Format(Sql, ctbSpecialDay2E.Value.Value)
            wheres.Add(Sql)
        End If

        ' 自由３
        If ctbSpecialDay3S.IsDate Then
            Sql = "#{0:yyyy/MM/dd} 00:00:00# <= MCS.SPECIAL_DAY3"
            Sql = String.Format(Sql, ctbSpecialDay3S.Value.Value)
            wheres.Add(Sql)
        End If
        If ctbSpecialDay3E.IsDate Then
            Sql = "MCS.SPECIAL_DAY3 <= #{0:yyyy/MM/dd} 23:59:59#"
            Sql = String.Format(Sql, ctbSpecialDay3E.Value.Value)
            wheres.Add(Sql)
        End If

        ' 自由文字１
        txtSpecialText1.Text = txtSpecialText1.Text.Trim()
        If txtSpecialText1.Text <> "" Then
            Sql = "MCS.SPECIAL_TEXT1 LIKE @wh_SPECIAL_TEXT1"
            wheres.Add(Sql)
            param("@wh_SPECIAL_TEXT1") = "%" & txtSpecialText1.Text & "%"
        End If
        ' 自由文字２
        txtSpecialText2.Text = txtSpecialText2.Text.Trim()
        If txtSpecialText2.Text <> "" Then
            Sql = "MCS.SPECIAL_TEXT2 LIKE @wh_SPECIAL_TEXT2"
            wheres.Add(Sql)
            param("@wh_SPECIAL_TEXT2") = "%" & txtSpecialText2.Text & "%"
        End If
        ' 自由文字３
        txtSpecialText3.Text = txtSpecialText3.Text.Trim()
        If txtSpecialText3.Text <> "" Then
            Sql = "MCS.SPECIAL_TEXT3 LIKE @wh_SPECIAL_TEXT3"
            wheres.Add(Sql)
            param("@wh_SPECIAL_TEXT3") = "%" & txtSpecialText3.Text & "%"
        End If
        ' 自由文字４
        txtSpecialText4.Text = txtSpecialText4.Text.Trim()
        If txtSpecialText4.Text <> "" Then
            Sql = "MCS.SPECIAL_TEXT4 LIKE @wh_SPECIAL_TEXT4"
            wheres.Add(Sql)
            param("@wh_SPECIAL_TEXT4") = "%" & txtSpecialText4.Text & "%"
        End If
        ' 自由文字５
        txtSpecialText5.Text = txtSpecialText5.Text.Trim()
        If txtSpecialText5.Text <> "" Then
            Sql = "MCS.SPECIAL_TEXT5 LIKE @wh_SPECIAL_TEXT5"
            wheres.Add(Sql)
            param("@wh_SPECIAL_TEXT5") = "%" & txtSpecialText5.Text & "%"
        End If

        ' 最終売上日
        If dttSalesDateS.IsDate Then
            ' Last sales date is read from the control's Text through CDate, which parses using
            ' the current culture, and is inlined as a literal. chkLastSalesDate only decides
            ' whether the same date is also put into param.
            Sql = "#{0:yyyy/MM/dd} 00:00:00# <= TS.LAST_SALES_DATE"
            Sql = String.Format(Sql, CDate(dttSalesDateS.Text))
            wheres.Add(Sql)
            If Not chkLastSalesDate.Checked Then
                param("@wh_SALES_DATE_S") = CDate(dttSalesDateS.Text)
            End If

        End If
        If dttSalesDateE.IsDate Then
            Sql = "TS.LAST_SALES_DATE <= #{0:yyyy/MM/dd} 23:59:59#"
            Sql = String.Format(Sql, CDate(dttSalesDateE.Text))
            wheres.Add(Sql)
            If Not chkLastSalesDate.Checked Then
                param("@wh_SALES_DATE_E") = CDate(dttSalesDateE.Text)
            End If
        End If

        ' 売上回数（下）
        ltbSalesCountS.Text = ltbSalesCountS.Text.Trim()
        ' IsNumeric accepts text such as "2.5", and CLng then rounds it to the even value 2. Text
        ' outside Long range passes IsNumeric but makes CLng throw.
        If IsNumeric(ltbSalesCountS.Text) Then
            Dim n As Long = CLng(ltbSalesCountS.Text)
            ' A positive lower bound drops customers with no sales row (TS.CNT NULL). A bound of 0
            ' or less keeps them: 0 gives "(TS.CNT IS NULL OR @wh_SALES_COUNT_S <= TS.CNT)".
            If IsNumeric(ltbSalesCountS.Text) AndAlso 0 < CLng(ltbSalesCountS.Text) Then
                Sql = "@wh_SALES_COUNT_S <= TS.CNT"
            Else
                Sql = "(TS.CNT IS NULL OR @wh_SALES_COUNT_S <= TS.CNT)"
            End If
            wheres.Add(Sql)
            param("@wh_SALES_COUNT_S") = n
        End If
        ' 売上回数（上）
        ltbSalesCountE.Text = ltbSalesCountE.Text.Trim()
        If IsNumeric(ltbSalesCountE.Text) Then
            ' A negative upper bound excludes NULL counts. Zero or more keeps customers without
            ' sales, so an upper bound of 0 finds only customers with no sales, or a count of 0.
            If IsNumeric(ltbSalesCountE.Text) AndAlso CLng(ltbSalesCountE.Text) < 0 Then
                Sql = "TS.CNT <= @wh_SALES_COUNT_E"
            Else
                Sql = "(TS.CNT IS NULL OR TS.CNT <= @wh_SALES_COUNT_E)"
            End If
            wheres.Add(Sql)
            param("@wh_SALES_COUNT_E") = CLng(ltbSalesCountE.Text)
        End If

        ' 合計売上（下）
        ltbSalesTotalS.Text = ltbSalesTotalS.Text.Trim()
        ' Sales totals use plain comparisons, so a customer whose TTL is NULL fails either bound
        ' and is left out whenever a total is entered.
        If IsNumeric(ltbSalesTotalS.Text) Then
            Sql = "@wh_SALES_TOTAL_S <= TTL"
            wheres.Add(Sql)
            param("@wh_SALES_TOTAL_S") = CLng(ltbSalesTotalS.Text)
        End If
        ' 合計売上（上）
        ltbSalesTotalE.Text = ltbSalesTotalE.Text.Trim()
        If IsNumeric(ltbSalesTotalE.Text) Then
            Sql = "TTL <= @wh_SALES_TOTAL_E"
            wheres.Add(Sql)
            param("@wh_SALES_TOTAL_E") = CLng(ltbSalesTotalE.Text)
        End If


        ' 担当者
        If cmbTantou.SelectedValue IsNot Nothing AndAlso 0 < CInt(cmbTantou.SelectedValue) Then
            ' The staff column is matched as text for the ID wrapped in angle brackets. ID 3
            ' becomes LIKE '%<3>%', which finds "<3><12>" but not "<13>". The ID is formatted into
            ' the SQL rather than passed as a parameter.
            Sql = "MCO.TANTOU_ID LIKE '%<{0}>%'"
            Sql = String.Format(Sql, cmbTantou.SelectedValue)
            wheres.Add(Sql)
        End If

        ' 最終行動日
        If ctbLastActionDateS.IsDate OrElse ctbLastActionDateE.IsDate Then
            ' Finds each customer's latest activity: the newest date per customer from contact
            ' heads, contact bodies, schedules, event data and sales, reduced by the outer MAX to
            ' one date per customer. The range filter is then applied to that date. This query
            ' runs here, immediately, and not inside the owner's query.
            Sql = "" & _
                  " SELECT " & _
                  "  CUSTOMER_ID " & _
                  "FROM ( " & _
                  " SELECT CUSTOMER_ID, MAX(SDATE) AS SDATE FROM ( " & _
                  "SELECT CUSTOMER_ID, MAX(FINISH_DATE) AS SDATE FROM T_CONTACT_HEAD GROUP BY CUSTOMER_ID " & _
                  "UNION ALL " & _
                  " SELECT CUSTOMER_ID, MAX(TCB.SDATE) AS SDATE FROM T_CONTACT_BODY TCB INNER JOIN T_CONTACT_HEAD TCH ON TCB.CONTACT_ID = TCH.CONTACT_ID GROUP BY CUSTOMER_ID " & _
                  "UNION ALL " & _
                  " SELECT CUSTOMER_ID, MAX(FINISH_DATE) AS SDATE FROM T_SCHEDULE GROUP BY CUSTOMER_ID " & _
                  "UNION ALL " & _
                  " SELECT CUSTOMER_ID, MAX(TED.FINISH_DATE) AS SDATE FROM T_EVENT_DATA TED INNER JOIN T_EVENT TE ON TED.EVENT_ID = TE.EVENT_ID GROUP BY CUSTOMER_ID " & _
                  "UNION ALL " & _
                  " SELECT CUSTOMER_ID, MAX(SALES_DATE) AS SDATE FROM T_SALES GROUP BY CUSTOMER_ID " & _
                  ") GROUP BY " & _
                  "  CUSTOMER_ID " & _
                  " ) " & _
                  "WHERE " & _
                    "  1 = 1 "

            If ctbLastActionDateS.IsDate Then
                Sql &= " AND #{0:yyyy/MM/dd} 00:00:00# <= SDATE"
                ' Each appended piece brings its own {0}, so Format is applied right after each
                ' append. That way the end-date append finds only its own placeholder left.
                Sql = String.Format(Sql, ctbLastActionDateS.Value)
            End If
            If ctbLastActionDateE.IsDate Then
                Sql &= " AND SDATE <= #{0:yyyy/MM/dd} 23:59:59#"
                Sql = String.Format(Sql, ctbLastActionDateE.Value)
            End If

            ' 該当するIDリスト作成
            Dim cid As New List(Of String)
            ' The matching IDs are read into a list of strings, which is then written into an IN
            ' (…) list below.
            Using db As New MDBAssist(MDBAssist.OpenMode.OpenDatabase)
                db.ExecuteReader(Sql)
                While db.Read()
                    cid.Add(CStr(db("CUSTOMER_ID", "-1")))
                End While
            End Using

            ' 該当無しならば、抽出０件
            If 0 < cid.Count Then
                Sql = String.Format("MC.CUSTOMER_ID IN ({0})", String.Join(",", cid.ToArray()))
                wheres.Add(Sql)
            Else
                wheres.Add("1 = 0")
            End If
        End If

        ' sqlの結合
        wh = String.Join(" AND ", wheres.ToArray())

        ' 最後のwhereを保存する
        _lastWhere = wh

        ' 顧客一覧に反映する
        Dim f As FormCustomer = Owner
        f.SearchCustomer(chkShowAll.Checked, wh, param)

        ' オーナーと条件を同期する
        SyncOwnerCondition()

    End Sub

    ''' <summary>
    ''' Copies only the customer types, name, kana, first phone number and group back to the owner;
    ''' every other filter lives only in this dialog. CInt of a missing group selection gives 0.
    ''' </summary>
    Private Sub SyncOwnerCondition()
        Dim f As FormCustomer = Owner
        With f.Condition

            ' 顧客種別１
            .CustomerType0 = chkCustomerType1.Checked

            ' 顧客種別２
            .CustomerType1 = chkCustomerType2.Checked

            '　顧客名１・２
            .CustomerName = txtCustomerName.Text

            ' カナ
            .CustomerKana = txtCustomerKana.Text

            ' TEL
            .Tel = txtTel1.Text

            ' 顧客グループ
            .GroupId = CInt(cmbGroup.SelectedValue)

        End With

    End Sub

    ''' <summary>
    ''' Opens the address lookup seeded with the current postal code. Only an OK result overwrites
    ''' prefecture, postal code and first address line; any other result leaves them as they were.
    ''' </summary>
    Private Sub btnSearchPref_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchPref.Click

        Using f As New DialogSearchAddress(txtZipcode.Text)
            If f.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
            cmbPref.SelectedValue = f.SelectedPrefNumber
            txtZipcode.Text = f.SelectedZipcode
            txtAddress1.Text = f.SelectedAddress
        End Using

    End Sub

#End Region


    ''' <summary>
    ''' Numbers the child controls in reading order: by vertical centre, then by Left. Two controls
    ''' both centred at y = 20 are ordered left to right. Numbering restarts at 0 inside each
    ''' container. The recursion goes into every container except UserControls, which keep their own
    ''' internal order.
    ''' </summary>
    Private Sub SetTabIndex(ByVal control As Control)
        Dim index As Integer = 0

        ' 現在の位置で並べ替え
        Dim cis As IEnumerable(Of Control) = _
            From c As Control In control.Controls _
                Order By c.Top + c.Height / 2, c.Left
        For Each c As Control In cis
            c.TabIndex = index
            index += 1
            If c.HasChildren AndAlso Not TypeOf c Is UserControl Then
                SetTabIndex(c)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only changes the text colour, black when checked and grey when not, so the box's state is
    ''' visible; the search reads Checked directly.
    ''' </summary>
    Private Sub chkLastSalesDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLastSalesDate.CheckedChanged

        If chkLastSalesDate.Checked Then
            chkLastSalesDate.ForeColor = Color.Black
        Else
            chkLastSalesDate.ForeColor = Color.DarkGray
        End If

    End Sub


End Class
