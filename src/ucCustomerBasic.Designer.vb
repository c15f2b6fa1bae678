<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCustomerBasic
    Inherits System.Windows.Forms.UserControl

    'UserControl は コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCustomerBasic))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblSpecialMaster1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblSpecialMaster2 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdoCustomerType1 = New System.Windows.Forms.RadioButton
        Me.rdoCustomerType0 = New System.Windows.Forms.RadioButton
        Me.txtCustomerName = New System.Windows.Forms.TextBox
        Me.ltbCustomerCode = New Dsr.Controls.LimitedTextBox
        Me.txtCustomerKana = New System.Windows.Forms.TextBox
        Me.txtCustomerRyaku2 = New System.Windows.Forms.TextBox
        Me.cmbCustomerRyaku = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rdoGender3 = New System.Windows.Forms.RadioButton
        Me.rdoGender2 = New System.Windows.Forms.RadioButton
        Me.rdoGender1 = New System.Windows.Forms.RadioButton
        Me.dttBirthDate = New Dsr.Controls.DateTimeTextBox
        Me.ltbTel1 = New Dsr.Controls.LimitedTextBox
        Me.ltbTel2 = New Dsr.Controls.LimitedTextBox
        Me.ltbTel3 = New Dsr.Controls.LimitedTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtTel1Memo = New System.Windows.Forms.TextBox
        Me.txtTel2Memo = New System.Windows.Forms.TextBox
        Me.txtTel3Memo = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.ltbFax = New Dsr.Controls.LimitedTextBox
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.btnSendMail = New System.Windows.Forms.Button
        Me.txtMobileMail = New System.Windows.Forms.TextBox
        Me.btnSendMobileMail = New System.Windows.Forms.Button
        Me.cmbGroup = New System.Windows.Forms.ComboBox
        Me.ltbZipcode = New Dsr.Controls.LimitedTextBox
        Me.cmbPref = New System.Windows.Forms.ComboBox
        Me.btnSearchAddress = New System.Windows.Forms.Button
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.cmbJob = New System.Windows.Forms.ComboBox
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.txtUrl = New System.Windows.Forms.TextBox
        Me.btnOpenUrl = New System.Windows.Forms.Button
        Me.gbWorkPlace = New System.Windows.Forms.GroupBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.btnWorkPlaceSearchAddress = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmbWorkPlacePref = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtWorkPlacePost = New System.Windows.Forms.TextBox
        Me.txtWorkPlaceUnit = New System.Windows.Forms.TextBox
        Me.txtWorkPlaceAddress2 = New System.Windows.Forms.TextBox
        Me.txtWorkPlaceAddress1 = New System.Windows.Forms.TextBox
        Me.txtWorkPlaceName = New System.Windows.Forms.TextBox
        Me.txtWorkPlaceKana = New System.Windows.Forms.TextBox
        Me.ltbWorkPlaceTel = New Dsr.Controls.LimitedTextBox
        Me.ltbWorkPlaceZipcode = New Dsr.Controls.LimitedTextBox
        Me.pnlBasic = New System.Windows.Forms.Panel
        Me.txtTantouNames = New System.Windows.Forms.TextBox
        Me.btnSelectTantou = New System.Windows.Forms.Button
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblSelectTantou = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.ctbRegistDate = New Dsr.Controls.CalendarTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.uaAttachment = New TelreLin.ucAttachment
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbWorkPlace.SuspendLayout()
        Me.pnlBasic.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(52, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "顧客種別："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(52, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "顧客番号："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(52, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "顧客名："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(52, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "顧客名カナ："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(52, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "略称："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(52, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 15)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "性別："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(52, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 15)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "敬称："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(52, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "誕生日："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(52, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "電話番号1："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(52, 251)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "電話番号2："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(52, 278)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 15)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "電話番号3："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(52, 305)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "FAX番号："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(52, 332)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "メールアドレス："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpecialMaster1
        '
        Me.lblSpecialMaster1.Location = New System.Drawing.Point(3, 386)
        Me.lblSpecialMaster1.Name = "lblSpecialMaster1"
        Me.lblSpecialMaster1.Size = New System.Drawing.Size(149, 15)
        Me.lblSpecialMaster1.TabIndex = 14
        Me.lblSpecialMaster1.Text = "マスター１："
        Me.lblSpecialMaster1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(52, 359)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 15)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "携帯メールアドレス："
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(52, 440)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 15)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "郵便番号："
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(52, 467)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 15)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "都道府県："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(52, 494)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 15)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "住所1："
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(52, 521)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 15)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "住所2："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpecialMaster2
        '
        Me.lblSpecialMaster2.Location = New System.Drawing.Point(5, 412)
        Me.lblSpecialMaster2.Name = "lblSpecialMaster2"
        Me.lblSpecialMaster2.Size = New System.Drawing.Size(147, 15)
        Me.lblSpecialMaster2.TabIndex = 15
        Me.lblSpecialMaster2.Text = "職業："
        Me.lblSpecialMaster2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(52, 548)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 15)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "URL："
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoCustomerType1)
        Me.Panel1.Controls.Add(Me.rdoCustomerType0)
        Me.Panel1.Location = New System.Drawing.Point(158, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(150, 20)
        Me.Panel1.TabIndex = 22
        Me.Panel1.TabStop = True
        '
        'rdoCustomerType1
        '
        Me.rdoCustomerType1.AutoSize = True
        Me.rdoCustomerType1.Location = New System.Drawing.Point(61, 2)
        Me.rdoCustomerType1.Name = "rdoCustomerType1"
        Me.rdoCustomerType1.Size = New System.Drawing.Size(47, 16)
        Me.rdoCustomerType1.TabIndex = 1
        Me.rdoCustomerType1.TabStop = True
        Me.rdoCustomerType1.Text = "法人"
        Me.rdoCustomerType1.UseVisualStyleBackColor = True
        '
        'rdoCustomerType0
        '
        Me.rdoCustomerType0.AutoSize = True
        Me.rdoCustomerType0.Checked = True
        Me.rdoCustomerType0.Location = New System.Drawing.Point(6, 2)
        Me.rdoCustomerType0.Name = "rdoCustomerType0"
        Me.rdoCustomerType0.Size = New System.Drawing.Size(47, 16)
        Me.rdoCustomerType0.TabIndex = 0
        Me.rdoCustomerType0.TabStop = True
        Me.rdoCustomerType0.Text = "個人"
        Me.rdoCustomerType0.UseVisualStyleBackColor = True
        '
        'txtCustomerName
        '
        Me.txtCustomerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerName.Location = New System.Drawing.Point(158, 60)
        Me.txtCustomerName.MaxLength = 30
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(150, 19)
        Me.txtCustomerName.TabIndex = 24
        '
        'ltbCustomerCode
        '
        Me.ltbCustomerCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbCustomerCode.InputTextType = Dsr.Controls.LimitedTextBox.TextType.Number
        Me.ltbCustomerCode.Location = New System.Drawing.Point(158, 33)
        Me.ltbCustomerCode.ManualPattern = "0123456789"
        Me.ltbCustomerCode.MaxLength = 15
        Me.ltbCustomerCode.MaxValue = 999999999999999
        Me.ltbCustomerCode.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbCustomerCode.MinValue = 0
        Me.ltbCustomerCode.Name = "ltbCustomerCode"
        Me.ltbCustomerCode.Size = New System.Drawing.Size(150, 19)
        Me.ltbCustomerCode.TabIndex = 23
        '
        'txtCustomerKana
        '
        Me.txtCustomerKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtCustomerKana.Location = New System.Drawing.Point(158, 87)
        Me.txtCustomerKana.MaxLength = 30
        Me.txtCustomerKana.Name = "txtCustomerKana"
        Me.txtCustomerKana.Size = New System.Drawing.Size(150, 19)
        Me.txtCustomerKana.TabIndex = 25
        '
        'txtCustomerRyaku2
        '
        Me.txtCustomerRyaku2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerRyaku2.Location = New System.Drawing.Point(158, 114)
        Me.txtCustomerRyaku2.MaxLength = 30
        Me.txtCustomerRyaku2.Name = "txtCustomerRyaku2"
        Me.txtCustomerRyaku2.Size = New System.Drawing.Size(150, 19)
        Me.txtCustomerRyaku2.TabIndex = 26
        '
        'cmbCustomerRyaku
        '
        Me.cmbCustomerRyaku.FormattingEnabled = True
        Me.cmbCustomerRyaku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbCustomerRyaku.Items.AddRange(New Object() {"様", "御中"})
        Me.cmbCustomerRyaku.Location = New System.Drawing.Point(158, 140)
        Me.cmbCustomerRyaku.MaxLength = 10
        Me.cmbCustomerRyaku.Name = "cmbCustomerRyaku"
        Me.cmbCustomerRyaku.Size = New System.Drawing.Size(150, 20)
        Me.cmbCustomerRyaku.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdoGender3)
        Me.Panel2.Controls.Add(Me.rdoGender2)
        Me.Panel2.Controls.Add(Me.rdoGender1)
        Me.Panel2.Location = New System.Drawing.Point(158, 167)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(236, 20)
        Me.Panel2.TabIndex = 28
        Me.Panel2.TabStop = True
        '
        'rdoGender3
        '
        Me.rdoGender3.AutoSize = True
        Me.rdoGender3.Location = New System.Drawing.Point(116, 2)
        Me.rdoGender3.Name = "rdoGender3"
        Me.rdoGender3.Size = New System.Drawing.Size(109, 16)
        Me.rdoGender3.TabIndex = 2
        Me.rdoGender3.TabStop = True
        Me.rdoGender3.Text = "その他（企業など）"
        Me.rdoGender3.UseVisualStyleBackColor = True
        '
        'rdoGender2
        '
        Me.rdoGender2.AutoSize = True
        Me.rdoGender2.Location = New System.Drawing.Point(61, 2)
        Me.rdoGender2.Name = "rdoGender2"
        Me.rdoGender2.Size = New System.Drawing.Size(47, 16)
        Me.rdoGender2.TabIndex = 1
        Me.rdoGender2.TabStop = True
        Me.rdoGender2.Text = "女性"
        Me.rdoGender2.UseVisualStyleBackColor = True
        '
        'rdoGender1
        '
        Me.rdoGender1.AutoSize = True
        Me.rdoGender1.Checked = True
        Me.rdoGender1.Location = New System.Drawing.Point(6, 2)
        Me.rdoGender1.Name = "rdoGender1"
        Me.rdoGender1.Size = New System.Drawing.Size(47, 16)
        Me.rdoGender1.TabIndex = 0
        Me.rdoGender1.TabStop = True
        Me.rdoGender1.Text = "男性"
        Me.rdoGender1.UseVisualStyleBackColor = True
        '
        'dttBirthDate
        '
        Me.dttBirthDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttBirthDate.Location = New System.Drawing.Point(158, 193)
        Me.dttBirthDate.MaskedFormat = "yyyy年MM月dd日"
        Me.dttBirthDate.Name = "dttBirthDate"
        Me.dttBirthDate.ReadOnly = False
        Me.dttBirthDate.Size = New System.Drawing.Size(137, 23)
        Me.dttBirthDate.TabIndex = 29
        '
        'ltbTel1
        '
        Me.ltbTel1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbTel1.InputTextType = Dsr.Controls.LimitedTextBox.TextType.Number
        Me.ltbTel1.Location = New System.Drawing.Point(158, 222)
        Me.ltbTel1.ManualPattern = "0123456789-()"
        Me.ltbTel1.MaxLength = 15
        Me.ltbTel1.MaxValue = 32767
        Me.ltbTel1.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbTel1.MinValue = -32768
        Me.ltbTel1.Name = "ltbTel1"
        Me.ltbTel1.Size = New System.Drawing.Size(100, 19)
        Me.ltbTel1.TabIndex = 30
        '
        'ltbTel2
        '
        Me.ltbTel2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbTel2.InputTextType = Dsr.Controls.LimitedTextBox.TextType.Number
        Me.ltbTel2.Location = New System.Drawing.Point(158, 249)
        Me.ltbTel2.ManualPattern = "0123456789-()"
        Me.ltbTel2.MaxLength = 15
        Me.ltbTel2.MaxValue = 32767
        Me.ltbTel2.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbTel2.MinValue = -32768
        Me.ltbTel2.Name = "ltbTel2"
        Me.ltbTel2.Size = New System.Drawing.Size(100, 19)
        Me.ltbTel2.TabIndex = 34
        '
        'ltbTel3
        '
        Me.ltbTel3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbTel3.InputTextType = Dsr.Controls.LimitedTextBox.TextType.Number
        Me.ltbTel3.Location = New System.Drawing.Point(158, 276)
        Me.ltbTel3.ManualPattern = "0123456789-()"
        Me.ltbTel3.MaxLength = 15
        Me.ltbTel3.MaxValue = 32767
        Me.ltbTel3.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbTel3.MinValue = -32768
        Me.ltbTel3.Name = "ltbTel3"
        Me.ltbTel3.Size = New System.Drawing.Size(100, 19)
        Me.ltbTel3.TabIndex = 38
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(264, 225)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 12)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "（"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(264, 252)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(11, 12)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "（"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(264, 279)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(11, 12)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "（"
        '
        'txtTel1Memo
        '
        Me.txtTel1Memo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTel1Memo.Location = New System.Drawing.Point(281, 222)
        Me.txtTel1Memo.MaxLength = 20
        Me.txtTel1Memo.Name = "txtTel1Memo"
        Me.txtTel1Memo.Size = New System.Drawing.Size(100, 19)
        Me.txtTel1Memo.TabIndex = 32
        '
        'txtTel2Memo
        '
        Me.txtTel2Memo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTel2Memo.Location = New System.Drawing.Point(281, 249)
        Me.txtTel2Memo.MaxLength = 20
        Me.txtTel2Memo.Name = "txtTel2Memo"
        Me.txtTel2Memo.Size = New System.Drawing.Size(100, 19)
        Me.txtTel2Memo.TabIndex = 36
        '
        'txtTel3Memo
        '
        Me.txtTel3Memo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTel3Memo.Location = New System.Drawing.Point(281, 276)
        Me.txtTel3Memo.MaxLength = 20
        Me.txtTel3Memo.Name = "txtTel3Memo"
        Me.txtTel3Memo.Size = New System.Drawing.Size(100, 19)
        Me.txtTel3Memo.TabIndex = 40
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(387, 224)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 12)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "）"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(387, 251)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(11, 12)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "）"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(387, 278)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(11, 12)
        Me.Label27.TabIndex = 41
        Me.Label27.Text = "）"
        '
        'ltbFax
        '
        Me.ltbFax.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbFax.InputTextType = Dsr.Controls.LimitedTextBox.TextType.Number
        Me.ltbFax.Location = New System.Drawing.Point(158, 303)
        Me.ltbFax.ManualPattern = "0123456789-()"
        Me.ltbFax.MaxLength = 15
        Me.ltbFax.MaxValue = 32767
        Me.ltbFax.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbFax.MinValue = -32768
        Me.ltbFax.Name = "ltbFax"
        Me.ltbFax.Size = New System.Drawing.Size(100, 19)
        Me.ltbFax.TabIndex = 42
        '
        'txtAddress1
        '
        Me.txtAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress1.Location = New System.Drawing.Point(158, 492)
        Me.txtAddress1.MaxLength = 100
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(211, 19)
        Me.txtAddress1.TabIndex = 52
        '
        'btnSendMail
        '
        Me.btnSendMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSendMail.Image = CType(resources.GetObject("btnSendMail.Image"), System.Drawing.Image)
        Me.btnSendMail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSendMail.Location = New System.Drawing.Point(375, 328)
        Me.btnSendMail.Name = "btnSendMail"
        Me.btnSendMail.Size = New System.Drawing.Size(60, 23)
        Me.btnSendMail.TabIndex = 44
        Me.btnSendMail.TabStop = False
        Me.btnSendMail.Text = "送信 "
        Me.btnSendMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSendMail.UseVisualStyleBackColor = True
        '
        'txtMobileMail
        '
        Me.txtMobileMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMobileMail.Location = New System.Drawing.Point(158, 357)
        Me.txtMobileMail.MaxLength = 100
        Me.txtMobileMail.Name = "txtMobileMail"
        Me.txtMobileMail.Size = New System.Drawing.Size(211, 19)
        Me.txtMobileMail.TabIndex = 45
        '
        'btnSendMobileMail
        '
        Me.btnSendMobileMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSendMobileMail.Image = CType(resources.GetObject("btnSendMobileMail.Image"), System.Drawing.Image)
        Me.btnSendMobileMail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSendMobileMail.Location = New System.Drawing.Point(375, 355)
        Me.btnSendMobileMail.Name = "btnSendMobileMail"
        Me.btnSendMobileMail.Size = New System.Drawing.Size(60, 23)
        Me.btnSendMobileMail.TabIndex = 46
        Me.btnSendMobileMail.TabStop = False
        Me.btnSendMobileMail.Text = "送信 "
        Me.btnSendMobileMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSendMobileMail.UseVisualStyleBackColor = True
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(158, 383)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(211, 20)
        Me.cmbGroup.TabIndex = 47
        '
        'ltbZipcode
        '
        Me.ltbZipcode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbZipcode.InputTextType = Dsr.Controls.LimitedTextBox.TextType.Number
        Me.ltbZipcode.Location = New System.Drawing.Point(158, 438)
        Me.ltbZipcode.ManualPattern = "0123456789-"
        Me.ltbZipcode.MaxLength = 8
        Me.ltbZipcode.MaxValue = 32767
        Me.ltbZipcode.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbZipcode.MinValue = -32768
        Me.ltbZipcode.Name = "ltbZipcode"
        Me.ltbZipcode.Size = New System.Drawing.Size(100, 19)
        Me.ltbZipcode.TabIndex = 49
        '
        'cmbPref
        '
        Me.cmbPref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPref.FormattingEnabled = True
        Me.cmbPref.Location = New System.Drawing.Point(158, 464)
        Me.cmbPref.Name = "cmbPref"
        Me.cmbPref.Size = New System.Drawing.Size(100, 20)
        Me.cmbPref.TabIndex = 51
        '
        'btnSearchAddress
        '
        Me.btnSearchAddress.Image = CType(resources.GetObject("btnSearchAddress.Image"), System.Drawing.Image)
        Me.btnSearchAddress.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearchAddress.Location = New System.Drawing.Point(264, 438)
        Me.btnSearchAddress.Name = "btnSearchAddress"
        Me.btnSearchAddress.Size = New System.Drawing.Size(105, 46)
        Me.btnSearchAddress.TabIndex = 50
        Me.btnSearchAddress.TabStop = False
        Me.btnSearchAddress.Text = "郵便番号から" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "住所を検索"
        Me.btnSearchAddress.UseVisualStyleBackColor = True
        '
        'txtAddress2
        '
        Me.txtAddress2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress2.Location = New System.Drawing.Point(158, 519)
        Me.txtAddress2.MaxLength = 100
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(211, 19)
        Me.txtAddress2.TabIndex = 53
        '
        'cmbJob
        '
        Me.cmbJob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJob.FormattingEnabled = True
        Me.cmbJob.Location = New System.Drawing.Point(158, 409)
        Me.cmbJob.Name = "cmbJob"
        Me.cmbJob.Size = New System.Drawing.Size(211, 20)
        Me.cmbJob.TabIndex = 48
        '
        'txtMail
        '
        Me.txtMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMail.Location = New System.Drawing.Point(158, 330)
        Me.txtMail.MaxLength = 100
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(211, 19)
        Me.txtMail.TabIndex = 43
        '
        'txtUrl
        '
        Me.txtUrl.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUrl.Location = New System.Drawing.Point(158, 546)
        Me.txtUrl.MaxLength = 100
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(211, 19)
        Me.txtUrl.TabIndex = 54
        '
        'btnOpenUrl
        '
        Me.btnOpenUrl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnOpenUrl.Image = CType(resources.GetObject("btnOpenUrl.Image"), System.Drawing.Image)
        Me.btnOpenUrl.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOpenUrl.Location = New System.Drawing.Point(375, 544)
        Me.btnOpenUrl.Name = "btnOpenUrl"
        Me.btnOpenUrl.Size = New System.Drawing.Size(60, 25)
        Me.btnOpenUrl.TabIndex = 55
        Me.btnOpenUrl.TabStop = False
        Me.btnOpenUrl.Text = "開く　"
        Me.btnOpenUrl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenUrl.UseVisualStyleBackColor = True
        '
        'gbWorkPlace
        '
        Me.gbWorkPlace.Controls.Add(Me.Label36)
        Me.gbWorkPlace.Controls.Add(Me.btnWorkPlaceSearchAddress)
        Me.gbWorkPlace.Controls.Add(Me.Label35)
        Me.gbWorkPlace.Controls.Add(Me.cmbWorkPlacePref)
        Me.gbWorkPlace.Controls.Add(Me.Label34)
        Me.gbWorkPlace.Controls.Add(Me.Label33)
        Me.gbWorkPlace.Controls.Add(Me.Label32)
        Me.gbWorkPlace.Controls.Add(Me.Label31)
        Me.gbWorkPlace.Controls.Add(Me.Label30)
        Me.gbWorkPlace.Controls.Add(Me.Label29)
        Me.gbWorkPlace.Controls.Add(Me.Label28)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlacePost)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceUnit)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceAddress2)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceAddress1)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceName)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceKana)
        Me.gbWorkPlace.Controls.Add(Me.ltbWorkPlaceTel)
        Me.gbWorkPlace.Controls.Add(Me.ltbWorkPlaceZipcode)
        Me.gbWorkPlace.Location = New System.Drawing.Point(489, 9)
        Me.gbWorkPlace.MinimumSize = New System.Drawing.Size(486, 342)
        Me.gbWorkPlace.Name = "gbWorkPlace"
        Me.gbWorkPlace.Size = New System.Drawing.Size(486, 342)
        Me.gbWorkPlace.TabIndex = 1
        Me.gbWorkPlace.TabStop = False
        Me.gbWorkPlace.Text = "勤務先情報"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(10, 312)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 15)
        Me.Label36.TabIndex = 8
        Me.Label36.Text = "住所2："
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnWorkPlaceSearchAddress
        '
        Me.btnWorkPlaceSearchAddress.Image = CType(resources.GetObject("btnWorkPlaceSearchAddress.Image"), System.Drawing.Image)
        Me.btnWorkPlaceSearchAddress.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWorkPlaceSearchAddress.Location = New System.Drawing.Point(222, 229)
        Me.btnWorkPlaceSearchAddress.Name = "btnWorkPlaceSearchAddress"
        Me.btnWorkPlaceSearchAddress.Size = New System.Drawing.Size(105, 46)
        Me.btnWorkPlaceSearchAddress.TabIndex = 15
        Me.btnWorkPlaceSearchAddress.TabStop = False
        Me.btnWorkPlaceSearchAddress.Text = "郵便番号から" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "住所を検索"
        Me.btnWorkPlaceSearchAddress.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(10, 285)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(100, 15)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "住所1："
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbWorkPlacePref
        '
        Me.cmbWorkPlacePref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWorkPlacePref.FormattingEnabled = True
        Me.cmbWorkPlacePref.Location = New System.Drawing.Point(116, 255)
        Me.cmbWorkPlacePref.Name = "cmbWorkPlacePref"
        Me.cmbWorkPlacePref.Size = New System.Drawing.Size(100, 20)
        Me.cmbWorkPlacePref.TabIndex = 16
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(10, 258)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(100, 15)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "都道府県："
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(10, 231)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 15)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "郵便番号："
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(10, 204)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 15)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "勤務先電話番号："
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(10, 152)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(100, 15)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "役職："
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(10, 74)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 15)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "部署："
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(10, 47)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(100, 15)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "勤務先名カナ："
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(10, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(100, 15)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "勤務先名："
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWorkPlacePost
        '
        Me.txtWorkPlacePost.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlacePost.Location = New System.Drawing.Point(116, 150)
        Me.txtWorkPlacePost.MaxLength = 60
        Me.txtWorkPlacePost.Multiline = True
        Me.txtWorkPlacePost.Name = "txtWorkPlacePost"
        Me.txtWorkPlacePost.Size = New System.Drawing.Size(270, 44)
        Me.txtWorkPlacePost.TabIndex = 12
        '
        'txtWorkPlaceUnit
        '
        Me.txtWorkPlaceUnit.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlaceUnit.Location = New System.Drawing.Point(116, 72)
        Me.txtWorkPlaceUnit.MaxLength = 100
        Me.txtWorkPlaceUnit.Multiline = True
        Me.txtWorkPlaceUnit.Name = "txtWorkPlaceUnit"
        Me.txtWorkPlaceUnit.Size = New System.Drawing.Size(270, 70)
        Me.txtWorkPlaceUnit.TabIndex = 11
        '
        'txtWorkPlaceAddress2
        '
        Me.txtWorkPlaceAddress2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlaceAddress2.Location = New System.Drawing.Point(116, 310)
        Me.txtWorkPlaceAddress2.MaxLength = 100
        Me.txtWorkPlaceAddress2.Name = "txtWorkPlaceAddress2"
        Me.txtWorkPlaceAddress2.Size = New System.Drawing.Size(270, 19)
        Me.txtWorkPlaceAddress2.TabIndex = 18
        '
        'txtWorkPlaceAddress1
        '
        Me.txtWorkPlaceAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlaceAddress1.Location = New System.Drawing.Point(116, 283)
        Me.txtWorkPlaceAddress1.MaxLength = 100
        Me.txtWorkPlaceAddress1.Name = "txtWorkPlaceAddress1"
        Me.txtWorkPlaceAddress1.Size = New System.Drawing.Size(270, 19)
        Me.txtWorkPlaceAddress1.TabIndex = 17
        '
        'txtWorkPlaceName
        '
        Me.txtWorkPlaceName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlaceName.Location = New System.Drawing.Point(116, 18)
        Me.txtWorkPlaceName.MaxLength = 30
        Me.txtWorkPlaceName.Name = "txtWorkPlaceName"
        Me.txtWorkPlaceName.Size = New System.Drawing.Size(270, 19)
        Me.txtWorkPlaceName.TabIndex = 9
        '
        'txtWorkPlaceKana
        '
        Me.txtWorkPlaceKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtWorkPlaceKana.Location = New System.Drawing.Point(116, 45)
        Me.txtWorkPlaceKana.MaxLength = 30
        Me.txtWorkPlaceKana.Name = "txtWorkPlaceKana"
        Me.txtWorkPlaceKana.Size = New System.Drawing.Size(270, 19)
        Me.txtWorkPlaceKana.TabIndex = 10
        '
        'ltbWorkPlaceTel
        '
        Me.ltbWorkPlaceTel.InputTextType = Dsr.Controls.LimitedTextBox.TextType.Number
        Me.ltbWorkPlaceTel.Location = New System.Drawing.Point(116, 202)
        Me.ltbWorkPlaceTel.ManualPattern = "0123456789-()"
        Me.ltbWorkPlaceTel.MaxLength = 15
        Me.ltbWorkPlaceTel.MaxValue = 32767
        Me.ltbWorkPlaceTel.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbWorkPlaceTel.MinValue = -32768
        Me.ltbWorkPlaceTel.Name = "ltbWorkPlaceTel"
        Me.ltbWorkPlaceTel.Size = New System.Drawing.Size(100, 19)
        Me.ltbWorkPlaceTel.TabIndex = 13
        '
        'ltbWorkPlaceZipcode
        '
        Me.ltbWorkPlaceZipcode.InputTextType = Dsr.Controls.LimitedTextBox.TextType.Number
        Me.ltbWorkPlaceZipcode.Location = New System.Drawing.Point(116, 229)
        Me.ltbWorkPlaceZipcode.ManualPattern = "0123456789-"
        Me.ltbWorkPlaceZipcode.MaxLength = 8
        Me.ltbWorkPlaceZipcode.MaxValue = 32767
        Me.ltbWorkPlaceZipcode.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbWorkPlaceZipcode.MinValue = -32768
        Me.ltbWorkPlaceZipcode.Name = "ltbWorkPlaceZipcode"
        Me.ltbWorkPlaceZipcode.Size = New System.Drawing.Size(100, 19)
        Me.ltbWorkPlaceZipcode.TabIndex = 14
        '
        'pnlBasic
        '
        Me.pnlBasic.Controls.Add(Me.txtTantouNames)
        Me.pnlBasic.Controls.Add(Me.btnSelectTantou)
        Me.pnlBasic.Controls.Add(Me.Label1)
        Me.pnlBasic.Controls.Add(Me.btnSearchAddress)
        Me.pnlBasic.Controls.Add(Me.Label38)
        Me.pnlBasic.Controls.Add(Me.Label5)
        Me.pnlBasic.Controls.Add(Me.cmbPref)
        Me.pnlBasic.Controls.Add(Me.Label3)
        Me.pnlBasic.Controls.Add(Me.Label6)
        Me.pnlBasic.Controls.Add(Me.cmbGroup)
        Me.pnlBasic.Controls.Add(Me.Label2)
        Me.pnlBasic.Controls.Add(Me.btnOpenUrl)
        Me.pnlBasic.Controls.Add(Me.Label7)
        Me.pnlBasic.Controls.Add(Me.btnSendMobileMail)
        Me.pnlBasic.Controls.Add(Me.Label4)
        Me.pnlBasic.Controls.Add(Me.btnSendMail)
        Me.pnlBasic.Controls.Add(Me.Label8)
        Me.pnlBasic.Controls.Add(Me.Label27)
        Me.pnlBasic.Controls.Add(Me.Label9)
        Me.pnlBasic.Controls.Add(Me.Label24)
        Me.pnlBasic.Controls.Add(Me.Label13)
        Me.pnlBasic.Controls.Add(Me.Label26)
        Me.pnlBasic.Controls.Add(Me.Label11)
        Me.pnlBasic.Controls.Add(Me.Label23)
        Me.pnlBasic.Controls.Add(Me.lblSpecialMaster1)
        Me.pnlBasic.Controls.Add(Me.Label25)
        Me.pnlBasic.Controls.Add(Me.Label10)
        Me.pnlBasic.Controls.Add(Me.Label22)
        Me.pnlBasic.Controls.Add(Me.Label15)
        Me.pnlBasic.Controls.Add(Me.ltbFax)
        Me.pnlBasic.Controls.Add(Me.Label12)
        Me.pnlBasic.Controls.Add(Me.ltbTel3)
        Me.pnlBasic.Controls.Add(Me.Label16)
        Me.pnlBasic.Controls.Add(Me.ltbTel2)
        Me.pnlBasic.Controls.Add(Me.Label17)
        Me.pnlBasic.Controls.Add(Me.ltbZipcode)
        Me.pnlBasic.Controls.Add(Me.lblSelectTantou)
        Me.pnlBasic.Controls.Add(Me.Label21)
        Me.pnlBasic.Controls.Add(Me.ltbTel1)
        Me.pnlBasic.Controls.Add(Me.Label18)
        Me.pnlBasic.Controls.Add(Me.dttBirthDate)
        Me.pnlBasic.Controls.Add(Me.Label19)
        Me.pnlBasic.Controls.Add(Me.cmbCustomerRyaku)
        Me.pnlBasic.Controls.Add(Me.ltbCustomerCode)
        Me.pnlBasic.Controls.Add(Me.Panel1)
        Me.pnlBasic.Controls.Add(Me.txtCustomerRyaku2)
        Me.pnlBasic.Controls.Add(Me.Panel2)
        Me.pnlBasic.Controls.Add(Me.txtCustomerKana)
        Me.pnlBasic.Controls.Add(Me.txtCustomerName)
        Me.pnlBasic.Controls.Add(Me.txtTel3Memo)
        Me.pnlBasic.Controls.Add(Me.txtAddress1)
        Me.pnlBasic.Controls.Add(Me.txtTel2Memo)
        Me.pnlBasic.Controls.Add(Me.txtAddress2)
        Me.pnlBasic.Controls.Add(Me.txtTel1Memo)
        Me.pnlBasic.Controls.Add(Me.txtMobileMail)
        Me.pnlBasic.Controls.Add(Me.txtMail)
        Me.pnlBasic.Controls.Add(Me.txtUrl)
        Me.pnlBasic.Controls.Add(Me.cmbJob)
        Me.pnlBasic.Controls.Add(Me.lblSpecialMaster2)
        Me.pnlBasic.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBasic.Location = New System.Drawing.Point(5, 5)
        Me.pnlBasic.Name = "pnlBasic"
        Me.pnlBasic.Size = New System.Drawing.Size(475, 598)
        Me.pnlBasic.TabIndex = 0
        '
        'txtTantouNames
        '
        Me.txtTantouNames.Location = New System.Drawing.Point(158, 572)
        Me.txtTantouNames.Name = "txtTantouNames"
        Me.txtTantouNames.ReadOnly = True
        Me.txtTantouNames.Size = New System.Drawing.Size(211, 19)
        Me.txtTantouNames.TabIndex = 57
        '
        'btnSelectTantou
        '
        Me.btnSelectTantou.Location = New System.Drawing.Point(375, 569)
        Me.btnSelectTantou.Name = "btnSelectTantou"
        Me.btnSelectTantou.Size = New System.Drawing.Size(60, 25)
        Me.btnSelectTantou.TabIndex = 56
        Me.btnSelectTantou.Text = "選択"
        Me.btnSelectTantou.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(308, 117)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(136, 12)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "（通知情報に表示されます）"
        '
        'lblSelectTantou
        '
        Me.lblSelectTantou.Location = New System.Drawing.Point(52, 574)
        Me.lblSelectTantou.Name = "lblSelectTantou"
        Me.lblSelectTantou.Size = New System.Drawing.Size(100, 15)
        Me.lblSelectTantou.TabIndex = 21
        Me.lblSelectTantou.Text = "担当者："
        Me.lblSelectTantou.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(489, 354)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(69, 15)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "関連ファイル："
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctbRegistDate
        '
        Me.ctbRegistDate.DateFormat = "yyyy年MM月dd日"
        Me.ctbRegistDate.Location = New System.Drawing.Point(564, 575)
        Me.ctbRegistDate.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbRegistDate.Name = "ctbRegistDate"
        Me.ctbRegistDate.Size = New System.Drawing.Size(135, 23)
        Me.ctbRegistDate.TabIndex = 5
        Me.ctbRegistDate.Value = Nothing
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(511, 580)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 12)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "登録日："
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uaAttachment
        '
        Me.uaAttachment.IconSize = New System.Drawing.Size(32, 32)
        Me.uaAttachment.Location = New System.Drawing.Point(489, 372)
        Me.uaAttachment.Name = "uaAttachment"
        Me.uaAttachment.ReadOnly = False
        Me.uaAttachment.Size = New System.Drawing.Size(486, 197)
        Me.uaAttachment.TabIndex = 3
        '
        'ucCustomerBasic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.ctbRegistDate)
        Me.Controls.Add(Me.uaAttachment)
        Me.Controls.Add(Me.gbWorkPlace)
        Me.Controls.Add(Me.pnlBasic)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label37)
        Me.Name = "ucCustomerBasic"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(1000, 608)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.gbWorkPlace.ResumeLayout(False)
        Me.gbWorkPlace.PerformLayout()
        Me.pnlBasic.ResumeLayout(False)
        Me.pnlBasic.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents lblSpecialMaster1 As System.Windows.Forms.Label
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents lblSpecialMaster2 As System.Windows.Forms.Label
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Private WithEvents rdoCustomerType1 As System.Windows.Forms.RadioButton
    Private WithEvents rdoCustomerType0 As System.Windows.Forms.RadioButton
    Private WithEvents ltbCustomerCode As Dsr.Controls.LimitedTextBox
    Private WithEvents txtCustomerKana As System.Windows.Forms.TextBox
    Private WithEvents txtCustomerRyaku2 As System.Windows.Forms.TextBox
    Private WithEvents cmbCustomerRyaku As System.Windows.Forms.ComboBox
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents rdoGender3 As System.Windows.Forms.RadioButton
    Private WithEvents rdoGender2 As System.Windows.Forms.RadioButton
    Private WithEvents rdoGender1 As System.Windows.Forms.RadioButton
    Private WithEvents dttBirthDate As Dsr.Controls.DateTimeTextBox
    Private WithEvents ltbTel1 As Dsr.Controls.LimitedTextBox
    Private WithEvents ltbTel2 As Dsr.Controls.LimitedTextBox
    Private WithEvents ltbTel3 As Dsr.Controls.LimitedTextBox
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Label24 As System.Windows.Forms.Label
    Private WithEvents txtTel1Memo As System.Windows.Forms.TextBox
    Private WithEvents txtTel2Memo As System.Windows.Forms.TextBox
    Private WithEvents txtTel3Memo As System.Windows.Forms.TextBox
    Private WithEvents Label25 As System.Windows.Forms.Label
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents Label27 As System.Windows.Forms.Label
    Private WithEvents ltbFax As Dsr.Controls.LimitedTextBox
    Private WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Private WithEvents btnSendMail As System.Windows.Forms.Button
    Private WithEvents txtMobileMail As System.Windows.Forms.TextBox
    Private WithEvents btnSendMobileMail As System.Windows.Forms.Button
    Private WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Private WithEvents ltbZipcode As Dsr.Controls.LimitedTextBox
    Private WithEvents cmbPref As System.Windows.Forms.ComboBox
    Private WithEvents btnSearchAddress As System.Windows.Forms.Button
    Private WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Private WithEvents cmbJob As System.Windows.Forms.ComboBox
    Private WithEvents txtMail As System.Windows.Forms.TextBox
    Private WithEvents txtUrl As System.Windows.Forms.TextBox
    Private WithEvents btnOpenUrl As System.Windows.Forms.Button
    Private WithEvents gbWorkPlace As System.Windows.Forms.GroupBox
    Private WithEvents Label36 As System.Windows.Forms.Label
    Private WithEvents Label35 As System.Windows.Forms.Label
    Private WithEvents Label34 As System.Windows.Forms.Label
    Private WithEvents Label33 As System.Windows.Forms.Label
    Private WithEvents Label32 As System.Windows.Forms.Label
    Private WithEvents Label31 As System.Windows.Forms.Label
    Private WithEvents Label30 As System.Windows.Forms.Label
    Private WithEvents Label29 As System.Windows.Forms.Label
    Private WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents btnWorkPlaceSearchAddress As System.Windows.Forms.Button
    Private WithEvents cmbWorkPlacePref As System.Windows.Forms.ComboBox
    Private WithEvents txtWorkPlacePost As System.Windows.Forms.TextBox
    Private WithEvents txtWorkPlaceUnit As System.Windows.Forms.TextBox
    Private WithEvents txtWorkPlaceName As System.Windows.Forms.TextBox
    Private WithEvents txtWorkPlaceKana As System.Windows.Forms.TextBox
    Private WithEvents ltbWorkPlaceTel As Dsr.Controls.LimitedTextBox
    Private WithEvents ltbWorkPlaceZipcode As Dsr.Controls.LimitedTextBox
    Private WithEvents txtWorkPlaceAddress2 As System.Windows.Forms.TextBox
    Private WithEvents txtWorkPlaceAddress1 As System.Windows.Forms.TextBox
    Private WithEvents pnlBasic As System.Windows.Forms.Panel
    Private WithEvents Label37 As System.Windows.Forms.Label
    Private WithEvents uaAttachment As ucAttachment
    Private WithEvents btnSelectTantou As System.Windows.Forms.Button
    Private WithEvents lblSelectTantou As System.Windows.Forms.Label
    Private WithEvents txtTantouNames As System.Windows.Forms.TextBox
    Private WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ctbRegistDate As Dsr.Controls.CalendarTextBox
    Private WithEvents Label14 As System.Windows.Forms.Label

End Class
