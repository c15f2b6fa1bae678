<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCustomerSummary
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblLastActionDate = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbTantou = New System.Windows.Forms.ComboBox
        Me.pLimit = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudLimit = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkUseLimit = New System.Windows.Forms.CheckBox
        Me.txtKeyword = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.rdoNotAll = New System.Windows.Forms.RadioButton
        Me.rdoAll = New System.Windows.Forms.RadioButton
        Me.gbDisplayItem = New System.Windows.Forms.GroupBox
        Me.flpDisplayItem = New System.Windows.Forms.FlowLayoutPanel
        Me.chkContact = New System.Windows.Forms.CheckBox
        Me.chkSchedule = New System.Windows.Forms.CheckBox
        Me.chkEvent = New System.Windows.Forms.CheckBox
        Me.chkSales = New System.Windows.Forms.CheckBox
        Me.chkProject = New System.Windows.Forms.CheckBox
        Me.chkEstimate = New System.Windows.Forms.CheckBox
        Me.ctbEndDate = New Dsr.Controls.CalendarTextBox
        Me.ctbStartDate = New Dsr.Controls.CalendarTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.lblAllCount = New System.Windows.Forms.Label
        Me.lblHitCount = New System.Windows.Forms.Label
        Me.lblDisplayCount = New System.Windows.Forms.Label
        Me.reportList = New TelreLin.ucSummaryList
        Me.navi = New TelreLin.ucNavigation
        Me.GroupBox1.SuspendLayout()
        Me.pLimit.SuspendLayout()
        CType(Me.nudLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDisplayItem.SuspendLayout()
        Me.flpDisplayItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 565)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "最終記録日"
        '
        'lblLastActionDate
        '
        Me.lblLastActionDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLastActionDate.Location = New System.Drawing.Point(5, 580)
        Me.lblLastActionDate.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLastActionDate.Name = "lblLastActionDate"
        Me.lblLastActionDate.Size = New System.Drawing.Size(120, 20)
        Me.lblLastActionDate.TabIndex = 5
        Me.lblLastActionDate.Text = "9999/99/99"
        Me.lblLastActionDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbTantou)
        Me.GroupBox1.Controls.Add(Me.pLimit)
        Me.GroupBox1.Controls.Add(Me.chkUseLimit)
        Me.GroupBox1.Controls.Add(Me.txtKeyword)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.rdoNotAll)
        Me.GroupBox1.Controls.Add(Me.rdoAll)
        Me.GroupBox1.Controls.Add(Me.gbDisplayItem)
        Me.GroupBox1.Controls.Add(Me.ctbEndDate)
        Me.GroupBox1.Controls.Add(Me.ctbStartDate)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(279, 333)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "条件"
        '
        'cmbTantou
        '
        Me.cmbTantou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTantou.FormattingEnabled = True
        Me.cmbTantou.Location = New System.Drawing.Point(77, 242)
        Me.cmbTantou.Name = "cmbTantou"
        Me.cmbTantou.Size = New System.Drawing.Size(135, 20)
        Me.cmbTantou.TabIndex = 11
        '
        'pLimit
        '
        Me.pLimit.Controls.Add(Me.Label10)
        Me.pLimit.Controls.Add(Me.nudLimit)
        Me.pLimit.Controls.Add(Me.Label11)
        Me.pLimit.Enabled = False
        Me.pLimit.Location = New System.Drawing.Point(89, 299)
        Me.pLimit.Name = "pLimit"
        Me.pLimit.Size = New System.Drawing.Size(184, 25)
        Me.pLimit.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "直近の"
        '
        'nudLimit
        '
        Me.nudLimit.Location = New System.Drawing.Point(48, 3)
        Me.nudLimit.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudLimit.Name = "nudLimit"
        Me.nudLimit.Size = New System.Drawing.Size(60, 19)
        Me.nudLimit.TabIndex = 1
        Me.nudLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLimit.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(114, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "件を表示"
        '
        'chkUseLimit
        '
        Me.chkUseLimit.AutoSize = True
        Me.chkUseLimit.Checked = True
        Me.chkUseLimit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseLimit.Location = New System.Drawing.Point(14, 304)
        Me.chkUseLimit.Name = "chkUseLimit"
        Me.chkUseLimit.Size = New System.Drawing.Size(72, 16)
        Me.chkUseLimit.TabIndex = 12
        Me.chkUseLimit.Text = "件数制限"
        Me.chkUseLimit.UseVisualStyleBackColor = True
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(77, 217)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(135, 19)
        Me.txtKeyword.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "担当者："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "キーワード："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "内容表示："
        '
        'rdoNotAll
        '
        Me.rdoNotAll.AutoSize = True
        Me.rdoNotAll.Checked = True
        Me.rdoNotAll.Location = New System.Drawing.Point(127, 195)
        Me.rdoNotAll.Name = "rdoNotAll"
        Me.rdoNotAll.Size = New System.Drawing.Size(47, 16)
        Me.rdoNotAll.TabIndex = 7
        Me.rdoNotAll.TabStop = True
        Me.rdoNotAll.Text = "一部"
        Me.rdoNotAll.UseVisualStyleBackColor = True
        '
        'rdoAll
        '
        Me.rdoAll.AutoSize = True
        Me.rdoAll.Location = New System.Drawing.Point(77, 195)
        Me.rdoAll.Name = "rdoAll"
        Me.rdoAll.Size = New System.Drawing.Size(44, 16)
        Me.rdoAll.TabIndex = 6
        Me.rdoAll.TabStop = True
        Me.rdoAll.Text = "全て"
        Me.rdoAll.UseVisualStyleBackColor = True
        '
        'gbDisplayItem
        '
        Me.gbDisplayItem.Controls.Add(Me.flpDisplayItem)
        Me.gbDisplayItem.Location = New System.Drawing.Point(6, 75)
        Me.gbDisplayItem.Name = "gbDisplayItem"
        Me.gbDisplayItem.Size = New System.Drawing.Size(267, 114)
        Me.gbDisplayItem.TabIndex = 4
        Me.gbDisplayItem.TabStop = False
        Me.gbDisplayItem.Text = "表示項目："
        '
        'flpDisplayItem
        '
        Me.flpDisplayItem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpDisplayItem.Controls.Add(Me.chkContact)
        Me.flpDisplayItem.Controls.Add(Me.chkSchedule)
        Me.flpDisplayItem.Controls.Add(Me.chkEvent)
        Me.flpDisplayItem.Controls.Add(Me.chkSales)
        Me.flpDisplayItem.Controls.Add(Me.chkProject)
        Me.flpDisplayItem.Controls.Add(Me.chkEstimate)
        Me.flpDisplayItem.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpDisplayItem.Location = New System.Drawing.Point(7, 19)
        Me.flpDisplayItem.Name = "flpDisplayItem"
        Me.flpDisplayItem.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.flpDisplayItem.Size = New System.Drawing.Size(254, 89)
        Me.flpDisplayItem.TabIndex = 0
        '
        'chkContact
        '
        Me.chkContact.Checked = True
        Me.chkContact.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContact.Location = New System.Drawing.Point(13, 3)
        Me.chkContact.Name = "chkContact"
        Me.chkContact.Size = New System.Drawing.Size(80, 16)
        Me.chkContact.TabIndex = 0
        Me.chkContact.Text = "対応履歴"
        Me.chkContact.UseVisualStyleBackColor = True
        '
        'chkSchedule
        '
        Me.chkSchedule.Checked = True
        Me.chkSchedule.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSchedule.Location = New System.Drawing.Point(13, 25)
        Me.chkSchedule.Name = "chkSchedule"
        Me.chkSchedule.Size = New System.Drawing.Size(80, 16)
        Me.chkSchedule.TabIndex = 1
        Me.chkSchedule.Text = "スケジュール"
        Me.chkSchedule.UseVisualStyleBackColor = True
        '
        'chkEvent
        '
        Me.chkEvent.Checked = True
        Me.chkEvent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEvent.Location = New System.Drawing.Point(13, 47)
        Me.chkEvent.Name = "chkEvent"
        Me.chkEvent.Size = New System.Drawing.Size(80, 16)
        Me.chkEvent.TabIndex = 2
        Me.chkEvent.Text = "お知らせ"
        Me.chkEvent.UseVisualStyleBackColor = True
        '
        'chkSales
        '
        Me.chkSales.Checked = True
        Me.chkSales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSales.Location = New System.Drawing.Point(13, 69)
        Me.chkSales.Name = "chkSales"
        Me.chkSales.Size = New System.Drawing.Size(80, 16)
        Me.chkSales.TabIndex = 3
        Me.chkSales.Text = "購買"
        Me.chkSales.UseVisualStyleBackColor = True
        '
        'chkProject
        '
        Me.chkProject.Checked = True
        Me.chkProject.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProject.Location = New System.Drawing.Point(99, 3)
        Me.chkProject.Name = "chkProject"
        Me.chkProject.Size = New System.Drawing.Size(80, 16)
        Me.chkProject.TabIndex = 4
        Me.chkProject.Text = "案件"
        Me.chkProject.UseVisualStyleBackColor = True
        Me.chkProject.Visible = False
        '
        'chkEstimate
        '
        Me.chkEstimate.Checked = True
        Me.chkEstimate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEstimate.Location = New System.Drawing.Point(99, 25)
        Me.chkEstimate.Name = "chkEstimate"
        Me.chkEstimate.Size = New System.Drawing.Size(80, 16)
        Me.chkEstimate.TabIndex = 5
        Me.chkEstimate.Text = "見積"
        Me.chkEstimate.UseVisualStyleBackColor = True
        Me.chkEstimate.Visible = False
        '
        'ctbEndDate
        '
        Me.ctbEndDate.CultureType = CType(0, Dsr.Controls.CalendarTextBox.CultureTypes)
        Me.ctbEndDate.DateFormat = "yyyy年MM月dd日"
        Me.ctbEndDate.Location = New System.Drawing.Point(77, 46)
        Me.ctbEndDate.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbEndDate.Name = "ctbEndDate"
        Me.ctbEndDate.Size = New System.Drawing.Size(135, 23)
        Me.ctbEndDate.TabIndex = 3
        Me.ctbEndDate.Value = Nothing
        '
        'ctbStartDate
        '
        Me.ctbStartDate.CultureType = CType(0, Dsr.Controls.CalendarTextBox.CultureTypes)
        Me.ctbStartDate.DateFormat = "yyyy年MM月dd日"
        Me.ctbStartDate.Location = New System.Drawing.Point(77, 20)
        Me.ctbStartDate.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbStartDate.Name = "ctbStartDate"
        Me.ctbStartDate.Size = New System.Drawing.Size(135, 23)
        Me.ctbStartDate.TabIndex = 1
        Me.ctbStartDate.Value = Nothing
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "終了日："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "開始日："
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(209, 342)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 25)
        Me.btnReset.TabIndex = 2
        Me.btnReset.Text = "リセット"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(128, 342)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 25)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblAllCount
        '
        Me.lblAllCount.Location = New System.Drawing.Point(902, 3)
        Me.lblAllCount.Name = "lblAllCount"
        Me.lblAllCount.Size = New System.Drawing.Size(95, 12)
        Me.lblAllCount.TabIndex = 9
        Me.lblAllCount.Text = "全 999,999,999 件"
        Me.lblAllCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHitCount
        '
        Me.lblHitCount.Location = New System.Drawing.Point(789, 3)
        Me.lblHitCount.Name = "lblHitCount"
        Me.lblHitCount.Size = New System.Drawing.Size(107, 12)
        Me.lblHitCount.TabIndex = 8
        Me.lblHitCount.Text = "該当 999,999,999 件"
        Me.lblHitCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDisplayCount
        '
        Me.lblDisplayCount.Location = New System.Drawing.Point(676, 3)
        Me.lblDisplayCount.Name = "lblDisplayCount"
        Me.lblDisplayCount.Size = New System.Drawing.Size(107, 12)
        Me.lblDisplayCount.TabIndex = 7
        Me.lblDisplayCount.Text = "表示 999,999,999 件"
        Me.lblDisplayCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'reportList
        '
        Me.reportList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.reportList.CustomerId = -1
        Me.reportList.Keyword = ""
        Me.reportList.Location = New System.Drawing.Point(290, 18)
        Me.reportList.Name = "reportList"
        Me.reportList.ShowContact = False
        Me.reportList.ShowEstimate = False
        Me.reportList.ShowEvent = False
        Me.reportList.ShowProject = False
        Me.reportList.ShowSales = False
        Me.reportList.ShowSchedule = False
        Me.reportList.Size = New System.Drawing.Size(707, 587)
        Me.reportList.TabIndex = 6
        '
        'navi
        '
        Me.navi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.navi.CheckProject = False
        Me.navi.CheckReport = False
        Me.navi.ContactButton = Nothing
        Me.navi.CustomerId = -1
        Me.navi.EventButton = Nothing
        Me.navi.Location = New System.Drawing.Point(5, 378)
        Me.navi.Name = "navi"
        Me.navi.NeedDailyReport = False
        Me.navi.ProjectButton = Nothing
        Me.navi.ReportButton = Nothing
        Me.navi.ScheduleButton = Nothing
        Me.navi.ShowContact = False
        Me.navi.ShowEvent = False
        Me.navi.ShowProject = False
        Me.navi.ShowSchedule = False
        Me.navi.Size = New System.Drawing.Size(279, 176)
        Me.navi.TabIndex = 3
        '
        'ucCustomerSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.reportList)
        Me.Controls.Add(Me.navi)
        Me.Controls.Add(Me.lblLastActionDate)
        Me.Controls.Add(Me.lblDisplayCount)
        Me.Controls.Add(Me.lblHitCount)
        Me.Controls.Add(Me.lblAllCount)
        Me.Controls.Add(Me.Label2)
        Me.Name = "ucCustomerSummary"
        Me.Size = New System.Drawing.Size(1000, 608)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pLimit.ResumeLayout(False)
        Me.pLimit.PerformLayout()
        CType(Me.nudLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDisplayItem.ResumeLayout(False)
        Me.flpDisplayItem.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents navi As ucNavigation
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents lblLastActionDate As System.Windows.Forms.Label
    Private WithEvents reportList As ucSummaryList
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents txtKeyword As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents rdoNotAll As System.Windows.Forms.RadioButton
    Private WithEvents rdoAll As System.Windows.Forms.RadioButton
    Private WithEvents gbDisplayItem As System.Windows.Forms.GroupBox
    Private WithEvents flpDisplayItem As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents chkContact As System.Windows.Forms.CheckBox
    Private WithEvents chkSchedule As System.Windows.Forms.CheckBox
    Private WithEvents chkEvent As System.Windows.Forms.CheckBox
    Private WithEvents chkSales As System.Windows.Forms.CheckBox
    Private WithEvents chkProject As System.Windows.Forms.CheckBox
    Private WithEvents chkEstimate As System.Windows.Forms.CheckBox
    Private WithEvents ctbEndDate As Dsr.Controls.CalendarTextBox
    Private WithEvents ctbStartDate As Dsr.Controls.CalendarTextBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents btnReset As System.Windows.Forms.Button
    Private WithEvents btnSearch As System.Windows.Forms.Button
    Private WithEvents lblAllCount As System.Windows.Forms.Label
    Private WithEvents lblHitCount As System.Windows.Forms.Label
    Private WithEvents lblDisplayCount As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents nudLimit As System.Windows.Forms.NumericUpDown
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents chkUseLimit As System.Windows.Forms.CheckBox
    Private WithEvents pLimit As System.Windows.Forms.Panel
    Private WithEvents cmbTantou As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
End Class
