<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptContactListOld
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
        Me.lblCaption6 = New DataDynamics.ActiveReports.Label
        Me.lblCaption7 = New DataDynamics.ActiveReports.Label
        Me.lblCaption8 = New DataDynamics.ActiveReports.Label
        Me.lblCaption9 = New DataDynamics.ActiveReports.Label
        Me.lblCaption10 = New DataDynamics.ActiveReports.Label
        Me.lblLine = New DataDynamics.ActiveReports.Label
        Me.txtSDate = New DataDynamics.ActiveReports.TextBox
        Me.txtCustomerCode = New DataDynamics.ActiveReports.TextBox
        Me.txtCustomerName = New DataDynamics.ActiveReports.TextBox
        Me.txtStatus = New DataDynamics.ActiveReports.TextBox
        Me.txtFolderName = New DataDynamics.ActiveReports.TextBox
        Me.txtTantouName = New DataDynamics.ActiveReports.TextBox
        Me.txtWriterName = New DataDynamics.ActiveReports.TextBox
        Me.txtOfficialName = New DataDynamics.ActiveReports.TextBox
        Me.txtTitle = New DataDynamics.ActiveReports.TextBox
        Me.txtDetail = New DataDynamics.ActiveReports.TextBox
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFolderName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTantouName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWriterName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOfficialName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblTitle, Me.lblCaption1, Me.lblCaption2, Me.lblCaption3, Me.lblCaption4, Me.lblCaption5, Me.lblCaption6, Me.lblCaption7, Me.lblCaption8, Me.lblCaption9, Me.lblCaption10})
        Me.PageHeader.Height = 0.75!
        Me.PageHeader.Name = "PageHeader"
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblLine, Me.txtSDate, Me.txtCustomerCode, Me.txtCustomerName, Me.txtStatus, Me.txtFolderName, Me.txtTantouName, Me.txtWriterName, Me.txtOfficialName, Me.txtTitle, Me.txtDetail})
        Me.Detail.Height = 0.3!
        Me.Detail.Name = "Detail"
        '
        'lblTitle
        '
        Me.lblTitle.Height = 0.35!
        Me.lblTitle.Left = 0!
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Style = "font-size: 14pt; font-weight: bold; text-align: center; "
        Me.lblTitle.Text = "対応履歴"
        Me.lblTitle.Top = 0!
        Me.lblTitle.Width = 10.6929!
        '
        'lblCaption1
        '
        Me.lblCaption1.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption1.Height = 0.25!
        Me.lblCaption1.Left = 0.03!
        Me.lblCaption1.Name = "lblCaption1"
        Me.lblCaption1.Style = "font-weight: bold; "
        Me.lblCaption1.Text = "対応日"
        Me.lblCaption1.Top = 0.45!
        Me.lblCaption1.Width = 1.24!
        '
        'lblCaption2
        '
        Me.lblCaption2.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption2.Height = 0.25!
        Me.lblCaption2.Left = 1.33!
        Me.lblCaption2.Name = "lblCaption2"
        Me.lblCaption2.Style = "font-weight: bold; "
        Me.lblCaption2.Text = "顧客コード"
        Me.lblCaption2.Top = 0.45!
        Me.lblCaption2.Width = 0.74!
        '
        'lblCaption3
        '
        Me.lblCaption3.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption3.Height = 0.25!
        Me.lblCaption3.Left = 2.13!
        Me.lblCaption3.Name = "lblCaption3"
        Me.lblCaption3.Style = "font-weight: bold; "
        Me.lblCaption3.Text = "顧客名"
        Me.lblCaption3.Top = 0.45!
        Me.lblCaption3.Width = 1.24!
        '
        'lblCaption4
        '
        Me.lblCaption4.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption4.Height = 0.25!
        Me.lblCaption4.Left = 3.43!
        Me.lblCaption4.Name = "lblCaption4"
        Me.lblCaption4.Style = "font-weight: bold; text-align: center; "
        Me.lblCaption4.Text = "状態"
        Me.lblCaption4.Top = 0.45!
        Me.lblCaption4.Width = 0.34!
        '
        'lblCaption5
        '
        Me.lblCaption5.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption5.Height = 0.25!
        Me.lblCaption5.Left = 3.83!
        Me.lblCaption5.Name = "lblCaption5"
        Me.lblCaption5.Style = "font-weight: bold; "
        Me.lblCaption5.Text = "対応分類"
        Me.lblCaption5.Top = 0.45!
        Me.lblCaption5.Width = 0.94!
        '
        'lblCaption6
        '
        Me.lblCaption6.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption6.Height = 0.25!
        Me.lblCaption6.Left = 4.83!
        Me.lblCaption6.Name = "lblCaption6"
        Me.lblCaption6.Style = "font-weight: bold; "
        Me.lblCaption6.Text = "担当者"
        Me.lblCaption6.Top = 0.45!
        Me.lblCaption6.Width = 0.94!
        '
        'lblCaption7
        '
        Me.lblCaption7.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption7.Height = 0.25!
        Me.lblCaption7.Left = 5.83!
        Me.lblCaption7.Name = "lblCaption7"
        Me.lblCaption7.Style = "font-weight: bold; "
        Me.lblCaption7.Text = "記録者"
        Me.lblCaption7.Top = 0.45!
        Me.lblCaption7.Width = 0.84!
        '
        'lblCaption8
        '
        Me.lblCaption8.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption8.Height = 0.25!
        Me.lblCaption8.Left = 6.73!
        Me.lblCaption8.Name = "lblCaption8"
        Me.lblCaption8.Style = "font-weight: bold; "
        Me.lblCaption8.Text = "関係者"
        Me.lblCaption8.Top = 0.45!
        Me.lblCaption8.Width = 0.94!
        '
        'lblCaption9
        '
        Me.lblCaption9.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption9.Height = 0.25!
        Me.lblCaption9.Left = 7.73!
        Me.lblCaption9.Name = "lblCaption9"
        Me.lblCaption9.Style = "font-weight: bold; "
        Me.lblCaption9.Text = "概要"
        Me.lblCaption9.Top = 0.45!
        Me.lblCaption9.Width = 1.14!
        '
        'lblCaption10
        '
        Me.lblCaption10.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption10.Height = 0.25!
        Me.lblCaption10.Left = 8.93!
        Me.lblCaption10.Name = "lblCaption10"
        Me.lblCaption10.Style = "font-weight: bold; "
        Me.lblCaption10.Text = "内容"
        Me.lblCaption10.Top = 0.45!
        Me.lblCaption10.Width = 1.7329!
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
        Me.lblLine.Width = 10.6929!
        '
        'txtSDate
        '
        Me.txtSDate.CanGrow = True
        Me.txtSDate.DataField = "SDate"
        Me.txtSDate.Height = 0.22!
        Me.txtSDate.Left = 0.03!
        Me.txtSDate.Name = "txtSDate"
        Me.txtSDate.Style = ""
        Me.txtSDate.Text = ""
        Me.txtSDate.Top = 0.04!
        Me.txtSDate.Width = 1.24!
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.DataField = "CustomerCode"
        Me.txtCustomerCode.Height = 0.22!
        Me.txtCustomerCode.Left = 1.33!
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.Style = ""
        Me.txtCustomerCode.Text = ""
        Me.txtCustomerCode.Top = 0.04!
        Me.txtCustomerCode.Width = 0.74!
        '
        'txtCustomerName
        '
        Me.txtCustomerName.DataField = "CustomerName"
        Me.txtCustomerName.Height = 0.22!
        Me.txtCustomerName.Left = 2.13!
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Style = ""
        Me.txtCustomerName.Text = ""
        Me.txtCustomerName.Top = 0.04!
        Me.txtCustomerName.Width = 1.24!
        '
        'txtStatus
        '
        Me.txtStatus.DataField = "Status"
        Me.txtStatus.Height = 0.22!
        Me.txtStatus.Left = 3.43!
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Style = "text-align: center; "
        Me.txtStatus.Text = ""
        Me.txtStatus.Top = 0.04!
        Me.txtStatus.Width = 0.34!
        '
        'txtFolderName
        '
        Me.txtFolderName.DataField = "FolderName"
        Me.txtFolderName.Height = 0.22!
        Me.txtFolderName.Left = 3.83!
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.Style = ""
        Me.txtFolderName.Text = ""
        Me.txtFolderName.Top = 0.04!
        Me.txtFolderName.Width = 0.94!
        '
        'txtTantouName
        '
        Me.txtTantouName.DataField = "TantouName"
        Me.txtTantouName.Height = 0.22!
        Me.txtTantouName.Left = 4.83!
        Me.txtTantouName.Name = "txtTantouName"
        Me.txtTantouName.Style = ""
        Me.txtTantouName.Text = ""
        Me.txtTantouName.Top = 0.04!
        Me.txtTantouName.Width = 0.94!
        '
        'txtWriterName
        '
        Me.txtWriterName.DataField = "WriterName"
        Me.txtWriterName.Height = 0.22!
        Me.txtWriterName.Left = 5.83!
        Me.txtWriterName.Name = "txtWriterName"
        Me.txtWriterName.Style = ""
        Me.txtWriterName.Text = ""
        Me.txtWriterName.Top = 0.04!
        Me.txtWriterName.Width = 0.84!
        '
        'txtOfficialName
        '
        Me.txtOfficialName.DataField = "OfficialName"
        Me.txtOfficialName.Height = 0.22!
        Me.txtOfficialName.Left = 6.73!
        Me.txtOfficialName.Name = "txtOfficialName"
        Me.txtOfficialName.Style = ""
        Me.txtOfficialName.Text = ""
        Me.txtOfficialName.Top = 0.04!
        Me.txtOfficialName.Width = 0.94!
        '
        'txtTitle
        '
        Me.txtTitle.DataField = "Title"
        Me.txtTitle.Height = 0.22!
        Me.txtTitle.Left = 7.73!
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Style = ""
        Me.txtTitle.Text = ""
        Me.txtTitle.Top = 0.04!
        Me.txtTitle.Width = 1.14!
        '
        'txtDetail
        '
        Me.txtDetail.CanGrow = True
        Me.txtDetail.DataField = "Detail"
        Me.txtDetail.Height = 0.22!
        Me.txtDetail.Left = 8.93!
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.Style = ""
        Me.txtDetail.Text = ""
        Me.txtDetail.Top = 0.04!
        Me.txtDetail.Width = 1.7329!
        '
        'rptContactListOld
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 10.6929!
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
        CType(Me.lblCaption6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCaption7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCaption8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCaption9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCaption10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFolderName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTantouName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWriterName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOfficialName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDetail, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblCaption6 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCaption7 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCaption8 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCaption9 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblCaption10 As DataDynamics.ActiveReports.Label
    Friend WithEvents lblLine As DataDynamics.ActiveReports.Label
    Friend WithEvents txtSDate As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCustomerCode As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCustomerName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtStatus As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtFolderName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTantouName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtWriterName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtOfficialName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTitle As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtDetail As DataDynamics.ActiveReports.TextBox
End Class
