<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptSalesList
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
        Me.txtSalesDate = New DataDynamics.ActiveReports.TextBox
        Me.txtCustomerName = New DataDynamics.ActiveReports.TextBox
        Me.txtOfficialName = New DataDynamics.ActiveReports.TextBox
        Me.txtProductName = New DataDynamics.ActiveReports.TextBox
        Me.txtSubtotal = New DataDynamics.ActiveReports.TextBox
        Me.txtAdjust = New DataDynamics.ActiveReports.TextBox
        Me.txtTotal = New DataDynamics.ActiveReports.TextBox
        Me.txtTax = New DataDynamics.ActiveReports.TextBox
        Me.txtTantouName = New DataDynamics.ActiveReports.TextBox
        Me.txtMemo = New DataDynamics.ActiveReports.TextBox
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
        CType(Me.txtSalesDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOfficialName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProductName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubtotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTantouName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblLine, Me.txtSalesDate, Me.txtCustomerName, Me.txtOfficialName, Me.txtProductName, Me.txtSubtotal, Me.txtAdjust, Me.txtTotal, Me.txtTax, Me.txtTantouName, Me.txtMemo})
        Me.Detail.Height = 0.3!
        Me.Detail.Name = "Detail"
        '
        'lblTitle
        '
        Me.lblTitle.Height = 0.35!
        Me.lblTitle.Left = 0!
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Style = "font-size: 14pt; font-weight: bold; text-align: center; "
        Me.lblTitle.Text = "購買一覧"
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
        Me.lblCaption1.Text = "購買日"
        Me.lblCaption1.Top = 0.45!
        Me.lblCaption1.Width = 0.84!
        '
        'lblCaption2
        '
        Me.lblCaption2.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption2.Height = 0.25!
        Me.lblCaption2.Left = 0.93!
        Me.lblCaption2.Name = "lblCaption2"
        Me.lblCaption2.Style = "font-weight: bold; "
        Me.lblCaption2.Text = "顧客名"
        Me.lblCaption2.Top = 0.45!
        Me.lblCaption2.Width = 1.44!
        '
        'lblCaption3
        '
        Me.lblCaption3.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption3.Height = 0.25!
        Me.lblCaption3.Left = 2.43!
        Me.lblCaption3.Name = "lblCaption3"
        Me.lblCaption3.Style = "font-weight: bold; "
        Me.lblCaption3.Text = "関係者"
        Me.lblCaption3.Top = 0.45!
        Me.lblCaption3.Width = 1.14!
        '
        'lblCaption4
        '
        Me.lblCaption4.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption4.Height = 0.25!
        Me.lblCaption4.Left = 3.63!
        Me.lblCaption4.Name = "lblCaption4"
        Me.lblCaption4.Style = "font-weight: bold; "
        Me.lblCaption4.Text = "商品"
        Me.lblCaption4.Top = 0.45!
        Me.lblCaption4.Width = 1.74!
        '
        'lblCaption5
        '
        Me.lblCaption5.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption5.Height = 0.25!
        Me.lblCaption5.Left = 5.43!
        Me.lblCaption5.Name = "lblCaption5"
        Me.lblCaption5.Style = "font-weight: bold; text-align: right; "
        Me.lblCaption5.Text = "小計"
        Me.lblCaption5.Top = 0.45!
        Me.lblCaption5.Width = 0.74!
        '
        'lblCaption6
        '
        Me.lblCaption6.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption6.Height = 0.25!
        Me.lblCaption6.Left = 6.23!
        Me.lblCaption6.Name = "lblCaption6"
        Me.lblCaption6.Style = "font-weight: bold; text-align: right; "
        Me.lblCaption6.Text = "調整"
        Me.lblCaption6.Top = 0.45!
        Me.lblCaption6.Width = 0.64!
        '
        'lblCaption7
        '
        Me.lblCaption7.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption7.Height = 0.25!
        Me.lblCaption7.Left = 6.93!
        Me.lblCaption7.Name = "lblCaption7"
        Me.lblCaption7.Style = "font-weight: bold; text-align: right; "
        Me.lblCaption7.Text = "合計"
        Me.lblCaption7.Top = 0.45!
        Me.lblCaption7.Width = 0.74!
        '
        'lblCaption8
        '
        Me.lblCaption8.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption8.Height = 0.25!
        Me.lblCaption8.Left = 7.73!
        Me.lblCaption8.Name = "lblCaption8"
        Me.lblCaption8.Style = "font-weight: bold; text-align: right; "
        Me.lblCaption8.Text = "消費税"
        Me.lblCaption8.Top = 0.45!
        Me.lblCaption8.Width = 0.64!
        '
        'lblCaption9
        '
        Me.lblCaption9.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption9.Height = 0.25!
        Me.lblCaption9.Left = 8.43!
        Me.lblCaption9.Name = "lblCaption9"
        Me.lblCaption9.Style = "font-weight: bold; "
        Me.lblCaption9.Text = "担当者"
        Me.lblCaption9.Top = 0.45!
        Me.lblCaption9.Width = 0.94!
        '
        'lblCaption10
        '
        Me.lblCaption10.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption10.Height = 0.25!
        Me.lblCaption10.Left = 9.43!
        Me.lblCaption10.Name = "lblCaption10"
        Me.lblCaption10.Style = "font-weight: bold; "
        Me.lblCaption10.Text = "メモ"
        Me.lblCaption10.Top = 0.45!
        Me.lblCaption10.Width = 1.23!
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
        'txtSalesDate
        '
        Me.txtSalesDate.DataField = "SalesDate"
        Me.txtSalesDate.Height = 0.22!
        Me.txtSalesDate.Left = 0.03!
        Me.txtSalesDate.Name = "txtSalesDate"
        Me.txtSalesDate.Style = ""
        Me.txtSalesDate.Text = ""
        Me.txtSalesDate.Top = 0.04!
        Me.txtSalesDate.Width = 0.84!
        '
        'txtCustomerName
        '
        Me.txtCustomerName.DataField = "CustomerName"
        Me.txtCustomerName.Height = 0.22!
        Me.txtCustomerName.Left = 0.93!
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Style = ""
        Me.txtCustomerName.Text = ""
        Me.txtCustomerName.Top = 0.04!
        Me.txtCustomerName.Width = 1.44!
        '
        'txtOfficialName
        '
        Me.txtOfficialName.DataField = "OfficialName"
        Me.txtOfficialName.Height = 0.22!
        Me.txtOfficialName.Left = 2.43!
        Me.txtOfficialName.Name = "txtOfficialName"
        Me.txtOfficialName.Style = ""
        Me.txtOfficialName.Text = ""
        Me.txtOfficialName.Top = 0.04!
        Me.txtOfficialName.Width = 1.14!
        '
        'txtProductName
        '
        Me.txtProductName.DataField = "ProductName"
        Me.txtProductName.Height = 0.22!
        Me.txtProductName.Left = 3.63!
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.Style = ""
        Me.txtProductName.Text = ""
        Me.txtProductName.Top = 0.04!
        Me.txtProductName.Width = 1.74!
        '
        'txtSubtotal
        '
        Me.txtSubtotal.DataField = "Subtotal"
        Me.txtSubtotal.Height = 0.22!
        Me.txtSubtotal.Left = 5.43!
        Me.txtSubtotal.Name = "txtSubtotal"
        Me.txtSubtotal.Style = "text-align: right; "
        Me.txtSubtotal.Text = ""
        Me.txtSubtotal.Top = 0.04!
        Me.txtSubtotal.Width = 0.74!
        '
        'txtAdjust
        '
        Me.txtAdjust.DataField = "Adjust"
        Me.txtAdjust.Height = 0.22!
        Me.txtAdjust.Left = 6.23!
        Me.txtAdjust.Name = "txtAdjust"
        Me.txtAdjust.Style = "text-align: right; "
        Me.txtAdjust.Text = ""
        Me.txtAdjust.Top = 0.04!
        Me.txtAdjust.Width = 0.64!
        '
        'txtTotal
        '
        Me.txtTotal.DataField = "Total"
        Me.txtTotal.Height = 0.22!
        Me.txtTotal.Left = 6.93!
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Style = "text-align: right; "
        Me.txtTotal.Text = ""
        Me.txtTotal.Top = 0.04!
        Me.txtTotal.Width = 0.74!
        '
        'txtTax
        '
        Me.txtTax.DataField = "Tax"
        Me.txtTax.Height = 0.22!
        Me.txtTax.Left = 7.73!
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Style = "text-align: right; "
        Me.txtTax.Text = ""
        Me.txtTax.Top = 0.04!
        Me.txtTax.Width = 0.64!
        '
        'txtTantouName
        '
        Me.txtTantouName.DataField = "TantouName"
        Me.txtTantouName.Height = 0.22!
        Me.txtTantouName.Left = 8.43!
        Me.txtTantouName.Name = "txtTantouName"
        Me.txtTantouName.Style = ""
        Me.txtTantouName.Text = ""
        Me.txtTantouName.Top = 0.04!
        Me.txtTantouName.Width = 0.94!
        '
        'txtMemo
        '
        Me.txtMemo.CanGrow = True
        Me.txtMemo.DataField = "Memo"
        Me.txtMemo.Height = 0.22!
        Me.txtMemo.Left = 9.43!
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Style = ""
        Me.txtMemo.Text = ""
        Me.txtMemo.Top = 0.04!
        Me.txtMemo.Width = 1.23!
        '
        'rptSalesList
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
        CType(Me.txtSalesDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOfficialName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProductName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubtotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTantouName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtSalesDate As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCustomerName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtOfficialName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtProductName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtSubtotal As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtAdjust As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTotal As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTax As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtTantouName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtMemo As DataDynamics.ActiveReports.TextBox
End Class
