<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptLabelPrint10
    Inherits DataDynamics.ActiveReports.ActiveReport3

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Component は ActiveReport デザイナで必要です。
    'ActiveReport デザイナを使用して変更してください。
    '分割モード（デザインとコードビューの両方）で編集を行わないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptLabelPrint10))
        Me.Detail = New DataDynamics.ActiveReports.Detail
        Me.lblZip = New DataDynamics.ActiveReports.Label
        Me.lblAddress = New DataDynamics.ActiveReports.Label
        Me.lblCompanyName = New DataDynamics.ActiveReports.Label
        Me.lblUnitPost = New DataDynamics.ActiveReports.Label
        Me.lblCustomerName = New DataDynamics.ActiveReports.Label
        CType(Me.lblZip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCompanyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUnitPost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnCount = 2
        Me.Detail.ColumnDirection = DataDynamics.ActiveReports.ColumnDirection.AcrossDown
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblZip, Me.lblAddress, Me.lblCompanyName, Me.lblUnitPost, Me.lblCustomerName})
        Me.Detail.Height = 2.0!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'lblZip
        '
        Me.lblZip.Border.BottomColor = System.Drawing.Color.Black
        Me.lblZip.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblZip.Border.LeftColor = System.Drawing.Color.Black
        Me.lblZip.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblZip.Border.RightColor = System.Drawing.Color.Black
        Me.lblZip.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblZip.Border.TopColor = System.Drawing.Color.Black
        Me.lblZip.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblZip.DataField = "Zip"
        Me.lblZip.Height = 0.1968504!
        Me.lblZip.HyperLink = Nothing
        Me.lblZip.Left = 0.1574803!
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Style = "ddo-char-set: 1; font-size: 10pt; "
        Me.lblZip.Tag = "10"
        Me.lblZip.Text = "〒100-0000"
        Me.lblZip.Top = 0.1574803!
        Me.lblZip.Width = 3.110236!
        '
        'lblAddress
        '
        Me.lblAddress.Border.BottomColor = System.Drawing.Color.Black
        Me.lblAddress.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblAddress.Border.LeftColor = System.Drawing.Color.Black
        Me.lblAddress.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblAddress.Border.RightColor = System.Drawing.Color.Black
        Me.lblAddress.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblAddress.Border.TopColor = System.Drawing.Color.Black
        Me.lblAddress.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblAddress.DataField = "Address"
        Me.lblAddress.Height = 0.3937008!
        Me.lblAddress.HyperLink = Nothing
        Me.lblAddress.Left = 0.1574803!
        Me.lblAddress.LineSpacing = 1.0!
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Style = "ddo-char-set: 1; font-size: 10pt; vertical-align: top; "
        Me.lblAddress.Tag = "10"
        Me.lblAddress.Text = "東京都千代田区見本町1-2-3"
        Me.lblAddress.Top = 0.3937008!
        Me.lblAddress.Width = 3.110236!
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Border.BottomColor = System.Drawing.Color.Black
        Me.lblCompanyName.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblCompanyName.Border.LeftColor = System.Drawing.Color.Black
        Me.lblCompanyName.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblCompanyName.Border.RightColor = System.Drawing.Color.Black
        Me.lblCompanyName.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblCompanyName.Border.TopColor = System.Drawing.Color.Black
        Me.lblCompanyName.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblCompanyName.DataField = "CompanyName"
        Me.lblCompanyName.Height = 0.3937008!
        Me.lblCompanyName.HyperLink = Nothing
        Me.lblCompanyName.Left = 0.1574803!
        Me.lblCompanyName.LineSpacing = 1.0!
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Style = "ddo-char-set: 1; font-size: 11.7pt; vertical-align: middle; "
        Me.lblCompanyName.Tag = "15.1"
        Me.lblCompanyName.Text = "有限会社サンプル商会"
        Me.lblCompanyName.Top = 0.8267717!
        Me.lblCompanyName.Width = 3.110236!
        '
        'lblUnitPost
        '
        Me.lblUnitPost.Border.BottomColor = System.Drawing.Color.Black
        Me.lblUnitPost.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblUnitPost.Border.LeftColor = System.Drawing.Color.Black
        Me.lblUnitPost.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblUnitPost.Border.RightColor = System.Drawing.Color.Black
        Me.lblUnitPost.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblUnitPost.Border.TopColor = System.Drawing.Color.Black
        Me.lblUnitPost.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblUnitPost.DataField = "UnitPost"
        Me.lblUnitPost.Height = 0.2362205!
        Me.lblUnitPost.HyperLink = Nothing
        Me.lblUnitPost.Left = 0.1574803!
        Me.lblUnitPost.LineSpacing = 1.0!
        Me.lblUnitPost.Name = "lblUnitPost"
        Me.lblUnitPost.Style = "ddo-char-set: 1; font-size: 10pt; vertical-align: bottom; "
        Me.lblUnitPost.Tag = "10"
        Me.lblUnitPost.Text = "○○部 ××課 □□担当"
        Me.lblUnitPost.Top = 1.259843!
        Me.lblUnitPost.Width = 3.110236!
        '
        'lblCustomerName
        '
        Me.lblCustomerName.Border.BottomColor = System.Drawing.Color.Black
        Me.lblCustomerName.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblCustomerName.Border.LeftColor = System.Drawing.Color.Black
        Me.lblCustomerName.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblCustomerName.Border.RightColor = System.Drawing.Color.Black
        Me.lblCustomerName.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblCustomerName.Border.TopColor = System.Drawing.Color.Black
        Me.lblCustomerName.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.lblCustomerName.DataField = "CustomerName"
        Me.lblCustomerName.Height = 0.2755905!
        Me.lblCustomerName.HyperLink = Nothing
        Me.lblCustomerName.Left = 0.1574803!
        Me.lblCustomerName.LineSpacing = 1.0!
        Me.lblCustomerName.Name = "lblCustomerName"
        Me.lblCustomerName.Style = "ddo-char-set: 1; text-align: center; font-size: 15.1pt; vertical-align: bottom; "
        Me.lblCustomerName.Tag = "15.1"
        Me.lblCustomerName.Text = "山田　太郎 様"
        Me.lblCustomerName.Top = 1.535433!
        Me.lblCustomerName.Width = 3.110236!
        '
        'rptLabelPrint10
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.0!
        Me.PageSettings.Margins.Left = 0.7322835!
        Me.PageSettings.Margins.Right = 0.0!
        Me.PageSettings.Margins.Top = 0.8346456!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 6.80315!
        Me.Sections.Add(Me.Detail)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; col" & _
                    "or: Black; font-family: ""ＭＳ Ｐ明朝""; vertical-align: middle; ddo-char-set: 186; ", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 14pt; font-weight: bold; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ", "Heading3", "Normal"))
        CType(Me.lblZip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCompanyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUnitPost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Friend WithEvents lblZip As DataDynamics.ActiveReports.Label
    Friend WithEvents lblAddress As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCompanyName As DataDynamics.ActiveReports.Label
    Friend WithEvents lblUnitPost As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCustomerName As DataDynamics.ActiveReports.Label
End Class
