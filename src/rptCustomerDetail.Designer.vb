<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptCustomerDetail

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'ActiveReport デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DataDynamics.ActiveReports.Detail
        Me.Label65 = New DataDynamics.ActiveReports.Label
        Me.Shape6 = New DataDynamics.ActiveReports.Shape
        Me.Shape7 = New DataDynamics.ActiveReports.Shape
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.lblCustomerCodeName = New DataDynamics.ActiveReports.Label
        Me.lblCustomerCode = New DataDynamics.ActiveReports.Label
        Me.lblCustomerName = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.txtCustomerKana = New DataDynamics.ActiveReports.Label
        Me.lblGenderCaption = New DataDynamics.ActiveReports.Label
        Me.txtGenderName = New DataDynamics.ActiveReports.Label
        Me.lblBirthDateCaption = New DataDynamics.ActiveReports.Label
        Me.txtBirthDate = New DataDynamics.ActiveReports.Label
        Me.Label21 = New DataDynamics.ActiveReports.Label
        Me.lblTantouNames = New DataDynamics.ActiveReports.Label
        Me.Shape3 = New DataDynamics.ActiveReports.Shape
        Me.lblAddressCaption = New DataDynamics.ActiveReports.Label
        Me.txtZipCode = New DataDynamics.ActiveReports.Label
        Me.txtPref = New DataDynamics.ActiveReports.Label
        Me.txtAddress1 = New DataDynamics.ActiveReports.Label
        Me.txtAddress2 = New DataDynamics.ActiveReports.Label
        Me.lblTel1Caption = New DataDynamics.ActiveReports.Label
        Me.txtTel1 = New DataDynamics.ActiveReports.Label
        Me.lblTel1Memo = New DataDynamics.ActiveReports.Label
        Me.lblTel2Caption = New DataDynamics.ActiveReports.Label
        Me.txtTel2 = New DataDynamics.ActiveReports.Label
        Me.lblTel2Memo = New DataDynamics.ActiveReports.Label
        Me.lblTel3Caption = New DataDynamics.ActiveReports.Label
        Me.txtTel3 = New DataDynamics.ActiveReports.Label
        Me.lblTel3Memo = New DataDynamics.ActiveReports.Label
        Me.lblFaxCaption = New DataDynamics.ActiveReports.Label
        Me.txtFax = New DataDynamics.ActiveReports.Label
        Me.lblMailCaption = New DataDynamics.ActiveReports.Label
        Me.txtMail = New DataDynamics.ActiveReports.Label
        Me.lblMobileMailCaption = New DataDynamics.ActiveReports.Label
        Me.txtMobileMail = New DataDynamics.ActiveReports.Label
        Me.lblUrlCaption = New DataDynamics.ActiveReports.Label
        Me.txtUrl = New DataDynamics.ActiveReports.Label
        Me.lblWorkPlaceCaption = New DataDynamics.ActiveReports.Label
        Me.txtWorkPlaceName = New DataDynamics.ActiveReports.Label
        Me.lblWorkPlaceTelCaption = New DataDynamics.ActiveReports.Label
        Me.txtWorkPlaceTel = New DataDynamics.ActiveReports.Label
        Me.Shape4 = New DataDynamics.ActiveReports.Shape
        Me.lblSpecialMaster1 = New DataDynamics.ActiveReports.Label
        Me.txtGroupName = New DataDynamics.ActiveReports.Label
        Me.lblSpecialMaster2 = New DataDynamics.ActiveReports.Label
        Me.txtJobName = New DataDynamics.ActiveReports.Label
        Me.lblOtherDate1 = New DataDynamics.ActiveReports.Label
        Me.txtSpecialDay1 = New DataDynamics.ActiveReports.Label
        Me.lblOtherDate2 = New DataDynamics.ActiveReports.Label
        Me.txtSpecialDay2 = New DataDynamics.ActiveReports.Label
        Me.lblOtherDate3 = New DataDynamics.ActiveReports.Label
        Me.txtSpecialDay3 = New DataDynamics.ActiveReports.Label
        Me.lblOtherText1 = New DataDynamics.ActiveReports.Label
        Me.txtSpecialText1 = New DataDynamics.ActiveReports.Label
        Me.lblOtherText2 = New DataDynamics.ActiveReports.Label
        Me.txtSpecialText2 = New DataDynamics.ActiveReports.Label
        Me.lblOtherText3 = New DataDynamics.ActiveReports.Label
        Me.Label78 = New DataDynamics.ActiveReports.Label
        Me.lblOtherText4 = New DataDynamics.ActiveReports.Label
        Me.Label80 = New DataDynamics.ActiveReports.Label
        Me.lblOtherText5 = New DataDynamics.ActiveReports.Label
        Me.Label82 = New DataDynamics.ActiveReports.Label
        Me.Shape5 = New DataDynamics.ActiveReports.Shape
        Me.lblSpecialMemo1 = New DataDynamics.ActiveReports.Label
        Me.Label84 = New DataDynamics.ActiveReports.Label
        Me.lblSpecialMemo2 = New DataDynamics.ActiveReports.Label
        Me.Label86 = New DataDynamics.ActiveReports.Label
        Me.lblSpecialMemo3 = New DataDynamics.ActiveReports.Label
        Me.Label88 = New DataDynamics.ActiveReports.Label
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCustomerCodeName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCustomerCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerKana, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGenderCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGenderName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBirthDateCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBirthDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTantouNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAddressCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZipCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPref, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTel1Caption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTel1Memo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTel2Caption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTel2Memo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTel3Caption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTel3Memo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFaxCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMailCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMobileMailCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMobileMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUrlCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUrl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWorkPlaceCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorkPlaceName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWorkPlaceTelCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorkPlaceTel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSpecialMaster1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGroupName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSpecialMaster2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJobName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOtherDate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpecialDay1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOtherDate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpecialDay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOtherDate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpecialDay3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOtherText1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpecialText1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOtherText2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpecialText2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOtherText3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOtherText4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOtherText5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSpecialMemo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSpecialMemo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSpecialMemo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label65, Me.Shape6, Me.Shape7, Me.Label2, Me.lblCustomerCodeName, Me.lblCustomerCode, Me.lblCustomerName, Me.Label4, Me.txtCustomerKana, Me.lblGenderCaption, Me.txtGenderName, Me.lblBirthDateCaption, Me.txtBirthDate, Me.Label21, Me.lblTantouNames, Me.Shape3, Me.lblAddressCaption, Me.txtZipCode, Me.txtPref, Me.txtAddress1, Me.txtAddress2, Me.lblTel1Caption, Me.txtTel1, Me.lblTel1Memo, Me.lblTel2Caption, Me.txtTel2, Me.lblTel2Memo, Me.lblTel3Caption, Me.txtTel3, Me.lblTel3Memo, Me.lblFaxCaption, Me.txtFax, Me.lblMailCaption, Me.txtMail, Me.lblMobileMailCaption, Me.txtMobileMail, Me.lblUrlCaption, Me.txtUrl, Me.lblWorkPlaceCaption, Me.txtWorkPlaceName, Me.lblWorkPlaceTelCaption, Me.txtWorkPlaceTel, Me.Shape4, Me.lblSpecialMaster1, Me.txtGroupName, Me.lblSpecialMaster2, Me.txtJobName, Me.lblOtherDate1, Me.txtSpecialDay1, Me.lblOtherDate2, Me.txtSpecialDay2, Me.lblOtherDate3, Me.txtSpecialDay3, Me.lblOtherText1, Me.txtSpecialText1, Me.lblOtherText2, Me.txtSpecialText2, Me.lblOtherText3, Me.Label78, Me.lblOtherText4, Me.Label80, Me.lblOtherText5, Me.Label82, Me.Shape5, Me.lblSpecialMemo1, Me.Label84, Me.lblSpecialMemo2, Me.Label86, Me.lblSpecialMemo3, Me.Label88})
        Me.Detail.Height = 8.5!
        Me.Detail.Name = "Detail"
        '
        'Label65
        '
        Me.Label65.Height = 0.38!
        Me.Label65.Left = 0!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 16pt; font-weight: bold; text-align: center; "
        Me.Label65.Text = "顧客詳細"
        Me.Label65.Top = 0.02!
        Me.Label65.Width = 7.0677!
        '
        'Shape6
        '
        Me.Shape6.Height = 0.42!
        Me.Shape6.Left = 0!
        Me.Shape6.Name = "Shape6"
        Me.Shape6.Top = 0!
        Me.Shape6.Width = 7.0677!
        '
        'Shape7
        '
        Me.Shape7.Height = 1.28!
        Me.Shape7.Left = 0!
        Me.Shape7.Name = "Shape7"
        Me.Shape7.Top = 0.5!
        Me.Shape7.Width = 7.0677!
        '
        'Label2
        '
        Me.Label2.Height = 0.2!
        Me.Label2.Left = 0.05!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-weight: bold; "
        Me.Label2.Text = "顧客"
        Me.Label2.Top = 0.6!
        Me.Label2.Width = 1.15!
        '
        'lblCustomerCodeName
        '
        Me.lblCustomerCodeName.Height = 0.3!
        Me.lblCustomerCodeName.Left = 1.2!
        Me.lblCustomerCodeName.Name = "lblCustomerCodeName"
        Me.lblCustomerCodeName.Style = "font-size: 14pt; font-weight: bold; "
        Me.lblCustomerCodeName.Text = ""
        Me.lblCustomerCodeName.Top = 0.55!
        Me.lblCustomerCodeName.Width = 5.8!
        '
        'lblCustomerCode
        '
        Me.lblCustomerCode.DataField = "CustomerCode"
        Me.lblCustomerCode.Height = 0.2!
        Me.lblCustomerCode.Left = 1.2!
        Me.lblCustomerCode.Name = "lblCustomerCode"
        Me.lblCustomerCode.Style = "font-size: 10pt; "
        Me.lblCustomerCode.Text = ""
        Me.lblCustomerCode.Top = 0.55!
        Me.lblCustomerCode.Visible = False
        Me.lblCustomerCode.Width = 1!
        '
        'lblCustomerName
        '
        Me.lblCustomerName.DataField = "CustomerName"
        Me.lblCustomerName.Height = 0.2!
        Me.lblCustomerName.Left = 2.2!
        Me.lblCustomerName.Name = "lblCustomerName"
        Me.lblCustomerName.Style = "font-size: 10pt; "
        Me.lblCustomerName.Text = ""
        Me.lblCustomerName.Top = 0.55!
        Me.lblCustomerName.Visible = False
        Me.lblCustomerName.Width = 1!
        '
        'Label4
        '
        Me.Label4.Height = 0.2!
        Me.Label4.Left = 0.05!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-weight: bold; "
        Me.Label4.Text = "フリガナ"
        Me.Label4.Top = 0.89!
        Me.Label4.Width = 1.15!
        '
        'txtCustomerKana
        '
        Me.txtCustomerKana.DataField = "CustomerKana"
        Me.txtCustomerKana.Height = 0.2!
        Me.txtCustomerKana.Left = 1.2!
        Me.txtCustomerKana.Name = "txtCustomerKana"
        Me.txtCustomerKana.Style = "font-size: 10pt; "
        Me.txtCustomerKana.Text = ""
        Me.txtCustomerKana.Top = 0.89!
        Me.txtCustomerKana.Width = 5.8!
        '
        'lblGenderCaption
        '
        Me.lblGenderCaption.Height = 0.2!
        Me.lblGenderCaption.Left = 0.05!
        Me.lblGenderCaption.Name = "lblGenderCaption"
        Me.lblGenderCaption.Style = "font-weight: bold; "
        Me.lblGenderCaption.Text = "性別"
        Me.lblGenderCaption.Top = 1.11!
        Me.lblGenderCaption.Width = 1.15!
        '
        'txtGenderName
        '
        Me.txtGenderName.DataField = "GenderName"
        Me.txtGenderName.Height = 0.2!
        Me.txtGenderName.Left = 1.2!
        Me.txtGenderName.Name = "txtGenderName"
        Me.txtGenderName.Style = "font-size: 10pt; "
        Me.txtGenderName.Text = ""
        Me.txtGenderName.Top = 1.11!
        Me.txtGenderName.Width = 2.2!
        '
        'lblBirthDateCaption
        '
        Me.lblBirthDateCaption.Height = 0.2!
        Me.lblBirthDateCaption.Left = 3.5!
        Me.lblBirthDateCaption.Name = "lblBirthDateCaption"
        Me.lblBirthDateCaption.Style = "font-weight: bold; "
        Me.lblBirthDateCaption.Text = "生年月日"
        Me.lblBirthDateCaption.Top = 1.11!
        Me.lblBirthDateCaption.Width = 1.15!
        '
        'txtBirthDate
        '
        Me.txtBirthDate.DataField = "BirthDate"
        Me.txtBirthDate.Height = 0.2!
        Me.txtBirthDate.Left = 4.7!
        Me.txtBirthDate.Name = "txtBirthDate"
        Me.txtBirthDate.Style = "font-size: 10pt; "
        Me.txtBirthDate.Text = ""
        Me.txtBirthDate.Top = 1.11!
        Me.txtBirthDate.Width = 2.3!
        '
        'Label21
        '
        Me.Label21.Height = 0.2!
        Me.Label21.Left = 0.05!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-weight: bold; "
        Me.Label21.Text = "担当者"
        Me.Label21.Top = 1.33!
        Me.Label21.Width = 1.15!
        '
        'lblTantouNames
        '
        Me.lblTantouNames.Height = 0.4!
        Me.lblTantouNames.Left = 1.2!
        Me.lblTantouNames.Name = "lblTantouNames"
        Me.lblTantouNames.Style = "font-size: 10pt; vertical-align: top; "
        Me.lblTantouNames.Text = ""
        Me.lblTantouNames.Top = 1.33!
        Me.lblTantouNames.Width = 5.8!
        '
        'Shape3
        '
        Me.Shape3.Height = 1.85!
        Me.Shape3.Left = 0!
        Me.Shape3.Name = "Shape3"
        Me.Shape3.Top = 1.9!
        Me.Shape3.Width = 7.0677!
        '
        'lblAddressCaption
        '
        Me.lblAddressCaption.Height = 0.2!
        Me.lblAddressCaption.Left = 0.05!
        Me.lblAddressCaption.Name = "lblAddressCaption"
        Me.lblAddressCaption.Style = "font-weight: bold; "
        Me.lblAddressCaption.Text = "住所"
        Me.lblAddressCaption.Top = 1.95!
        Me.lblAddressCaption.Width = 1.15!
        '
        'txtZipCode
        '
        Me.txtZipCode.DataField = "ZipCode"
        Me.txtZipCode.Height = 0.2!
        Me.txtZipCode.Left = 1.2!
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Style = "font-size: 10pt; "
        Me.txtZipCode.Text = ""
        Me.txtZipCode.Top = 1.95!
        Me.txtZipCode.Width = 0.8!
        '
        'txtPref
        '
        Me.txtPref.DataField = "Pref"
        Me.txtPref.Height = 0.2!
        Me.txtPref.Left = 2!
        Me.txtPref.Name = "txtPref"
        Me.txtPref.Style = "font-size: 10pt; "
        Me.txtPref.Text = ""
        Me.txtPref.Top = 1.95!
        Me.txtPref.Width = 0.8!
        '
        'txtAddress1
        '
        Me.txtAddress1.DataField = "Address1"
        Me.txtAddress1.Height = 0.2!
        Me.txtAddress1.Left = 2.8!
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Style = "font-size: 10pt; "
        Me.txtAddress1.Text = ""
        Me.txtAddress1.Top = 1.95!
        Me.txtAddress1.Width = 4.2!
        '
        'txtAddress2
        '
        Me.txtAddress2.DataField = "Address2"
        Me.txtAddress2.Height = 0.2!
        Me.txtAddress2.Left = 1.2!
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Style = "font-size: 10pt; "
        Me.txtAddress2.Text = ""
        Me.txtAddress2.Top = 2.17!
        Me.txtAddress2.Width = 5.8!
        '
        'lblTel1Caption
        '
        Me.lblTel1Caption.Height = 0.2!
        Me.lblTel1Caption.Left = 0.05!
        Me.lblTel1Caption.Name = "lblTel1Caption"
        Me.lblTel1Caption.Style = "font-weight: bold; "
        Me.lblTel1Caption.Text = "電話1"
        Me.lblTel1Caption.Top = 2.39!
        Me.lblTel1Caption.Width = 1.15!
        '
        'txtTel1
        '
        Me.txtTel1.DataField = "Tel1"
        Me.txtTel1.Height = 0.2!
        Me.txtTel1.Left = 1.2!
        Me.txtTel1.Name = "txtTel1"
        Me.txtTel1.Style = "font-size: 10pt; "
        Me.txtTel1.Text = ""
        Me.txtTel1.Top = 2.39!
        Me.txtTel1.Width = 1.6!
        '
        'lblTel1Memo
        '
        Me.lblTel1Memo.DataField = "Tel1Memo"
        Me.lblTel1Memo.Height = 0.2!
        Me.lblTel1Memo.Left = 2.8!
        Me.lblTel1Memo.Name = "lblTel1Memo"
        Me.lblTel1Memo.Style = "font-size: 10pt; "
        Me.lblTel1Memo.Text = ""
        Me.lblTel1Memo.Top = 2.39!
        Me.lblTel1Memo.Width = 4.2!
        '
        'lblTel2Caption
        '
        Me.lblTel2Caption.Height = 0.2!
        Me.lblTel2Caption.Left = 0.05!
        Me.lblTel2Caption.Name = "lblTel2Caption"
        Me.lblTel2Caption.Style = "font-weight: bold; "
        Me.lblTel2Caption.Text = "電話2"
        Me.lblTel2Caption.Top = 2.61!
        Me.lblTel2Caption.Width = 1.15!
        '
        'txtTel2
        '
        Me.txtTel2.DataField = "Tel2"
        Me.txtTel2.Height = 0.2!
        Me.txtTel2.Left = 1.2!
        Me.txtTel2.Name = "txtTel2"
        Me.txtTel2.Style = "font-size: 10pt; "
        Me.txtTel2.Text = ""
        Me.txtTel2.Top = 2.61!
        Me.txtTel2.Width = 1.6!
        '
        'lblTel2Memo
        '
        Me.lblTel2Memo.DataField = "Tel2Memo"
        Me.lblTel2Memo.Height = 0.2!
        Me.lblTel2Memo.Left = 2.8!
        Me.lblTel2Memo.Name = "lblTel2Memo"
        Me.lblTel2Memo.Style = "font-size: 10pt; "
        Me.lblTel2Memo.Text = ""
        Me.lblTel2Memo.Top = 2.61!
        Me.lblTel2Memo.Width = 4.2!
        '
        'lblTel3Caption
        '
        Me.lblTel3Caption.Height = 0.2!
        Me.lblTel3Caption.Left = 0.05!
        Me.lblTel3Caption.Name = "lblTel3Caption"
        Me.lblTel3Caption.Style = "font-weight: bold; "
        Me.lblTel3Caption.Text = "電話3"
        Me.lblTel3Caption.Top = 2.83!
        Me.lblTel3Caption.Width = 1.15!
        '
        'txtTel3
        '
        Me.txtTel3.DataField = "Tel3"
        Me.txtTel3.Height = 0.2!
        Me.txtTel3.Left = 1.2!
        Me.txtTel3.Name = "txtTel3"
        Me.txtTel3.Style = "font-size: 10pt; "
        Me.txtTel3.Text = ""
        Me.txtTel3.Top = 2.83!
        Me.txtTel3.Width = 1.6!
        '
        'lblTel3Memo
        '
        Me.lblTel3Memo.DataField = "Tel3Memo"
        Me.lblTel3Memo.Height = 0.2!
        Me.lblTel3Memo.Left = 2.8!
        Me.lblTel3Memo.Name = "lblTel3Memo"
        Me.lblTel3Memo.Style = "font-size: 10pt; "
        Me.lblTel3Memo.Text = ""
        Me.lblTel3Memo.Top = 2.83!
        Me.lblTel3Memo.Width = 4.2!
        '
        'lblFaxCaption
        '
        Me.lblFaxCaption.Height = 0.2!
        Me.lblFaxCaption.Left = 0.05!
        Me.lblFaxCaption.Name = "lblFaxCaption"
        Me.lblFaxCaption.Style = "font-weight: bold; "
        Me.lblFaxCaption.Text = "FAX"
        Me.lblFaxCaption.Top = 3.05!
        Me.lblFaxCaption.Width = 1.15!
        '
        'txtFax
        '
        Me.txtFax.DataField = "Fax"
        Me.txtFax.Height = 0.2!
        Me.txtFax.Left = 1.2!
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Style = "font-size: 10pt; "
        Me.txtFax.Text = ""
        Me.txtFax.Top = 3.05!
        Me.txtFax.Width = 2.2!
        '
        'lblMailCaption
        '
        Me.lblMailCaption.Height = 0.2!
        Me.lblMailCaption.Left = 3.5!
        Me.lblMailCaption.Name = "lblMailCaption"
        Me.lblMailCaption.Style = "font-weight: bold; "
        Me.lblMailCaption.Text = "メール"
        Me.lblMailCaption.Top = 3.05!
        Me.lblMailCaption.Width = 1.15!
        '
        'txtMail
        '
        Me.txtMail.DataField = "Mail"
        Me.txtMail.Height = 0.2!
        Me.txtMail.Left = 4.7!
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Style = "font-size: 10pt; "
        Me.txtMail.Text = ""
        Me.txtMail.Top = 3.05!
        Me.txtMail.Width = 2.3!
        '
        'lblMobileMailCaption
        '
        Me.lblMobileMailCaption.Height = 0.2!
        Me.lblMobileMailCaption.Left = 0.05!
        Me.lblMobileMailCaption.Name = "lblMobileMailCaption"
        Me.lblMobileMailCaption.Style = "font-weight: bold; "
        Me.lblMobileMailCaption.Text = "携帯メール"
        Me.lblMobileMailCaption.Top = 3.27!
        Me.lblMobileMailCaption.Width = 1.15!
        '
        'txtMobileMail
        '
        Me.txtMobileMail.DataField = "MobileMail"
        Me.txtMobileMail.Height = 0.2!
        Me.txtMobileMail.Left = 1.2!
        Me.txtMobileMail.Name = "txtMobileMail"
        Me.txtMobileMail.Style = "font-size: 10pt; "
        Me.txtMobileMail.Text = ""
        Me.txtMobileMail.Top = 3.27!
        Me.txtMobileMail.Width = 2.2!
        '
        'lblUrlCaption
        '
        Me.lblUrlCaption.Height = 0.2!
        Me.lblUrlCaption.Left = 3.5!
        Me.lblUrlCaption.Name = "lblUrlCaption"
        Me.lblUrlCaption.Style = "font-weight: bold; "
        Me.lblUrlCaption.Text = "URL"
        Me.lblUrlCaption.Top = 3.27!
        Me.lblUrlCaption.Width = 1.15!
        '
        'txtUrl
        '
        Me.txtUrl.DataField = "Url"
        Me.txtUrl.Height = 0.2!
        Me.txtUrl.Left = 4.7!
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Style = "font-size: 10pt; "
        Me.txtUrl.Text = ""
        Me.txtUrl.Top = 3.27!
        Me.txtUrl.Width = 2.3!
        '
        'lblWorkPlaceCaption
        '
        Me.lblWorkPlaceCaption.Height = 0.2!
        Me.lblWorkPlaceCaption.Left = 0.05!
        Me.lblWorkPlaceCaption.Name = "lblWorkPlaceCaption"
        Me.lblWorkPlaceCaption.Style = "font-weight: bold; "
        Me.lblWorkPlaceCaption.Text = "勤務先"
        Me.lblWorkPlaceCaption.Top = 3.49!
        Me.lblWorkPlaceCaption.Width = 1.15!
        '
        'txtWorkPlaceName
        '
        Me.txtWorkPlaceName.DataField = "WorkPlaceName"
        Me.txtWorkPlaceName.Height = 0.2!
        Me.txtWorkPlaceName.Left = 1.2!
        Me.txtWorkPlaceName.Name = "txtWorkPlaceName"
        Me.txtWorkPlaceName.Style = "font-size: 10pt; "
        Me.txtWorkPlaceName.Text = ""
        Me.txtWorkPlaceName.Top = 3.49!
        Me.txtWorkPlaceName.Width = 2.2!
        '
        'lblWorkPlaceTelCaption
        '
        Me.lblWorkPlaceTelCaption.Height = 0.2!
        Me.lblWorkPlaceTelCaption.Left = 3.5!
        Me.lblWorkPlaceTelCaption.Name = "lblWorkPlaceTelCaption"
        Me.lblWorkPlaceTelCaption.Style = "font-weight: bold; "
        Me.lblWorkPlaceTelCaption.Text = "勤務先電話"
        Me.lblWorkPlaceTelCaption.Top = 3.49!
        Me.lblWorkPlaceTelCaption.Width = 1.15!
        '
        'txtWorkPlaceTel
        '
        Me.txtWorkPlaceTel.DataField = "WorkPlaceTel"
        Me.txtWorkPlaceTel.Height = 0.2!
        Me.txtWorkPlaceTel.Left = 4.7!
        Me.txtWorkPlaceTel.Name = "txtWorkPlaceTel"
        Me.txtWorkPlaceTel.Style = "font-size: 10pt; "
        Me.txtWorkPlaceTel.Text = ""
        Me.txtWorkPlaceTel.Top = 3.49!
        Me.txtWorkPlaceTel.Width = 2.3!
        '
        'Shape4
        '
        Me.Shape4.Height = 1.4!
        Me.Shape4.Left = 0!
        Me.Shape4.Name = "Shape4"
        Me.Shape4.Top = 3.9!
        Me.Shape4.Width = 7.0677!
        '
        'lblSpecialMaster1
        '
        Me.lblSpecialMaster1.Height = 0.2!
        Me.lblSpecialMaster1.Left = 0.05!
        Me.lblSpecialMaster1.Name = "lblSpecialMaster1"
        Me.lblSpecialMaster1.Style = "font-weight: bold; "
        Me.lblSpecialMaster1.Text = ""
        Me.lblSpecialMaster1.Top = 3.95!
        Me.lblSpecialMaster1.Width = 1.15!
        '
        'txtGroupName
        '
        Me.txtGroupName.DataField = "GroupName"
        Me.txtGroupName.Height = 0.2!
        Me.txtGroupName.Left = 1.2!
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Style = "font-size: 10pt; "
        Me.txtGroupName.Text = ""
        Me.txtGroupName.Top = 3.95!
        Me.txtGroupName.Width = 2.2!
        '
        'lblSpecialMaster2
        '
        Me.lblSpecialMaster2.Height = 0.2!
        Me.lblSpecialMaster2.Left = 3.5!
        Me.lblSpecialMaster2.Name = "lblSpecialMaster2"
        Me.lblSpecialMaster2.Style = "font-weight: bold; "
        Me.lblSpecialMaster2.Text = ""
        Me.lblSpecialMaster2.Top = 3.95!
        Me.lblSpecialMaster2.Width = 1.15!
        '
        'txtJobName
        '
        Me.txtJobName.DataField = "JobName"
        Me.txtJobName.Height = 0.2!
        Me.txtJobName.Left = 4.7!
        Me.txtJobName.Name = "txtJobName"
        Me.txtJobName.Style = "font-size: 10pt; "
        Me.txtJobName.Text = ""
        Me.txtJobName.Top = 3.95!
        Me.txtJobName.Width = 2.3!
        '
        'lblOtherDate1
        '
        Me.lblOtherDate1.Height = 0.2!
        Me.lblOtherDate1.Left = 0.05!
        Me.lblOtherDate1.Name = "lblOtherDate1"
        Me.lblOtherDate1.Style = "font-weight: bold; "
        Me.lblOtherDate1.Text = ""
        Me.lblOtherDate1.Top = 4.17!
        Me.lblOtherDate1.Width = 1.15!
        '
        'txtSpecialDay1
        '
        Me.txtSpecialDay1.DataField = "SpecialDay1"
        Me.txtSpecialDay1.Height = 0.2!
        Me.txtSpecialDay1.Left = 1.2!
        Me.txtSpecialDay1.Name = "txtSpecialDay1"
        Me.txtSpecialDay1.Style = "font-size: 10pt; "
        Me.txtSpecialDay1.Text = ""
        Me.txtSpecialDay1.Top = 4.17!
        Me.txtSpecialDay1.Width = 2.2!
        '
        'lblOtherDate2
        '
        Me.lblOtherDate2.Height = 0.2!
        Me.lblOtherDate2.Left = 3.5!
        Me.lblOtherDate2.Name = "lblOtherDate2"
        Me.lblOtherDate2.Style = "font-weight: bold; "
        Me.lblOtherDate2.Text = ""
        Me.lblOtherDate2.Top = 4.17!
        Me.lblOtherDate2.Width = 1.15!
        '
        'txtSpecialDay2
        '
        Me.txtSpecialDay2.DataField = "SpecialDay2"
        Me.txtSpecialDay2.Height = 0.2!
        Me.txtSpecialDay2.Left = 4.7!
        Me.txtSpecialDay2.Name = "txtSpecialDay2"
        Me.txtSpecialDay2.Style = "font-size: 10pt; "
        Me.txtSpecialDay2.Text = ""
        Me.txtSpecialDay2.Top = 4.17!
        Me.txtSpecialDay2.Width = 2.3!
        '
        'lblOtherDate3
        '
        Me.lblOtherDate3.Height = 0.2!
        Me.lblOtherDate3.Left = 0.05!
        Me.lblOtherDate3.Name = "lblOtherDate3"
        Me.lblOtherDate3.Style = "font-weight: bold; "
        Me.lblOtherDate3.Text = ""
        Me.lblOtherDate3.Top = 4.39!
        Me.lblOtherDate3.Width = 1.15!
        '
        'txtSpecialDay3
        '
        Me.txtSpecialDay3.DataField = "SpecialDay3"
        Me.txtSpecialDay3.Height = 0.2!
        Me.txtSpecialDay3.Left = 1.2!
        Me.txtSpecialDay3.Name = "txtSpecialDay3"
        Me.txtSpecialDay3.Style = "font-size: 10pt; "
        Me.txtSpecialDay3.Text = ""
        Me.txtSpecialDay3.Top = 4.39!
        Me.txtSpecialDay3.Width = 2.2!
        '
        'lblOtherText1
        '
        Me.lblOtherText1.Height = 0.2!
        Me.lblOtherText1.Left = 0.05!
        Me.lblOtherText1.Name = "lblOtherText1"
        Me.lblOtherText1.Style = "font-weight: bold; "
        Me.lblOtherText1.Text = ""
        Me.lblOtherText1.Top = 4.61!
        Me.lblOtherText1.Width = 1.15!
        '
        'txtSpecialText1
        '
        Me.txtSpecialText1.DataField = "SpecialText1"
        Me.txtSpecialText1.Height = 0.2!
        Me.txtSpecialText1.Left = 1.2!
        Me.txtSpecialText1.Name = "txtSpecialText1"
        Me.txtSpecialText1.Style = "font-size: 10pt; "
        Me.txtSpecialText1.Text = ""
        Me.txtSpecialText1.Top = 4.61!
        Me.txtSpecialText1.Width = 2.2!
        '
        'lblOtherText2
        '
        Me.lblOtherText2.Height = 0.2!
        Me.lblOtherText2.Left = 3.5!
        Me.lblOtherText2.Name = "lblOtherText2"
        Me.lblOtherText2.Style = "font-weight: bold; "
        Me.lblOtherText2.Text = ""
        Me.lblOtherText2.Top = 4.61!
        Me.lblOtherText2.Width = 1.15!
        '
        'txtSpecialText2
        '
        Me.txtSpecialText2.DataField = "SpecialText2"
        Me.txtSpecialText2.Height = 0.2!
        Me.txtSpecialText2.Left = 4.7!
        Me.txtSpecialText2.Name = "txtSpecialText2"
        Me.txtSpecialText2.Style = "font-size: 10pt; "
        Me.txtSpecialText2.Text = ""
        Me.txtSpecialText2.Top = 4.61!
        Me.txtSpecialText2.Width = 2.3!
        '
        'lblOtherText3
        '
        Me.lblOtherText3.Height = 0.2!
        Me.lblOtherText3.Left = 0.05!
        Me.lblOtherText3.Name = "lblOtherText3"
        Me.lblOtherText3.Style = "font-weight: bold; "
        Me.lblOtherText3.Text = ""
        Me.lblOtherText3.Top = 4.83!
        Me.lblOtherText3.Width = 1.15!
        '
        'Label78
        '
        Me.Label78.DataField = "SpecialText3"
        Me.Label78.Height = 0.2!
        Me.Label78.Left = 1.2!
        Me.Label78.Name = "Label78"
        Me.Label78.Style = "font-size: 10pt; "
        Me.Label78.Text = ""
        Me.Label78.Top = 4.83!
        Me.Label78.Width = 2.2!
        '
        'lblOtherText4
        '
        Me.lblOtherText4.Height = 0.2!
        Me.lblOtherText4.Left = 3.5!
        Me.lblOtherText4.Name = "lblOtherText4"
        Me.lblOtherText4.Style = "font-weight: bold; "
        Me.lblOtherText4.Text = ""
        Me.lblOtherText4.Top = 4.83!
        Me.lblOtherText4.Width = 1.15!
        '
        'Label80
        '
        Me.Label80.DataField = "SpecialText4"
        Me.Label80.Height = 0.2!
        Me.Label80.Left = 4.7!
        Me.Label80.Name = "Label80"
        Me.Label80.Style = "font-size: 10pt; "
        Me.Label80.Text = ""
        Me.Label80.Top = 4.83!
        Me.Label80.Width = 2.3!
        '
        'lblOtherText5
        '
        Me.lblOtherText5.Height = 0.2!
        Me.lblOtherText5.Left = 0.05!
        Me.lblOtherText5.Name = "lblOtherText5"
        Me.lblOtherText5.Style = "font-weight: bold; "
        Me.lblOtherText5.Text = ""
        Me.lblOtherText5.Top = 5.05!
        Me.lblOtherText5.Width = 1.15!
        '
        'Label82
        '
        Me.Label82.DataField = "SpecialText5"
        Me.Label82.Height = 0.2!
        Me.Label82.Left = 1.2!
        Me.Label82.Name = "Label82"
        Me.Label82.Style = "font-size: 10pt; "
        Me.Label82.Text = ""
        Me.Label82.Top = 5.05!
        Me.Label82.Width = 2.2!
        '
        'Shape5
        '
        Me.Shape5.Height = 2.9!
        Me.Shape5.Left = 0!
        Me.Shape5.Name = "Shape5"
        Me.Shape5.Top = 5.45!
        Me.Shape5.Width = 7.0677!
        '
        'lblSpecialMemo1
        '
        Me.lblSpecialMemo1.Height = 0.2!
        Me.lblSpecialMemo1.Left = 0.05!
        Me.lblSpecialMemo1.Name = "lblSpecialMemo1"
        Me.lblSpecialMemo1.Style = "font-weight: bold; "
        Me.lblSpecialMemo1.Text = ""
        Me.lblSpecialMemo1.Top = 5.5!
        Me.lblSpecialMemo1.Width = 1.15!
        '
        'Label84
        '
        Me.Label84.DataField = "Memo1"
        Me.Label84.Height = 0.9!
        Me.Label84.Left = 1.2!
        Me.Label84.Name = "Label84"
        Me.Label84.Style = "font-size: 10pt; vertical-align: top; "
        Me.Label84.Text = ""
        Me.Label84.Top = 5.5!
        Me.Label84.Width = 5.8!
        '
        'lblSpecialMemo2
        '
        Me.lblSpecialMemo2.Height = 0.2!
        Me.lblSpecialMemo2.Left = 0.05!
        Me.lblSpecialMemo2.Name = "lblSpecialMemo2"
        Me.lblSpecialMemo2.Style = "font-weight: bold; "
        Me.lblSpecialMemo2.Text = ""
        Me.lblSpecialMemo2.Top = 6.45!
        Me.lblSpecialMemo2.Width = 1.15!
        '
        'Label86
        '
        Me.Label86.DataField = "Memo2"
        Me.Label86.Height = 0.9!
        Me.Label86.Left = 1.2!
        Me.Label86.Name = "Label86"
        Me.Label86.Style = "font-size: 10pt; vertical-align: top; "
        Me.Label86.Text = ""
        Me.Label86.Top = 6.45!
        Me.Label86.Width = 5.8!
        '
        'lblSpecialMemo3
        '
        Me.lblSpecialMemo3.Height = 0.2!
        Me.lblSpecialMemo3.Left = 0.05!
        Me.lblSpecialMemo3.Name = "lblSpecialMemo3"
        Me.lblSpecialMemo3.Style = "font-weight: bold; "
        Me.lblSpecialMemo3.Text = ""
        Me.lblSpecialMemo3.Top = 7.4!
        Me.lblSpecialMemo3.Width = 1.15!
        '
        'Label88
        '
        Me.Label88.DataField = "Memo3"
        Me.Label88.Height = 0.9!
        Me.Label88.Left = 1.2!
        Me.Label88.Name = "Label88"
        Me.Label88.Style = "font-size: 10pt; vertical-align: top; "
        Me.Label88.Text = ""
        Me.Label88.Top = 7.4!
        Me.Label88.Width = 5.8!
        '
        'rptCustomerDetail
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.6!
        Me.PageSettings.Margins.Left = 0.6!
        Me.PageSettings.Margins.Right = 0.6!
        Me.PageSettings.Margins.Top = 0.6!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 7.0677!
        Me.Sections.Add(Me.Detail)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; font-weight: normal; font-size: 9pt; col" & _
                    "or: Black; font-family: ""ＭＳ ゴシック""; vertical-align: middle; ddo-char-set: 128; ", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ", "Heading1", "Normal"))
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCustomerCodeName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCustomerCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerKana, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGenderCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGenderName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBirthDateCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBirthDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTantouNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAddressCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZipCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPref, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTel1Caption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTel1Memo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTel2Caption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTel2Memo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTel3Caption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTel3Memo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFaxCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMailCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMobileMailCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMobileMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUrlCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUrl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWorkPlaceCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorkPlaceName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWorkPlaceTelCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorkPlaceTel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSpecialMaster1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGroupName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSpecialMaster2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJobName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOtherDate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpecialDay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOtherDate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpecialDay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOtherDate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpecialDay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOtherText1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpecialText1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOtherText2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpecialText2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOtherText3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOtherText4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOtherText5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSpecialMemo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSpecialMemo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSpecialMemo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Friend WithEvents txtCustomerKana As DataDynamics.ActiveReports.Label
    Friend WithEvents lblGenderCaption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtGenderName As DataDynamics.ActiveReports.Label
    Friend WithEvents lblBirthDateCaption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtBirthDate As DataDynamics.ActiveReports.Label
    Friend WithEvents lblAddressCaption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtZipCode As DataDynamics.ActiveReports.Label
    Friend WithEvents txtPref As DataDynamics.ActiveReports.Label
    Friend WithEvents txtAddress1 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtAddress2 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblTel1Caption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtTel1 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblTel2Caption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtTel2 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblTel3Caption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtTel3 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblFaxCaption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtFax As DataDynamics.ActiveReports.Label
    Friend WithEvents lblMailCaption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtMail As DataDynamics.ActiveReports.Label
    Friend WithEvents lblMobileMailCaption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtMobileMail As DataDynamics.ActiveReports.Label
    Friend WithEvents lblUrlCaption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtUrl As DataDynamics.ActiveReports.Label
    Friend WithEvents lblWorkPlaceCaption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtWorkPlaceName As DataDynamics.ActiveReports.Label
    Friend WithEvents lblWorkPlaceTelCaption As DataDynamics.ActiveReports.Label
    Friend WithEvents txtWorkPlaceTel As DataDynamics.ActiveReports.Label
    Friend WithEvents txtGroupName As DataDynamics.ActiveReports.Label
    Friend WithEvents txtJobName As DataDynamics.ActiveReports.Label
    Friend WithEvents txtSpecialDay1 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtSpecialDay2 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtSpecialDay3 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtSpecialText1 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtSpecialText2 As DataDynamics.ActiveReports.Label
End Class
