<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptCustomerList
    Inherits DataDynamics.ActiveReports.ActiveReport3

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'ActiveReport デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PageHeader = New DataDynamics.ActiveReports.PageHeader
        Me.Detail = New DataDynamics.ActiveReports.Detail
        Me.lblTitle = New DataDynamics.ActiveReports.Label
        Me.lblCaption1 = New DataDynamics.ActiveReports.Label
        Me.lblCaption2 = New DataDynamics.ActiveReports.Label
        Me.lblCaption3 = New DataDynamics.ActiveReports.Label
        Me.lblCaption4 = New DataDynamics.ActiveReports.Label
        Me.lblCaption5 = New DataDynamics.ActiveReports.Label
        Me.lblLine = New DataDynamics.ActiveReports.Label
        Me.txtCustomerCode = New DataDynamics.ActiveReports.TextBox
        Me.txtCustomerName = New DataDynamics.ActiveReports.TextBox
        Me.txtCustomerKana = New DataDynamics.ActiveReports.TextBox
        Me.txtTel = New DataDynamics.ActiveReports.TextBox
        Me.txtEmail = New DataDynamics.ActiveReports.TextBox
        Me.txtAddress = New DataDynamics.ActiveReports.TextBox
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerKana, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblTitle, Me.lblCaption1, Me.lblCaption2, Me.lblCaption3, Me.lblCaption4, Me.lblCaption5})
        Me.PageHeader.Height = 0.75!
        Me.PageHeader.Name = "PageHeader"
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblLine, Me.txtCustomerCode, Me.txtCustomerName, Me.txtCustomerKana, Me.txtTel, Me.txtEmail, Me.txtAddress})
        Me.Detail.Height = 0.44!
        Me.Detail.Name = "Detail"
        '
        'lblTitle
        '
        Me.lblTitle.Height = 0.35!
        Me.lblTitle.Left = 0!
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Style = "font-size: 14pt; font-weight: bold; text-align: center; "
        Me.lblTitle.Text = "顧客一覧"
        Me.lblTitle.Top = 0!
        Me.lblTitle.Width = 7.2677!
        '
        'lblCaption1
        '
        Me.lblCaption1.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption1.Height = 0.25!
        Me.lblCaption1.Left = 0!
        Me.lblCaption1.Name = "lblCaption1"
        Me.lblCaption1.Style = "font-weight: bold; "
        Me.lblCaption1.Text = "顧客コード"
        Me.lblCaption1.Top = 0.45!
        Me.lblCaption1.Width = 0.9!
        '
        'lblCaption2
        '
        Me.lblCaption2.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption2.Height = 0.25!
        Me.lblCaption2.Left = 0.9!
        Me.lblCaption2.Name = "lblCaption2"
        Me.lblCaption2.Style = "font-weight: bold; "
        Me.lblCaption2.Text = "顧客名／フリガナ"
        Me.lblCaption2.Top = 0.45!
        Me.lblCaption2.Width = 1.9!
        '
        'lblCaption3
        '
        Me.lblCaption3.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption3.Height = 0.25!
        Me.lblCaption3.Left = 2.8!
        Me.lblCaption3.Name = "lblCaption3"
        Me.lblCaption3.Style = "font-weight: bold; "
        Me.lblCaption3.Text = "電話番号"
        Me.lblCaption3.Top = 0.45!
        Me.lblCaption3.Width = 1.4!
        '
        'lblCaption4
        '
        Me.lblCaption4.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption4.Height = 0.25!
        Me.lblCaption4.Left = 4.2!
        Me.lblCaption4.Name = "lblCaption4"
        Me.lblCaption4.Style = "font-weight: bold; "
        Me.lblCaption4.Text = "メールアドレス"
        Me.lblCaption4.Top = 0.45!
        Me.lblCaption4.Width = 1.5!
        '
        'lblCaption5
        '
        Me.lblCaption5.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption5.Height = 0.25!
        Me.lblCaption5.Left = 5.7!
        Me.lblCaption5.Name = "lblCaption5"
        Me.lblCaption5.Style = "font-weight: bold; "
        Me.lblCaption5.Text = "住所"
        Me.lblCaption5.Top = 0.45!
        Me.lblCaption5.Width = 1.5677!
        '
        'lblLine
        '
        Me.lblLine.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblLine.Height = 0.01!
        Me.lblLine.Left = 0!
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Style = ""
        Me.lblLine.Text = ""
        Me.lblLine.Top = 0!
        Me.lblLine.Width = 7.2677!
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.DataField = "CustomerCode"
        Me.txtCustomerCode.Height = 0.36!
        Me.txtCustomerCode.Left = 0.03!
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.Style = ""
        Me.txtCustomerCode.Text = ""
        Me.txtCustomerCode.Top = 0.04!
        Me.txtCustomerCode.Width = 0.84!
        '
        'txtCustomerName
        '
        Me.txtCustomerName.DataField = "CustomerName"
        Me.txtCustomerName.Height = 0.2!
        Me.txtCustomerName.Left = 0.93!
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Style = "font-size: 10pt; "
        Me.txtCustomerName.Text = ""
        Me.txtCustomerName.Top = 0.04!
        Me.txtCustomerName.Width = 1.84!
        '
        'txtCustomerKana
        '
        Me.txtCustomerKana.DataField = "CustomerKana"
        Me.txtCustomerKana.Height = 0.16!
        Me.txtCustomerKana.Left = 0.93!
        Me.txtCustomerKana.Name = "txtCustomerKana"
        Me.txtCustomerKana.Style = "font-size: 7pt; "
        Me.txtCustomerKana.Text = ""
        Me.txtCustomerKana.Top = 0.24!
        Me.txtCustomerKana.Width = 1.84!
        '
        'txtTel
        '
        Me.txtTel.CanGrow = True
        Me.txtTel.DataField = "Tel"
        Me.txtTel.Height = 0.36!
        Me.txtTel.Left = 2.83!
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Style = ""
        Me.txtTel.Text = ""
        Me.txtTel.Top = 0.04!
        Me.txtTel.Width = 1.34!
        '
        'txtEmail
        '
        Me.txtEmail.DataField = "Email"
        Me.txtEmail.Height = 0.36!
        Me.txtEmail.Left = 4.23!
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Style = ""
        Me.txtEmail.Text = ""
        Me.txtEmail.Top = 0.04!
        Me.txtEmail.Width = 1.44!
        '
        'txtAddress
        '
        Me.txtAddress.CanGrow = True
        Me.txtAddress.DataField = "Address"
        Me.txtAddress.Height = 0.36!
        Me.txtAddress.Left = 5.73!
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Style = ""
        Me.txtAddress.Text = ""
        Me.txtAddress.Top = 0.04!
        Me.txtAddress.Width = 1.5077!
        '
        'rptCustomerList
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 7.2677!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; font-weight: normal; font-size: 9pt; col" & _
                    "or: Black; font-family: ""ＭＳ ゴシック""; vertical-align: middle; ddo-char-set: 128; ", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ", "Heading1", "Normal"))
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCaption1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCaption2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCaption3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCaption4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCaption5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerKana, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Friend WithEvents lblTitle As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCaption1 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCaption2 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCaption3 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCaption4 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCaption5 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblLine As DataDynamics.ActiveReports.Label
    Friend WithEvents txtCustomerCode As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCustomerName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCustomerKana As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTel As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtEmail As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtAddress As DataDynamics.ActiveReports.TextBox
End Class
