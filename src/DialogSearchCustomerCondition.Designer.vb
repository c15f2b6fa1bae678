<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSearchCustomerCondition
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlCondition = New System.Windows.Forms.Panel()
        Me.ctbBirthDay2 = New Fensavex.Controls.CalendarTextBox()
        Me.ctbRegistDateE = New Fensavex.Controls.CalendarTextBox()
        Me.ctbLastActionDateE = New Fensavex.Controls.CalendarTextBox()
        Me.ctbSpecialDay3E = New Fensavex.Controls.CalendarTextBox()
        Me.ctbSpecialDay2E = New Fensavex.Controls.CalendarTextBox()
        Me.ctbRegistDateS = New Fensavex.Controls.CalendarTextBox()
        Me.ctbSpecialDay1E = New Fensavex.Controls.CalendarTextBox()
        Me.ctbLastActionDateS = New Fensavex.Controls.CalendarTextBox()
        Me.ctbSpecialDay3S = New Fensavex.Controls.CalendarTextBox()
        Me.ctbSpecialDay2S = New Fensavex.Controls.CalendarTextBox()
        Me.ctbSpecialDay1S = New Fensavex.Controls.CalendarTextBox()
        Me.ctbBirthDay1 = New Fensavex.Controls.CalendarTextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbTantou = New System.Windows.Forms.ComboBox()
        Me.gbSales = New System.Windows.Forms.GroupBox()
        Me.ltbSalesTotalE = New Fensavex.Controls.LimitedTextBox()
        Me.ltbSalesTotalS = New Fensavex.Controls.LimitedTextBox()
        Me.ltbSalesCountE = New Fensavex.Controls.LimitedTextBox()
        Me.ltbSalesCountS = New Fensavex.Controls.LimitedTextBox()
        Me.dttSalesDateE = New Fensavex.Controls.DateTimeTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dttSalesDateS = New Fensavex.Controls.DateTimeTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkLastSalesDate = New System.Windows.Forms.CheckBox()
        Me.chkGender3 = New System.Windows.Forms.CheckBox()
        Me.chkCustomerType2 = New System.Windows.Forms.CheckBox()
        Me.chkGender2 = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.chkCustomerType1 = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkGender1 = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCustomerRyaku2 = New System.Windows.Forms.TextBox()
        Me.txtCustomerCode = New System.Windows.Forms.TextBox()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.txtCustomerKana = New System.Windows.Forms.TextBox()
        Me.btnSearchPref = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTel1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTel2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtTel3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMemo3 = New System.Windows.Forms.TextBox()
        Me.lblSpecialMemo3 = New System.Windows.Forms.Label()
        Me.txtMemo2 = New System.Windows.Forms.TextBox()
        Me.lblSpecialMemo2 = New System.Windows.Forms.Label()
        Me.txtSpecialText5 = New System.Windows.Forms.TextBox()
        Me.txtSpecialText4 = New System.Windows.Forms.TextBox()
        Me.txtSpecialText3 = New System.Windows.Forms.TextBox()
        Me.txtSpecialText2 = New System.Windows.Forms.TextBox()
        Me.txtSpecialText1 = New System.Windows.Forms.TextBox()
        Me.txtMemo1 = New System.Windows.Forms.TextBox()
        Me.lblSpecialMemo1 = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtMobileMail = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSpecialText5 = New System.Windows.Forms.Label()
        Me.lblSpecialDay3 = New System.Windows.Forms.Label()
        Me.lblSpecialText4 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblSpecialText3 = New System.Windows.Forms.Label()
        Me.lblSpecialDay2 = New System.Windows.Forms.Label()
        Me.lblSpecialText2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSpecialText1 = New System.Windows.Forms.Label()
        Me.lblSpecialDay1 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtZipcode = New System.Windows.Forms.TextBox()
        Me.lblSpecialMaster2 = New System.Windows.Forms.Label()
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblSpecialMaster1 = New System.Windows.Forms.Label()
        Me.cmbJob = New System.Windows.Forms.ComboBox()
        Me.cmbPref = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.chkShowAll = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlCondition.SuspendLayout()
        Me.gbSales.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCondition
        '
        Me.pnlCondition.AutoScroll = True
        Me.pnlCondition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCondition.Controls.Add(Me.ctbBirthDay2)
        Me.pnlCondition.Controls.Add(Me.ctbRegistDateE)
        Me.pnlCondition.Controls.Add(Me.ctbLastActionDateE)
        Me.pnlCondition.Controls.Add(Me.ctbSpecialDay3E)
        Me.pnlCondition.Controls.Add(Me.ctbSpecialDay2E)
        Me.pnlCondition.Controls.Add(Me.ctbRegistDateS)
        Me.pnlCondition.Controls.Add(Me.ctbSpecialDay1E)
        Me.pnlCondition.Controls.Add(Me.ctbLastActionDateS)
        Me.pnlCondition.Controls.Add(Me.ctbSpecialDay3S)
        Me.pnlCondition.Controls.Add(Me.ctbSpecialDay2S)
        Me.pnlCondition.Controls.Add(Me.ctbSpecialDay1S)
        Me.pnlCondition.Controls.Add(Me.ctbBirthDay1)
        Me.pnlCondition.Controls.Add(Me.Label28)
        Me.pnlCondition.Controls.Add(Me.Label26)
        Me.pnlCondition.Controls.Add(Me.cmbTantou)
        Me.pnlCondition.Controls.Add(Me.gbSales)
        Me.pnlCondition.Controls.Add(Me.chkGender3)
        Me.pnlCondition.Controls.Add(Me.chkCustomerType2)
        Me.pnlCondition.Controls.Add(Me.chkGender2)
        Me.pnlCondition.Controls.Add(Me.Label32)
        Me.pnlCondition.Controls.Add(Me.chkCustomerType1)
        Me.pnlCondition.Controls.Add(Me.Label17)
        Me.pnlCondition.Controls.Add(Me.chkGender1)
        Me.pnlCondition.Controls.Add(Me.Label44)
        Me.pnlCondition.Controls.Add(Me.Label42)
        Me.pnlCondition.Controls.Add(Me.Label40)
        Me.pnlCondition.Controls.Add(Me.Label29)
        Me.pnlCondition.Controls.Add(Me.Label18)
        Me.pnlCondition.Controls.Add(Me.Label45)
        Me.pnlCondition.Controls.Add(Me.Label1)
        Me.pnlCondition.Controls.Add(Me.txtCustomerRyaku2)
        Me.pnlCondition.Controls.Add(Me.txtCustomerCode)
        Me.pnlCondition.Controls.Add(Me.txtCustomerName)
        Me.pnlCondition.Controls.Add(Me.txtCustomerKana)
        Me.pnlCondition.Controls.Add(Me.btnSearchPref)
        Me.pnlCondition.Controls.Add(Me.Label7)
        Me.pnlCondition.Controls.Add(Me.txtTel1)
        Me.pnlCondition.Controls.Add(Me.Label15)
        Me.pnlCondition.Controls.Add(Me.txtTel2)
        Me.pnlCondition.Controls.Add(Me.Label11)
        Me.pnlCondition.Controls.Add(Me.Label19)
        Me.pnlCondition.Controls.Add(Me.Label16)
        Me.pnlCondition.Controls.Add(Me.Label9)
        Me.pnlCondition.Controls.Add(Me.txtFax)
        Me.pnlCondition.Controls.Add(Me.txtTel3)
        Me.pnlCondition.Controls.Add(Me.Label8)
        Me.pnlCondition.Controls.Add(Me.Label38)
        Me.pnlCondition.Controls.Add(Me.Label2)
        Me.pnlCondition.Controls.Add(Me.Label5)
        Me.pnlCondition.Controls.Add(Me.txtMemo3)
        Me.pnlCondition.Controls.Add(Me.lblSpecialMemo3)
        Me.pnlCondition.Controls.Add(Me.txtMemo2)
        Me.pnlCondition.Controls.Add(Me.lblSpecialMemo2)
        Me.pnlCondition.Controls.Add(Me.txtSpecialText5)
        Me.pnlCondition.Controls.Add(Me.txtSpecialText4)
        Me.pnlCondition.Controls.Add(Me.txtSpecialText3)
        Me.pnlCondition.Controls.Add(Me.txtSpecialText2)
        Me.pnlCondition.Controls.Add(Me.txtSpecialText1)
        Me.pnlCondition.Controls.Add(Me.txtMemo1)
        Me.pnlCondition.Controls.Add(Me.lblSpecialMemo1)
        Me.pnlCondition.Controls.Add(Me.txtURL)
        Me.pnlCondition.Controls.Add(Me.Label30)
        Me.pnlCondition.Controls.Add(Me.txtMobileMail)
        Me.pnlCondition.Controls.Add(Me.Label31)
        Me.pnlCondition.Controls.Add(Me.Label27)
        Me.pnlCondition.Controls.Add(Me.Label4)
        Me.pnlCondition.Controls.Add(Me.lblSpecialText5)
        Me.pnlCondition.Controls.Add(Me.lblSpecialDay3)
        Me.pnlCondition.Controls.Add(Me.lblSpecialText4)
        Me.pnlCondition.Controls.Add(Me.txtEmail)
        Me.pnlCondition.Controls.Add(Me.lblSpecialText3)
        Me.pnlCondition.Controls.Add(Me.lblSpecialDay2)
        Me.pnlCondition.Controls.Add(Me.lblSpecialText2)
        Me.pnlCondition.Controls.Add(Me.Label6)
        Me.pnlCondition.Controls.Add(Me.lblSpecialText1)
        Me.pnlCondition.Controls.Add(Me.lblSpecialDay1)
        Me.pnlCondition.Controls.Add(Me.txtAddress2)
        Me.pnlCondition.Controls.Add(Me.Label3)
        Me.pnlCondition.Controls.Add(Me.txtAddress1)
        Me.pnlCondition.Controls.Add(Me.txtZipcode)
        Me.pnlCondition.Controls.Add(Me.lblSpecialMaster2)
        Me.pnlCondition.Controls.Add(Me.cmbGroup)
        Me.pnlCondition.Controls.Add(Me.Label10)
        Me.pnlCondition.Controls.Add(Me.lblSpecialMaster1)
        Me.pnlCondition.Controls.Add(Me.cmbJob)
        Me.pnlCondition.Controls.Add(Me.cmbPref)
        Me.pnlCondition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCondition.Location = New System.Drawing.Point(0, 0)
        Me.pnlCondition.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlCondition.Name = "pnlCondition"
        Me.pnlCondition.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlCondition.Size = New System.Drawing.Size(399, 945)
        Me.pnlCondition.TabIndex = 0
        '
        'ctbBirthDay2
        '
        Me.ctbBirthDay2.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbBirthDay2.DateFormat = "yyyy/MM/dd"
        Me.ctbBirthDay2.Location = New System.Drawing.Point(262, 143)
        Me.ctbBirthDay2.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbBirthDay2.Name = "ctbBirthDay2"
        Me.ctbBirthDay2.Size = New System.Drawing.Size(105, 23)
        Me.ctbBirthDay2.TabIndex = 18
        Me.ctbBirthDay2.Value = Nothing
        '
        'ctbRegistDateE
        '
        Me.ctbRegistDateE.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbRegistDateE.DateFormat = "yyyy/MM/dd"
        Me.ctbRegistDateE.Location = New System.Drawing.Point(262, 476)
        Me.ctbRegistDateE.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbRegistDateE.Name = "ctbRegistDateE"
        Me.ctbRegistDateE.Size = New System.Drawing.Size(105, 23)
        Me.ctbRegistDateE.TabIndex = 80
        Me.ctbRegistDateE.Value = Nothing
        '
        'ctbLastActionDateE
        '
        Me.ctbLastActionDateE.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbLastActionDateE.DateFormat = "yyyy/MM/dd"
        Me.ctbLastActionDateE.Location = New System.Drawing.Point(262, 785)
        Me.ctbLastActionDateE.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbLastActionDateE.Name = "ctbLastActionDateE"
        Me.ctbLastActionDateE.Size = New System.Drawing.Size(105, 23)
        Me.ctbLastActionDateE.TabIndex = 80
        Me.ctbLastActionDateE.Value = Nothing
        '
        'ctbSpecialDay3E
        '
        Me.ctbSpecialDay3E.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbSpecialDay3E.DateFormat = "yyyy/MM/dd"
        Me.ctbSpecialDay3E.Location = New System.Drawing.Point(262, 620)
        Me.ctbSpecialDay3E.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbSpecialDay3E.Name = "ctbSpecialDay3E"
        Me.ctbSpecialDay3E.Size = New System.Drawing.Size(105, 23)
        Me.ctbSpecialDay3E.TabIndex = 63
        Me.ctbSpecialDay3E.Value = Nothing
        '
        'ctbSpecialDay2E
        '
        Me.ctbSpecialDay2E.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbSpecialDay2E.DateFormat = "yyyy/MM/dd"
        Me.ctbSpecialDay2E.Location = New System.Drawing.Point(262, 595)
        Me.ctbSpecialDay2E.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbSpecialDay2E.Name = "ctbSpecialDay2E"
        Me.ctbSpecialDay2E.Size = New System.Drawing.Size(105, 23)
        Me.ctbSpecialDay2E.TabIndex = 59
        Me.ctbSpecialDay2E.Value = Nothing
        '
        'ctbRegistDateS
        '
        Me.ctbRegistDateS.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbRegistDateS.DateFormat = "yyyy/MM/dd"
        Me.ctbRegistDateS.Location = New System.Drawing.Point(130, 476)
        Me.ctbRegistDateS.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbRegistDateS.Name = "ctbRegistDateS"
        Me.ctbRegistDateS.Size = New System.Drawing.Size(105, 23)
        Me.ctbRegistDateS.TabIndex = 78
        Me.ctbRegistDateS.Value = Nothing
        '
        'ctbSpecialDay1E
        '
        Me.ctbSpecialDay1E.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbSpecialDay1E.DateFormat = "yyyy/MM/dd"
        Me.ctbSpecialDay1E.Location = New System.Drawing.Point(262, 570)
        Me.ctbSpecialDay1E.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbSpecialDay1E.Name = "ctbSpecialDay1E"
        Me.ctbSpecialDay1E.Size = New System.Drawing.Size(105, 23)
        Me.ctbSpecialDay1E.TabIndex = 55
        Me.ctbSpecialDay1E.Value = Nothing
        '
        'ctbLastActionDateS
        '
        Me.ctbLastActionDateS.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbLastActionDateS.DateFormat = "yyyy/MM/dd"
        Me.ctbLastActionDateS.Location = New System.Drawing.Point(130, 785)
        Me.ctbLastActionDateS.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbLastActionDateS.Name = "ctbLastActionDateS"
        Me.ctbLastActionDateS.Size = New System.Drawing.Size(105, 23)
        Me.ctbLastActionDateS.TabIndex = 78
        Me.ctbLastActionDateS.Value = Nothing
        '
        'ctbSpecialDay3S
        '
        Me.ctbSpecialDay3S.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbSpecialDay3S.DateFormat = "yyyy/MM/dd"
        Me.ctbSpecialDay3S.Location = New System.Drawing.Point(130, 620)
        Me.ctbSpecialDay3S.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbSpecialDay3S.Name = "ctbSpecialDay3S"
        Me.ctbSpecialDay3S.Size = New System.Drawing.Size(105, 23)
        Me.ctbSpecialDay3S.TabIndex = 61
        Me.ctbSpecialDay3S.Value = Nothing
        '
        'ctbSpecialDay2S
        '
        Me.ctbSpecialDay2S.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbSpecialDay2S.DateFormat = "yyyy/MM/dd"
        Me.ctbSpecialDay2S.Location = New System.Drawing.Point(130, 595)
        Me.ctbSpecialDay2S.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbSpecialDay2S.Name = "ctbSpecialDay2S"
        Me.ctbSpecialDay2S.Size = New System.Drawing.Size(105, 23)
        Me.ctbSpecialDay2S.TabIndex = 57
        Me.ctbSpecialDay2S.Value = Nothing
        '
        'ctbSpecialDay1S
        '
        Me.ctbSpecialDay1S.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbSpecialDay1S.DateFormat = "yyyy/MM/dd"
        Me.ctbSpecialDay1S.Location = New System.Drawing.Point(130, 570)
        Me.ctbSpecialDay1S.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbSpecialDay1S.Name = "ctbSpecialDay1S"
        Me.ctbSpecialDay1S.Size = New System.Drawing.Size(105, 23)
        Me.ctbSpecialDay1S.TabIndex = 53
        Me.ctbSpecialDay1S.Value = Nothing
        '
        'ctbBirthDay1
        '
        Me.ctbBirthDay1.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbBirthDay1.DateFormat = "yyyy/MM/dd"
        Me.ctbBirthDay1.Location = New System.Drawing.Point(130, 143)
        Me.ctbBirthDay1.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbBirthDay1.Name = "ctbBirthDay1"
        Me.ctbBirthDay1.Size = New System.Drawing.Size(105, 23)
        Me.ctbBirthDay1.TabIndex = 16
        Me.ctbBirthDay1.Value = Nothing
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(268, 766)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 12)
        Me.Label28.TabIndex = 76
        Me.Label28.Text = "を含む"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(77, 766)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 12)
        Me.Label26.TabIndex = 74
        Me.Label26.Text = "担当者："
        '
        'cmbTantou
        '
        Me.cmbTantou.DisplayMember = "Name"
        Me.cmbTantou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTantou.FormattingEnabled = True
        Me.cmbTantou.Location = New System.Drawing.Point(130, 762)
        Me.cmbTantou.Name = "cmbTantou"
        Me.cmbTantou.Size = New System.Drawing.Size(130, 20)
        Me.cmbTantou.TabIndex = 75
        Me.cmbTantou.ValueMember = "Id"
        '
        'gbSales
        '
        Me.gbSales.Controls.Add(Me.ltbSalesTotalE)
        Me.gbSales.Controls.Add(Me.ltbSalesTotalS)
        Me.gbSales.Controls.Add(Me.ltbSalesCountE)
        Me.gbSales.Controls.Add(Me.ltbSalesCountS)
        Me.gbSales.Controls.Add(Me.dttSalesDateE)
        Me.gbSales.Controls.Add(Me.Label24)
        Me.gbSales.Controls.Add(Me.dttSalesDateS)
        Me.gbSales.Controls.Add(Me.Label23)
        Me.gbSales.Controls.Add(Me.Label21)
        Me.gbSales.Controls.Add(Me.Label20)
        Me.gbSales.Controls.Add(Me.Label13)
        Me.gbSales.Controls.Add(Me.Label25)
        Me.gbSales.Controls.Add(Me.Label22)
        Me.gbSales.Controls.Add(Me.Label14)
        Me.gbSales.Controls.Add(Me.Label12)
        Me.gbSales.Controls.Add(Me.chkLastSalesDate)
        Me.gbSales.Location = New System.Drawing.Point(8, 811)
        Me.gbSales.Name = "gbSales"
        Me.gbSales.Size = New System.Drawing.Size(353, 122)
        Me.gbSales.TabIndex = 81
        Me.gbSales.TabStop = False
        Me.gbSales.Text = "購買履歴"
        '
        'ltbSalesTotalE
        '
        Me.ltbSalesTotalE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbSalesTotalE.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.Number
        Me.ltbSalesTotalE.Location = New System.Drawing.Point(196, 66)
        Me.ltbSalesTotalE.MaxLength = 10
        Me.ltbSalesTotalE.MaxValue = 999999999
        Me.ltbSalesTotalE.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbSalesTotalE.MinValue = -999999999
        Me.ltbSalesTotalE.Name = "ltbSalesTotalE"
        Me.ltbSalesTotalE.Size = New System.Drawing.Size(80, 19)
        Me.ltbSalesTotalE.TabIndex = 12
        Me.ltbSalesTotalE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ltbSalesTotalS
        '
        Me.ltbSalesTotalS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbSalesTotalS.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.Number
        Me.ltbSalesTotalS.Location = New System.Drawing.Point(99, 66)
        Me.ltbSalesTotalS.MaxLength = 10
        Me.ltbSalesTotalS.MaxValue = 999999999
        Me.ltbSalesTotalS.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbSalesTotalS.MinValue = -999999999
        Me.ltbSalesTotalS.Name = "ltbSalesTotalS"
        Me.ltbSalesTotalS.Size = New System.Drawing.Size(80, 19)
        Me.ltbSalesTotalS.TabIndex = 10
        Me.ltbSalesTotalS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ltbSalesCountE
        '
        Me.ltbSalesCountE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbSalesCountE.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.Number
        Me.ltbSalesCountE.Location = New System.Drawing.Point(196, 44)
        Me.ltbSalesCountE.MaxLength = 10
        Me.ltbSalesCountE.MaxValue = 999999999
        Me.ltbSalesCountE.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbSalesCountE.MinValue = -999999999
        Me.ltbSalesCountE.Name = "ltbSalesCountE"
        Me.ltbSalesCountE.Size = New System.Drawing.Size(80, 19)
        Me.ltbSalesCountE.TabIndex = 7
        Me.ltbSalesCountE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ltbSalesCountS
        '
        Me.ltbSalesCountS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbSalesCountS.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.Number
        Me.ltbSalesCountS.Location = New System.Drawing.Point(99, 44)
        Me.ltbSalesCountS.MaxLength = 10
        Me.ltbSalesCountS.MaxValue = 999999999
        Me.ltbSalesCountS.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbSalesCountS.MinValue = -999999999
        Me.ltbSalesCountS.Name = "ltbSalesCountS"
        Me.ltbSalesCountS.Size = New System.Drawing.Size(80, 19)
        Me.ltbSalesCountS.TabIndex = 5
        Me.ltbSalesCountS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dttSalesDateE
        '
        Me.dttSalesDateE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSalesDateE.Location = New System.Drawing.Point(226, 19)
        Me.dttSalesDateE.MaskedFormat = "yyyy/MM/dd"
        Me.dttSalesDateE.Name = "dttSalesDateE"
        Me.dttSalesDateE.ReadOnly = False
        Me.dttSalesDateE.Size = New System.Drawing.Size(110, 23)
        Me.dttSalesDateE.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(276, 69)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "円"
        '
        'dttSalesDateS
        '
        Me.dttSalesDateS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSalesDateS.Location = New System.Drawing.Point(99, 19)
        Me.dttSalesDateS.MaskedFormat = "yyyy/MM/dd"
        Me.dttSalesDateS.Name = "dttSalesDateS"
        Me.dttSalesDateS.ReadOnly = False
        Me.dttSalesDateS.Size = New System.Drawing.Size(110, 23)
        Me.dttSalesDateS.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(179, 69)
        Me.Label23.Margin = New System.Windows.Forms.Padding(5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 12)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "～"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(276, 47)
        Me.Label21.Margin = New System.Windows.Forms.Padding(5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "回"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(179, 47)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "～"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(209, 24)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "～"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(16, 91)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(293, 12)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "売上回数と合計売上額は売上日の範囲内で集計されます。"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(16, 69)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 12)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "合計売上金額："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(40, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "売上回数："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(52, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "売上日："
        '
        'chkLastSalesDate
        '
        Me.chkLastSalesDate.AutoSize = True
        Me.chkLastSalesDate.ForeColor = System.Drawing.Color.DarkGray
        Me.chkLastSalesDate.Location = New System.Drawing.Point(10, 23)
        Me.chkLastSalesDate.Name = "chkLastSalesDate"
        Me.chkLastSalesDate.Size = New System.Drawing.Size(48, 16)
        Me.chkLastSalesDate.TabIndex = 15
        Me.chkLastSalesDate.Text = "最終"
        Me.chkLastSalesDate.UseVisualStyleBackColor = True
        '
        'chkGender3
        '
        Me.chkGender3.AutoSize = True
        Me.chkGender3.Checked = True
        Me.chkGender3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGender3.Location = New System.Drawing.Point(238, 123)
        Me.chkGender3.Name = "chkGender3"
        Me.chkGender3.Size = New System.Drawing.Size(55, 16)
        Me.chkGender3.TabIndex = 14
        Me.chkGender3.Text = "その他"
        Me.chkGender3.UseVisualStyleBackColor = True
        '
        'chkCustomerType2
        '
        Me.chkCustomerType2.AutoSize = True
        Me.chkCustomerType2.Checked = True
        Me.chkCustomerType2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCustomerType2.Location = New System.Drawing.Point(184, 9)
        Me.chkCustomerType2.Name = "chkCustomerType2"
        Me.chkCustomerType2.Size = New System.Drawing.Size(48, 16)
        Me.chkCustomerType2.TabIndex = 2
        Me.chkCustomerType2.Text = "法人"
        Me.chkCustomerType2.UseVisualStyleBackColor = True
        '
        'chkGender2
        '
        Me.chkGender2.AutoSize = True
        Me.chkGender2.Checked = True
        Me.chkGender2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGender2.Location = New System.Drawing.Point(184, 123)
        Me.chkGender2.Name = "chkGender2"
        Me.chkGender2.Size = New System.Drawing.Size(48, 16)
        Me.chkGender2.TabIndex = 13
        Me.chkGender2.Text = "女性"
        Me.chkGender2.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(240, 481)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 12)
        Me.Label32.TabIndex = 79
        Me.Label32.Text = "～"
        '
        'chkCustomerType1
        '
        Me.chkCustomerType1.AutoSize = True
        Me.chkCustomerType1.Checked = True
        Me.chkCustomerType1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCustomerType1.Location = New System.Drawing.Point(130, 9)
        Me.chkCustomerType1.Name = "chkCustomerType1"
        Me.chkCustomerType1.Size = New System.Drawing.Size(48, 16)
        Me.chkCustomerType1.TabIndex = 1
        Me.chkCustomerType1.Text = "個人"
        Me.chkCustomerType1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(240, 790)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 12)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "～"
        '
        'chkGender1
        '
        Me.chkGender1.AutoSize = True
        Me.chkGender1.Checked = True
        Me.chkGender1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGender1.Location = New System.Drawing.Point(130, 123)
        Me.chkGender1.Name = "chkGender1"
        Me.chkGender1.Size = New System.Drawing.Size(48, 16)
        Me.chkGender1.TabIndex = 12
        Me.chkGender1.Text = "男性"
        Me.chkGender1.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(240, 625)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(17, 12)
        Me.Label44.TabIndex = 62
        Me.Label44.Text = "～"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(240, 600)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 12)
        Me.Label42.TabIndex = 58
        Me.Label42.Text = "～"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(240, 575)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 54
        Me.Label40.Text = "～"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(240, 148)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 17
        Me.Label29.Text = "～"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(65, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 12)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "顧客番号："
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(89, 101)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(35, 12)
        Me.Label45.TabIndex = 9
        Me.Label45.Text = "略名："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(77, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "顧客名："
        '
        'txtCustomerRyaku2
        '
        Me.txtCustomerRyaku2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerRyaku2.Location = New System.Drawing.Point(130, 98)
        Me.txtCustomerRyaku2.MaxLength = 30
        Me.txtCustomerRyaku2.Name = "txtCustomerRyaku2"
        Me.txtCustomerRyaku2.Size = New System.Drawing.Size(229, 19)
        Me.txtCustomerRyaku2.TabIndex = 10
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCustomerCode.Location = New System.Drawing.Point(130, 30)
        Me.txtCustomerCode.MaxLength = 10
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.Size = New System.Drawing.Size(229, 19)
        Me.txtCustomerCode.TabIndex = 4
        '
        'txtCustomerName
        '
        Me.txtCustomerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerName.Location = New System.Drawing.Point(130, 52)
        Me.txtCustomerName.MaxLength = 30
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(229, 19)
        Me.txtCustomerName.TabIndex = 6
        '
        'txtCustomerKana
        '
        Me.txtCustomerKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtCustomerKana.Location = New System.Drawing.Point(130, 75)
        Me.txtCustomerKana.MaxLength = 30
        Me.txtCustomerKana.Name = "txtCustomerKana"
        Me.txtCustomerKana.Size = New System.Drawing.Size(229, 19)
        Me.txtCustomerKana.TabIndex = 8
        '
        'btnSearchPref
        '
        Me.btnSearchPref.Location = New System.Drawing.Point(236, 357)
        Me.btnSearchPref.Name = "btnSearchPref"
        Me.btnSearchPref.Size = New System.Drawing.Size(99, 43)
        Me.btnSearchPref.TabIndex = 37
        Me.btnSearchPref.TabStop = False
        Me.btnSearchPref.Text = "郵便番号から" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "住所を検索"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(57, 172)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 12)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "電話番号１："
        '
        'txtTel1
        '
        Me.txtTel1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel1.Location = New System.Drawing.Point(130, 169)
        Me.txtTel1.MaxLength = 15
        Me.txtTel1.Name = "txtTel1"
        Me.txtTel1.Size = New System.Drawing.Size(229, 19)
        Me.txtTel1.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(57, 195)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 12)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "電話番号２："
        '
        'txtTel2
        '
        Me.txtTel2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel2.Location = New System.Drawing.Point(130, 192)
        Me.txtTel2.MaxLength = 15
        Me.txtTel2.Name = "txtTel2"
        Me.txtTel2.Size = New System.Drawing.Size(229, 19)
        Me.txtTel2.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(81, 432)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 12)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "住所２："
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(67, 241)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 12)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "FAX番号："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(57, 218)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 12)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "電話番号３："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(81, 409)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 12)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "住所１："
        '
        'txtFax
        '
        Me.txtFax.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFax.Location = New System.Drawing.Point(130, 238)
        Me.txtFax.MaxLength = 15
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(229, 19)
        Me.txtFax.TabIndex = 26
        '
        'txtTel3
        '
        Me.txtTel3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel3.Location = New System.Drawing.Point(130, 215)
        Me.txtTel3.MaxLength = 15
        Me.txtTel3.Name = "txtTel3"
        Me.txtTel3.Size = New System.Drawing.Size(229, 19)
        Me.txtTel3.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(65, 360)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "郵便番号："
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(65, 11)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 12)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "顧客種別："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(94, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "カナ："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(89, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "性別："
        '
        'txtMemo3
        '
        Me.txtMemo3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo3.Location = New System.Drawing.Point(130, 548)
        Me.txtMemo3.MaxLength = 100
        Me.txtMemo3.Name = "txtMemo3"
        Me.txtMemo3.Size = New System.Drawing.Size(229, 19)
        Me.txtMemo3.TabIndex = 51
        '
        'lblSpecialMemo3
        '
        Me.lblSpecialMemo3.Location = New System.Drawing.Point(5, 548)
        Me.lblSpecialMemo3.Name = "lblSpecialMemo3"
        Me.lblSpecialMemo3.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialMemo3.TabIndex = 50
        Me.lblSpecialMemo3.Text = "メモ３："
        Me.lblSpecialMemo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMemo2
        '
        Me.txtMemo2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo2.Location = New System.Drawing.Point(130, 525)
        Me.txtMemo2.MaxLength = 100
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Size = New System.Drawing.Size(229, 19)
        Me.txtMemo2.TabIndex = 49
        '
        'lblSpecialMemo2
        '
        Me.lblSpecialMemo2.Location = New System.Drawing.Point(5, 525)
        Me.lblSpecialMemo2.Name = "lblSpecialMemo2"
        Me.lblSpecialMemo2.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialMemo2.TabIndex = 48
        Me.lblSpecialMemo2.Text = "メモ２："
        Me.lblSpecialMemo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialText5
        '
        Me.txtSpecialText5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText5.Location = New System.Drawing.Point(130, 739)
        Me.txtSpecialText5.MaxLength = 100
        Me.txtSpecialText5.Name = "txtSpecialText5"
        Me.txtSpecialText5.Size = New System.Drawing.Size(229, 19)
        Me.txtSpecialText5.TabIndex = 73
        '
        'txtSpecialText4
        '
        Me.txtSpecialText4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText4.Location = New System.Drawing.Point(130, 716)
        Me.txtSpecialText4.MaxLength = 100
        Me.txtSpecialText4.Name = "txtSpecialText4"
        Me.txtSpecialText4.Size = New System.Drawing.Size(229, 19)
        Me.txtSpecialText4.TabIndex = 71
        '
        'txtSpecialText3
        '
        Me.txtSpecialText3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText3.Location = New System.Drawing.Point(130, 693)
        Me.txtSpecialText3.MaxLength = 100
        Me.txtSpecialText3.Name = "txtSpecialText3"
        Me.txtSpecialText3.Size = New System.Drawing.Size(229, 19)
        Me.txtSpecialText3.TabIndex = 69
        '
        'txtSpecialText2
        '
        Me.txtSpecialText2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText2.Location = New System.Drawing.Point(130, 670)
        Me.txtSpecialText2.MaxLength = 100
        Me.txtSpecialText2.Name = "txtSpecialText2"
        Me.txtSpecialText2.Size = New System.Drawing.Size(229, 19)
        Me.txtSpecialText2.TabIndex = 67
        '
        'txtSpecialText1
        '
        Me.txtSpecialText1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText1.Location = New System.Drawing.Point(130, 647)
        Me.txtSpecialText1.MaxLength = 100
        Me.txtSpecialText1.Name = "txtSpecialText1"
        Me.txtSpecialText1.Size = New System.Drawing.Size(229, 19)
        Me.txtSpecialText1.TabIndex = 65
        '
        'txtMemo1
        '
        Me.txtMemo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo1.Location = New System.Drawing.Point(130, 502)
        Me.txtMemo1.MaxLength = 100
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Size = New System.Drawing.Size(229, 19)
        Me.txtMemo1.TabIndex = 47
        '
        'lblSpecialMemo1
        '
        Me.lblSpecialMemo1.Location = New System.Drawing.Point(5, 502)
        Me.lblSpecialMemo1.Name = "lblSpecialMemo1"
        Me.lblSpecialMemo1.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialMemo1.TabIndex = 46
        Me.lblSpecialMemo1.Text = "メモ１："
        Me.lblSpecialMemo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtURL
        '
        Me.txtURL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtURL.Location = New System.Drawing.Point(130, 454)
        Me.txtURL.MaxLength = 100
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(229, 19)
        Me.txtURL.TabIndex = 45
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(91, 457)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 12)
        Me.Label30.TabIndex = 44
        Me.Label30.Text = "URL："
        '
        'txtMobileMail
        '
        Me.txtMobileMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMobileMail.Location = New System.Drawing.Point(130, 284)
        Me.txtMobileMail.MaxLength = 50
        Me.txtMobileMail.Name = "txtMobileMail"
        Me.txtMobileMail.Size = New System.Drawing.Size(229, 19)
        Me.txtMobileMail.TabIndex = 30
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(5, 478)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(119, 19)
        Me.Label31.TabIndex = 77
        Me.Label31.Text = "登録日："
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(25, 287)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(99, 12)
        Me.Label27.TabIndex = 29
        Me.Label27.Text = "携帯メールアドレス："
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 787)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 19)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "最終記録日："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpecialText5
        '
        Me.lblSpecialText5.Location = New System.Drawing.Point(5, 739)
        Me.lblSpecialText5.Name = "lblSpecialText5"
        Me.lblSpecialText5.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialText5.TabIndex = 72
        Me.lblSpecialText5.Text = "自由入力欄5："
        Me.lblSpecialText5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpecialDay3
        '
        Me.lblSpecialDay3.Location = New System.Drawing.Point(5, 622)
        Me.lblSpecialDay3.Name = "lblSpecialDay3"
        Me.lblSpecialDay3.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialDay3.TabIndex = 60
        Me.lblSpecialDay3.Text = "日付項目３："
        Me.lblSpecialDay3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpecialText4
        '
        Me.lblSpecialText4.Location = New System.Drawing.Point(5, 716)
        Me.lblSpecialText4.Name = "lblSpecialText4"
        Me.lblSpecialText4.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialText4.TabIndex = 70
        Me.lblSpecialText4.Text = "自由入力欄4："
        Me.lblSpecialText4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEmail.Location = New System.Drawing.Point(130, 261)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(229, 19)
        Me.txtEmail.TabIndex = 28
        '
        'lblSpecialText3
        '
        Me.lblSpecialText3.Location = New System.Drawing.Point(5, 693)
        Me.lblSpecialText3.Name = "lblSpecialText3"
        Me.lblSpecialText3.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialText3.TabIndex = 68
        Me.lblSpecialText3.Text = "自由入力欄3："
        Me.lblSpecialText3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpecialDay2
        '
        Me.lblSpecialDay2.Location = New System.Drawing.Point(5, 597)
        Me.lblSpecialDay2.Name = "lblSpecialDay2"
        Me.lblSpecialDay2.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialDay2.TabIndex = 56
        Me.lblSpecialDay2.Text = "日付項目２："
        Me.lblSpecialDay2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpecialText2
        '
        Me.lblSpecialText2.Location = New System.Drawing.Point(5, 670)
        Me.lblSpecialText2.Name = "lblSpecialText2"
        Me.lblSpecialText2.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialText2.TabIndex = 66
        Me.lblSpecialText2.Text = "自由入力欄2："
        Me.lblSpecialText2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(49, 264)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 12)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "メールアドレス："
        '
        'lblSpecialText1
        '
        Me.lblSpecialText1.Location = New System.Drawing.Point(5, 647)
        Me.lblSpecialText1.Name = "lblSpecialText1"
        Me.lblSpecialText1.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialText1.TabIndex = 64
        Me.lblSpecialText1.Text = "自由入力欄1："
        Me.lblSpecialText1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpecialDay1
        '
        Me.lblSpecialDay1.Location = New System.Drawing.Point(5, 572)
        Me.lblSpecialDay1.Name = "lblSpecialDay1"
        Me.lblSpecialDay1.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialDay1.TabIndex = 52
        Me.lblSpecialDay1.Text = "日付項目１："
        Me.lblSpecialDay1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddress2
        '
        Me.txtAddress2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress2.Location = New System.Drawing.Point(130, 429)
        Me.txtAddress2.MaxLength = 100
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(229, 19)
        Me.txtAddress2.TabIndex = 43
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(77, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "誕生日："
        '
        'txtAddress1
        '
        Me.txtAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress1.Location = New System.Drawing.Point(130, 406)
        Me.txtAddress1.MaxLength = 100
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(229, 19)
        Me.txtAddress1.TabIndex = 41
        '
        'txtZipcode
        '
        Me.txtZipcode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtZipcode.Location = New System.Drawing.Point(130, 357)
        Me.txtZipcode.MaxLength = 8
        Me.txtZipcode.Name = "txtZipcode"
        Me.txtZipcode.Size = New System.Drawing.Size(100, 19)
        Me.txtZipcode.TabIndex = 36
        '
        'lblSpecialMaster2
        '
        Me.lblSpecialMaster2.Location = New System.Drawing.Point(5, 334)
        Me.lblSpecialMaster2.Name = "lblSpecialMaster2"
        Me.lblSpecialMaster2.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialMaster2.TabIndex = 33
        Me.lblSpecialMaster2.Text = "職業："
        Me.lblSpecialMaster2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGroup
        '
        Me.cmbGroup.DisplayMember = "Name"
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(130, 307)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(205, 20)
        Me.cmbGroup.TabIndex = 32
        Me.cmbGroup.ValueMember = "Id"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(65, 384)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "都道府県："
        '
        'lblSpecialMaster1
        '
        Me.lblSpecialMaster1.Location = New System.Drawing.Point(5, 308)
        Me.lblSpecialMaster1.Name = "lblSpecialMaster1"
        Me.lblSpecialMaster1.Size = New System.Drawing.Size(119, 19)
        Me.lblSpecialMaster1.TabIndex = 31
        Me.lblSpecialMaster1.Text = "マスター１："
        Me.lblSpecialMaster1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbJob
        '
        Me.cmbJob.DisplayMember = "Name"
        Me.cmbJob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJob.FormattingEnabled = True
        Me.cmbJob.Location = New System.Drawing.Point(130, 333)
        Me.cmbJob.Name = "cmbJob"
        Me.cmbJob.Size = New System.Drawing.Size(130, 20)
        Me.cmbJob.TabIndex = 34
        Me.cmbJob.ValueMember = "Id"
        '
        'cmbPref
        '
        Me.cmbPref.DisplayMember = "Name"
        Me.cmbPref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPref.FormattingEnabled = True
        Me.cmbPref.Location = New System.Drawing.Point(130, 380)
        Me.cmbPref.Name = "cmbPref"
        Me.cmbPref.Size = New System.Drawing.Size(100, 20)
        Me.cmbPref.TabIndex = 39
        Me.cmbPref.ValueMember = "Id"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearch, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(227, 32)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(160, 33)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'btnSearch
        '
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSearch.Location = New System.Drawing.Point(3, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(74, 27)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.Location = New System.Drawing.Point(83, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(74, 27)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label54.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label54.Location = New System.Drawing.Point(24, 15)
        Me.Label54.Margin = New System.Windows.Forms.Padding(5)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(361, 12)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "文字列の条件は全て「○○を含む場合に抽出」となります。"
        '
        'chkShowAll
        '
        Me.chkShowAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowAll.AutoSize = True
        Me.chkShowAll.Location = New System.Drawing.Point(130, 41)
        Me.chkShowAll.Name = "chkShowAll"
        Me.chkShowAll.Size = New System.Drawing.Size(91, 16)
        Me.chkShowAll.TabIndex = 1
        Me.chkShowAll.Text = "全件表示する"
        Me.chkShowAll.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkShowAll)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 945)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(399, 77)
        Me.Panel1.TabIndex = 1
        '
        'DialogSearchCustomerCondition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(399, 1022)
        Me.Controls.Add(Me.pnlCondition)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(415, 460)
        Me.Name = "DialogSearchCustomerCondition"
        Me.Text = "詳細検索条件"
        Me.pnlCondition.ResumeLayout(False)
        Me.pnlCondition.PerformLayout()
        Me.gbSales.ResumeLayout(False)
        Me.gbSales.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ctbLastActionDateE As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbLastActionDateS As Fensavex.Controls.CalendarTextBox
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents pnlCondition As System.Windows.Forms.Panel
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents btnSearch As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents Label54 As System.Windows.Forms.Label
    Private WithEvents chkShowAll As System.Windows.Forms.CheckBox
    Private WithEvents gbSales As System.Windows.Forms.GroupBox
    Private WithEvents ltbSalesTotalE As Fensavex.Controls.LimitedTextBox
    Private WithEvents ltbSalesTotalS As Fensavex.Controls.LimitedTextBox
    Private WithEvents ltbSalesCountE As Fensavex.Controls.LimitedTextBox
    Private WithEvents ltbSalesCountS As Fensavex.Controls.LimitedTextBox
    Private WithEvents dttSalesDateE As Fensavex.Controls.DateTimeTextBox
    Private WithEvents Label24 As System.Windows.Forms.Label
    Private WithEvents dttSalesDateS As Fensavex.Controls.DateTimeTextBox
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label25 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents chkGender3 As System.Windows.Forms.CheckBox
    Private WithEvents chkCustomerType2 As System.Windows.Forms.CheckBox
    Private WithEvents chkGender2 As System.Windows.Forms.CheckBox
    Private WithEvents chkCustomerType1 As System.Windows.Forms.CheckBox
    Private WithEvents chkGender1 As System.Windows.Forms.CheckBox
    Private WithEvents Label44 As System.Windows.Forms.Label
    Private WithEvents Label42 As System.Windows.Forms.Label
    Private WithEvents Label40 As System.Windows.Forms.Label
    Private WithEvents Label29 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents Label45 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents txtCustomerRyaku2 As System.Windows.Forms.TextBox
    Private WithEvents txtCustomerCode As System.Windows.Forms.TextBox
    Private WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Private WithEvents txtCustomerKana As System.Windows.Forms.TextBox
    Private WithEvents btnSearchPref As System.Windows.Forms.Button
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents txtTel1 As System.Windows.Forms.TextBox
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents txtTel2 As System.Windows.Forms.TextBox
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents txtFax As System.Windows.Forms.TextBox
    Private WithEvents txtTel3 As System.Windows.Forms.TextBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label38 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents txtMemo3 As System.Windows.Forms.TextBox
    Private WithEvents lblSpecialMemo3 As System.Windows.Forms.Label
    Private WithEvents txtMemo2 As System.Windows.Forms.TextBox
    Private WithEvents lblSpecialMemo2 As System.Windows.Forms.Label
    Private WithEvents txtSpecialText5 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialText4 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialText3 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialText2 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialText1 As System.Windows.Forms.TextBox
    Private WithEvents txtMemo1 As System.Windows.Forms.TextBox
    Private WithEvents lblSpecialMemo1 As System.Windows.Forms.Label
    Private WithEvents txtURL As System.Windows.Forms.TextBox
    Private WithEvents Label30 As System.Windows.Forms.Label
    Private WithEvents txtMobileMail As System.Windows.Forms.TextBox
    Private WithEvents Label27 As System.Windows.Forms.Label
    Private WithEvents lblSpecialText5 As System.Windows.Forms.Label
    Private WithEvents lblSpecialDay3 As System.Windows.Forms.Label
    Private WithEvents lblSpecialText4 As System.Windows.Forms.Label
    Private WithEvents txtEmail As System.Windows.Forms.TextBox
    Private WithEvents lblSpecialText3 As System.Windows.Forms.Label
    Private WithEvents lblSpecialDay2 As System.Windows.Forms.Label
    Private WithEvents lblSpecialText2 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents lblSpecialText1 As System.Windows.Forms.Label
    Private WithEvents lblSpecialDay1 As System.Windows.Forms.Label
    Private WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Private WithEvents txtZipcode As System.Windows.Forms.TextBox
    Private WithEvents lblSpecialMaster2 As System.Windows.Forms.Label
    Private WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents lblSpecialMaster1 As System.Windows.Forms.Label
    Private WithEvents cmbJob As System.Windows.Forms.ComboBox
    Private WithEvents cmbPref As System.Windows.Forms.ComboBox
    Private WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents cmbTantou As System.Windows.Forms.ComboBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents ctbBirthDay2 As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbSpecialDay3E As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbSpecialDay2E As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbSpecialDay1E As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbSpecialDay3S As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbSpecialDay2S As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbSpecialDay1S As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbBirthDay1 As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbRegistDateE As Fensavex.Controls.CalendarTextBox
    Private WithEvents ctbRegistDateS As Fensavex.Controls.CalendarTextBox
    Private WithEvents Label32 As System.Windows.Forms.Label
    Private WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents chkLastSalesDate As System.Windows.Forms.CheckBox
End Class
