<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptScheduleList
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
        Me.txtStatus = New DataDynamics.ActiveReports.TextBox
        Me.txtScope = New DataDynamics.ActiveReports.TextBox
        Me.txtCustomerName = New DataDynamics.ActiveReports.TextBox
        Me.txtPlace = New DataDynamics.ActiveReports.TextBox
        Me.txtDetail = New DataDynamics.ActiveReports.TextBox
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCaption5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtScope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPlace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDetail, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblLine, Me.txtStatus, Me.txtScope, Me.txtCustomerName, Me.txtPlace, Me.txtDetail})
        Me.Detail.Height = 0.35!
        Me.Detail.Name = "Detail"
        '
        'lblTitle
        '
        Me.lblTitle.Height = 0.35!
        Me.lblTitle.Left = 0!
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Style = "font-size: 14pt; font-weight: bold; text-align: center; "
        Me.lblTitle.Text = "スケジュール"
        Me.lblTitle.Top = 0!
        Me.lblTitle.Width = 7.2677!
        '
        'lblCaption1
        '
        Me.lblCaption1.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption1.Height = 0.25!
        Me.lblCaption1.Left = 0.03!
        Me.lblCaption1.Name = "lblCaption1"
        Me.lblCaption1.Style = "font-weight: bold; text-align: center; "
        Me.lblCaption1.Text = "状態"
        Me.lblCaption1.Top = 0.45!
        Me.lblCaption1.Width = 0.44!
        '
        'lblCaption2
        '
        Me.lblCaption2.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption2.Height = 0.25!
        Me.lblCaption2.Left = 0.53!
        Me.lblCaption2.Name = "lblCaption2"
        Me.lblCaption2.Style = "font-weight: bold; "
        Me.lblCaption2.Text = "日時"
        Me.lblCaption2.Top = 0.45!
        Me.lblCaption2.Width = 1.54!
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
        Me.lblCaption3.Width = 1.44!
        '
        'lblCaption4
        '
        Me.lblCaption4.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption4.Height = 0.25!
        Me.lblCaption4.Left = 3.63!
        Me.lblCaption4.Name = "lblCaption4"
        Me.lblCaption4.Style = "font-weight: bold; "
        Me.lblCaption4.Text = "場所"
        Me.lblCaption4.Top = 0.45!
        Me.lblCaption4.Width = 1.24!
        '
        'lblCaption5
        '
        Me.lblCaption5.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.lblCaption5.Height = 0.25!
        Me.lblCaption5.Left = 4.93!
        Me.lblCaption5.Name = "lblCaption5"
        Me.lblCaption5.Style = "font-weight: bold; "
        Me.lblCaption5.Text = "内容"
        Me.lblCaption5.Top = 0.45!
        Me.lblCaption5.Width = 2.3077!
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
        'txtStatus
        '
        Me.txtStatus.DataField = "Status"
        Me.txtStatus.Height = 0.27!
        Me.txtStatus.Left = 0.03!
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Style = "text-align: center; "
        Me.txtStatus.Text = ""
        Me.txtStatus.Top = 0.04!
        Me.txtStatus.Width = 0.44!
        '
        'txtScope
        '
        Me.txtScope.DataField = "Scope"
        Me.txtScope.Height = 0.27!
        Me.txtScope.Left = 0.53!
        Me.txtScope.Name = "txtScope"
        Me.txtScope.Style = ""
        Me.txtScope.Text = ""
        Me.txtScope.Top = 0.04!
        Me.txtScope.Width = 1.54!
        '
        'txtCustomerName
        '
        Me.txtCustomerName.DataField = "CustomerName"
        Me.txtCustomerName.Height = 0.27!
        Me.txtCustomerName.Left = 2.13!
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Style = ""
        Me.txtCustomerName.Text = ""
        Me.txtCustomerName.Top = 0.04!
        Me.txtCustomerName.Width = 1.44!
        '
        'txtPlace
        '
        Me.txtPlace.DataField = "Place"
        Me.txtPlace.Height = 0.27!
        Me.txtPlace.Left = 3.63!
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Style = ""
        Me.txtPlace.Text = ""
        Me.txtPlace.Top = 0.04!
        Me.txtPlace.Width = 1.24!
        '
        'txtDetail
        '
        Me.txtDetail.CanGrow = True
        Me.txtDetail.DataField = "Detail"
        Me.txtDetail.Height = 0.27!
        Me.txtDetail.Left = 4.93!
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.Style = ""
        Me.txtDetail.Text = ""
        Me.txtDetail.Top = 0.04!
        Me.txtDetail.Width = 2.3077!
        '
        'rptScheduleList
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
        CType(Me.txtStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtScope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPlace, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblLine As DataDynamics.ActiveReports.Label
    Friend WithEvents txtStatus As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtScope As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCustomerName As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtPlace As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtDetail As DataDynamics.ActiveReports.TextBox
End Class
