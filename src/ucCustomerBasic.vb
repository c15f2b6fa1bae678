''' <summary>
''' A user control for editing the basic fields of one customer record. Reload copies the
''' CustomerData in Customer into the controls, Save copies the edited values back, and Check
''' validates the code, name and registration date before a save, remembering which control failed
''' so that ErrorFocus can return the user to it. Initialize must run before Reload, because Reload
''' picks combo box items by SelectedValue. The host must set Customer and OwnerForm. The staff
''' selection button writes straight into Customer and marks OwnerForm as changed, while GetNewCode
''' reads existing codes from the database to suggest the next one.
''' </summary>
Public Class ucCustomerBasic
    ''' <summary>顧客データ</summary>
    Private _Customer As CustomerData = Nothing
    ''' <summary>所有者フォーム</summary>
    Private _OwnerForm As Form = Nothing
    ''' <summary>入力エラー時のErrorProviderに表示するコントロール</summary>
    Private errorControl As Control = Nothing

    ''' <summary>
    ''' 顧客データ
    ''' </summary>
    Public Property Customer() As CustomerData
        Get
            Return _Customer
        End Get
        Set(ByVal value As CustomerData)
            _Customer = value
        End Set
    End Property

    ''' <summary>
    ''' 所有者フォーム
    ''' </summary>
    Public Property OwnerForm() As Form
        Get
            Return _OwnerForm
        End Get
        Set(ByVal value As Form)
            ' The value is the parent of the address dialog, and it is cast to BaseForm after a
            ' staff selection, so it must be a BaseForm whenever that button is used.
            _OwnerForm = value
        End Set
    End Property

    '----------------------------------------------------------------------------------------------------
    ' コントロールのロードイベント
    '----------------------------------------------------------------------------------------------------
    Private Sub ucCustomerBasic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----- 特殊項目設定読込 -----
        SpecialItem.Reload()
        ' Reload runs first so the labels show the current setting names, each followed by a
        ' full-width colon.
        lblSpecialMaster1.Text = SpecialItem.Master1 & "："
        lblSpecialMaster2.Text = SpecialItem.Master2 & "："
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' 郵便番号から住所検索ボタンのクリックイベント
    '----------------------------------------------------------------------------------------------------
    Private Sub _btnSearchAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchAddress.Click, btnWorkPlaceSearchAddress.Click
        Dim zip As Dsr.Controls.LimitedTextBox = Nothing
        Dim pref As ComboBox = Nothing
        Dim add As TextBox = Nothing

        ' One handler serves both address buttons, and the sender chooses which set of zip code,
        ' prefecture and address controls is read and filled.
        If sender Is btnSearchAddress Then
            zip = ltbZipcode
            pref = cmbPref
            add = txtAddress1

        ElseIf sender Is btnWorkPlaceSearchAddress Then
            zip = ltbWorkPlaceZipcode
            pref = cmbWorkPlacePref
            add = txtWorkPlaceAddress1
        End If

        ' The dialog starts from the zip code already typed, and any result other than OK leaves
        ' all three fields unchanged.
        Using frm As New DialogSearchAddress(zip.Text)
            If frm.ShowDialog(OwnerForm) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            zip.Text = frm.SelectedZipcode
            ' The prefecture is matched by value, so the combo box must already have been filled
            ' by Initialize.
            pref.SelectedValue = frm.SelectedPrefNumber
            add.Text = frm.SelectedAddress
        End Using
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' メール送信ボタンのクリックイベント
    '----------------------------------------------------------------------------------------------------
    Private Sub _btnSendMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendMail.Click, btnSendMobileMail.Click
        Dim add As TextBox = Nothing

        ' The sender decides whether the normal or the mobile mail address is used.
        If sender Is btnSendMail Then
            add = txtMail
        ElseIf sender Is btnSendMobileMail Then
            add = txtMobileMail
        End If

        ' An empty box sends nothing, and the text is passed without trimming.
        If add.Text <> "" Then Utility.Execute.SendMail(add.Text, True)
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' URL開くボタンのクリックイベント
    '----------------------------------------------------------------------------------------------------
    Private Sub _btnOpenUrl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenUrl.Click
        ' Nothing is opened when the URL box is empty.
        If txtUrl.Text <> "" Then Utility.Execute.OpenUrl(txtUrl.Text, True)
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' 顧客種別ラジオボタンのチェック変更イベント
    '----------------------------------------------------------------------------------------------------
    Private Sub rdoCustomerType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoCustomerType0.CheckedChanged, rdoCustomerType1.CheckedChanged
        Dim rdo As RadioButton = CType(sender, RadioButton)

        ' Checking one button also unchecks the other, and both raise this event, so the unchecked
        ' one exits here and the work runs once per change.
        If rdo.Checked = False Then
            Exit Sub
        End If

        ' The workplace group is editable only while customer type 0 is selected.
        gbWorkPlace.Enabled = rdoCustomerType0.Checked
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' 担当者選択ボタンのクリックイベント
    '----------------------------------------------------------------------------------------------------
    Private Sub btnSelectTantou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectTantou.Click
        ' The dialog opens with the current customer id and staff id so it can show the existing
        ' choice.
        Using dlg As New DialogSelectCustomerTantou(Customer.CustomerId, Customer.TantouId)
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ' On OK the new staff id goes straight into Customer, without waiting for Save.
            Customer.TantouId = dlg.TantouId

            Dim vNames As String() = DataBase.Master.GetTantouNames(Customer.TantouId)
            ' Names are joined with a comma and a space, so two staff members A and B display as
            ' "A, B".
            Customer.TantouNames = String.Join(", ", vNames)
            txtTantouNames.Text = Customer.TantouNames

            ' Customer was changed outside of Save, so the owner form is flagged here to make the
            ' edit count as unsaved.
            DirectCast(OwnerForm, BaseForm).IsChanged = True
        End Using
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' コントロールの初期化
    '----------------------------------------------------------------------------------------------------
    Public Sub Initialize()
        '----- コンボボックス初期化 -----
        DataBase.Master.InitGroupComboBox(cmbGroup, "")
        ' These lists must be filled before Reload, because Reload and the address search select
        ' items by value.
        DataBase.Master.InitJobComboBox(cmbJob, "")
        Prefectural.InitPrefComboBox(cmbPref, "")
        Prefectural.InitPrefComboBox(cmbWorkPlacePref, "")
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' 新しい顧客コードの取得
    '----------------------------------------------------------------------------------------------------
    Public Sub GetNewCode()
        ' オートナンバーコードの最大値取得
        Dim sSql As String = "SELECT CUSTOMER_CODE FROM M_CUSTOMER ORDER BY "
        Dim dParams As New Dictionary(Of String, Object)
        Dim sResult As String = ""   ' 現在の最大値
        Dim sNewCode As String = ""  ' 新しいコード
        ' Type 0 orders codes by numeric value, so "0010" ranks above "0009". Type 1 takes the
        ' code of the most recently added record.
        If Utility.Ini.Customer.NewCodeType = 0 Then
            sSql &= "VAL(CUSTOMER_CODE) DESC"
        ElseIf Utility.Ini.Customer.NewCodeType = 1 Then
            sSql &= "LST_ADD_DATE DESC"
        End If
        Using MDB As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Read)
            ' 顧客コードの最後の番号の取得
            sResult = CStr(MDB.ExecuteScalar(sSql, dParams, "0000"))
        End Using

        ' A code that is not numeric, such as "A12", leaves the code box as it is.
        If IsNumeric(sResult) Then
            ' 数字ならば+1する
            sNewCode = (CDec(sResult) + 1).ToString("0".PadLeft(sResult.Length, "0"c))
            Call Me.Focus()
            ' The format mask is a run of zeros as long as the current code, so "0099" becomes
            ' "0100", while "9999" becomes "10000". A result longer than MaxLength clears the box
            ' and focuses it for manual entry. Otherwise the code is filled in and the cursor
            ' moves to the name.
            If ltbCustomerCode.MaxLength < sNewCode.Length Then
                ' 最大値のコードの次のコードの桁数がオーバーしていればデフォルトの値をセットする
                ltbCustomerCode.Text = ""
                ltbCustomerCode.Focus()
                ltbCustomerCode.SelectAll()
            Else
                ' 番号オーバーしていなければ、新しい番号をセットする
                ltbCustomerCode.Text = sNewCode
                txtCustomerName.Focus()
                txtCustomerName.SelectAll()
            End If
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' データの再読込
    '----------------------------------------------------------------------------------------------------
    Public Sub Reload()
        ' With no customer assigned, the controls keep whatever they show.
        If Customer Is Nothing Then Exit Sub

        ' A type other than 0 or 1 leaves both buttons unchecked, and gender values outside 1 to 3
        ' do the same.
        rdoCustomerType0.Checked = (Customer.CustomerTypeId = 0)
        rdoCustomerType1.Checked = (Customer.CustomerTypeId = 1)
        ltbCustomerCode.Text = Customer.CustomerCode
        txtCustomerName.Text = Customer.CustomerName
        txtCustomerKana.Text = Customer.CustomerKana
        txtCustomerRyaku2.Text = Customer.CustomerRyaku2
        cmbCustomerRyaku.Text = Customer.CustomerRyaku
        rdoGender1.Checked = (Customer.GenderId = 1)
        rdoGender2.Checked = (Customer.GenderId = 2)
        rdoGender3.Checked = (Customer.GenderId = 3)
        ' An empty or invalid birth date shows as blank. Otherwise it is displayed as yyyy年MM月dd日,
        ' while Save stores yyyy/MM/dd.
        dttBirthDate.Text = If(IsDate(Customer.BirthDate) = False, "", CDate(Customer.BirthDate).ToString("yyyy年MM月dd日"))
        ltbTel1.Text = Customer.Tel1
        txtTel1Memo.Text = Customer.Tel1Memo
        ltbTel2.Text = Customer.Tel2
        txtTel2Memo.Text = Customer.Tel2Memo
        ltbTel3.Text = Customer.Tel3
        txtTel3Memo.Text = Customer.Tel3Memo
        ltbFax.Text = Customer.Fax
        txtMail.Text = Customer.Mail
        txtMobileMail.Text = Customer.MobileMail
        ' Selection by value relies on Initialize having filled the combo boxes.
        cmbGroup.SelectedValue = Customer.GroupId
        ltbZipcode.Text = Customer.ZipCode
        cmbPref.SelectedValue = Customer.PrefId
        txtAddress1.Text = Customer.Address1
        txtAddress2.Text = Customer.Address2
        cmbJob.SelectedValue = Customer.JobId
        txtUrl.Text = Customer.Url
        txtWorkPlaceName.Text = Customer.WorkPlaceName
        txtWorkPlaceKana.Text = Customer.WorkPlaceKana
        txtWorkPlaceUnit.Text = Customer.WorkPlaceUnit
        txtWorkPlacePost.Text = Customer.WorkPlacePost
        ltbWorkPlaceTel.Text = Customer.WorkPlaceTel
        ltbWorkPlaceZipcode.Text = Customer.WorkPlaceZipCode
        cmbWorkPlacePref.SelectedValue = Customer.WorkPlacePrefId
        txtWorkPlaceAddress1.Text = Customer.WorkPlaceAddress1
        txtWorkPlaceAddress2.Text = Customer.WorkPlaceAddress2
        ' The list is cleared first so that items from a previously shown customer do not remain.
        ' An empty FilePath leaves it empty.
        uaAttachment.Clear()
        If Customer.FilePath <> "" Then uaAttachment.SetItems(Customer.FilePath)
        txtTantouNames.Text = Customer.TantouNames
        ctbRegistDate.Value = Customer.RegistDate
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' データの保存
    '----------------------------------------------------------------------------------------------------
    Public Sub Save()
        ' Any state other than type 1 checked is stored as type 0.
        Customer.CustomerTypeId = If(rdoCustomerType1.Checked, 1, 0)
        Customer.CustomerCode = ltbCustomerCode.Text.Trim
        Customer.CustomerName = txtCustomerName.Text.Trim
        Customer.CustomerKana = txtCustomerKana.Text.Trim
        Customer.CustomerRyaku2 = txtCustomerRyaku2.Text.Trim
        Customer.CustomerRyaku = cmbCustomerRyaku.Text.Trim
        ' Gender becomes 3 whenever neither 1 nor 2 is checked, including when no button is
        ' checked.
        Customer.GenderId = If(rdoGender1.Checked, 1, If(rdoGender2.Checked, 2, 3))
        ' For example, 1980年04月01日 is stored as "1980/04/01". An invalid date is stored as an
        ' empty string.
        Customer.BirthDate = If(dttBirthDate.IsDate = False, "", CDate(dttBirthDate.Text).ToString("yyyy/MM/dd"))
        Customer.Tel1 = ltbTel1.Text.Trim
        Customer.Tel1Memo = txtTel1Memo.Text.Trim
        Customer.Tel2 = ltbTel2.Text.Trim
        Customer.Tel2Memo = txtTel2Memo.Text.Trim
        Customer.Tel3 = ltbTel3.Text.Trim
        Customer.Tel3Memo = txtTel3Memo.Text.Trim
        Customer.Fax = ltbFax.Text.Trim
        Customer.Mail = txtMail.Text.Trim
        Customer.MobileMail = txtMobileMail.Text.Trim
        ' A combo box with no selection gives Nothing, which is stored as -1. The same applies to
        ' the prefecture, job and workplace prefecture.
        Customer.GroupId = If(cmbGroup.SelectedValue, -1)
        Customer.ZipCode = ltbZipcode.Text.Trim
        Customer.PrefId = If(cmbPref.SelectedValue, -1)
        Customer.Address1 = txtAddress1.Text.Trim
        Customer.Address2 = txtAddress2.Text.Trim
        Customer.JobId = If(cmbJob.SelectedValue, -1)
        Customer.Url = txtUrl.Text.Trim
        Customer.WorkPlaceName = txtWorkPlaceName.Text.Trim
        Customer.WorkPlaceKana = txtWorkPlaceKana.Text.Trim
        Customer.WorkPlaceUnit = txtWorkPlaceUnit.Text.Trim
        Customer.WorkPlacePost = txtWorkPlacePost.Text.Trim
        Customer.WorkPlaceTel = ltbWorkPlaceTel.Text.Trim
        Customer.WorkPlaceZipCode = ltbWorkPlaceZipcode.Text.Trim
        Customer.WorkPlacePrefId = If(cmbWorkPlacePref.SelectedValue, -1)
        Customer.WorkPlaceAddress1 = txtWorkPlaceAddress1.Text.Trim
        Customer.WorkPlaceAddress2 = txtWorkPlaceAddress2.Text.Trim
        ' The attachments are stored as the XML string that Reload later passes back to SetItems.
        Customer.FilePath = uaAttachment.GetXmlString()
        ' An empty date control keeps the previous registration date.
        Customer.RegistDate = If(ctbRegistDate.Value.HasValue, ctbRegistDate.Value, Customer.RegistDate)
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' 入力チェック
    '----------------------------------------------------------------------------------------------------
    Public Function Check() As Boolean
        Dim msg As String = ""

        ' 顧客番号
        ltbCustomerCode.Text = ltbCustomerCode.Text.Trim
        ' The trimmed code is written back to the box. Only the first failing rule is reported,
        ' and the control it concerns is kept for ErrorFocus.
        If ltbCustomerCode.Text = "" Then
            msg = "顧客番号が入力されていません。"
            MsgBox(msg, MsgBoxStyle.Exclamation, "顧客情報")
            errorControl = ltbCustomerCode
            Return False
        End If

        ' 入力された顧客番号が既に使用されていないかチェックする
        If ltbCustomerCode.Text <> "" Then
            Dim Params As New Dictionary(Of String, Object)
            ' The customer's own id is excluded, so saving an existing customer with an unchanged
            ' code passes. The query returns -1 when no other customer has the code.
            Params("@wh_ID") = Customer.CustomerId
            Params("@wh_CODE") = ltbCustomerCode.Text
            Using MDB As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Read)
                Dim CustomerId As Long = CType(MDB.ExecuteScalar("SELECT CUSTOMER_ID FROM M_CUSTOMER WHERE CUSTOMER_ID <> @wh_ID AND CUSTOMER_CODE = @wh_CODE", Params, -1), Long)
                ' 既に使用されていたらエラー
                If 0 < CustomerId Then
                    ' A positive id means another customer already uses this code.
                    msg = "入力された顧客番号は既に使用されています。" & vbLf & _
                          "他の番号を入力してください。"
                    MsgBox(msg, MsgBoxStyle.Exclamation, "顧客情報")
                    errorControl = ltbCustomerCode
                    Return False
                End If
            End Using
        End If

        ' 顧客名
        txtCustomerName.Text = txtCustomerName.Text.Trim
        ' Like the code, the name is trimmed in place before the empty check.
        If txtCustomerName.Text = "" Then
            msg = "顧客名が入力されていません。"
            MsgBox(msg, MsgBoxStyle.Exclamation, "顧客情報")
            errorControl = txtCustomerName
            Return False
        End If

        ' 登録日
        If ctbRegistDate.IsDate = False Then
            ' The registration date must be filled in, so Save never has to fall back to the old
            ' date after a successful Check.
            msg = "登録日は空にはできません。"
            MsgBox(msg, MsgBoxStyle.Exclamation, "顧客情報")
            errorControl = ctbRegistDate
            Return False
        End If

        ' Clearing the field on success makes a later ErrorFocus call do nothing.
        errorControl = Nothing

        Return True
    End Function

    Public Sub ResetFocus()
        ' Puts the cursor back on the customer name field.
        txtCustomerName.Focus()
    End Sub

    Public Sub ErrorFocus()
        ' Meant to be called after Check returns False. It moves focus to the control that failed,
        ' and does nothing when no error is recorded.
        If errorControl IsNot Nothing Then
            errorControl.Focus()
            errorControl.Select()
        End If
    End Sub

End Class
