<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogOption
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpBasic = New System.Windows.Forms.TabPage
        Me.tpCustomer = New System.Windows.Forms.TabPage
        Me.tpContact = New System.Windows.Forms.TabPage
        Me.tpEvent = New System.Windows.Forms.TabPage
        Me.tpSchedule = New System.Windows.Forms.TabPage
        Me.chkAutoVersionCheck = New System.Windows.Forms.CheckBox
        Me.chkConfirmBackup = New System.Windows.Forms.CheckBox
        Me.chkReportNotify = New System.Windows.Forms.CheckBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblSalesPassword = New System.Windows.Forms.Label
        Me.txtSalesPassword = New System.Windows.Forms.TextBox
        Me.lblRowsLimit = New System.Windows.Forms.Label
        Me.nudRowsLimit = New System.Windows.Forms.NumericUpDown
        Me.lblDefaultOpenTab = New System.Windows.Forms.Label
        Me.cmbDefaultOpenTab = New System.Windows.Forms.ComboBox
        Me.lblNewCodeType = New System.Windows.Forms.Label
        Me.cmbNewCodeType = New System.Windows.Forms.ComboBox
        Me.lblDefaultSearchType = New System.Windows.Forms.Label
        Me.cmbDefaultSearchType = New System.Windows.Forms.ComboBox
        Me.lblEventNaviRange = New System.Windows.Forms.Label
        Me.nudEventNaviRange = New System.Windows.Forms.NumericUpDown
        Me.lblScheduleNaviRange = New System.Windows.Forms.Label
        Me.nudScheduleNaviRange = New System.Windows.Forms.NumericUpDown
        Me.lblStartUpView = New System.Windows.Forms.Label
        Me.cmbStartUpView = New System.Windows.Forms.ComboBox
        Me.lblWeek = New System.Windows.Forms.Label
        Me.chkSun = New System.Windows.Forms.CheckBox
        Me.chkMon = New System.Windows.Forms.CheckBox
        Me.chkTue = New System.Windows.Forms.CheckBox
        Me.chkWed = New System.Windows.Forms.CheckBox
        Me.chkThu = New System.Windows.Forms.CheckBox
        Me.chkFri = New System.Windows.Forms.CheckBox
        Me.chkSat = New System.Windows.Forms.CheckBox
        Me.lblTimeLine = New System.Windows.Forms.Label
        Me.nudTimeLineStart = New System.Windows.Forms.NumericUpDown
        Me.lblTimeLineTo = New System.Windows.Forms.Label
        Me.nudTimeLineEnd = New System.Windows.Forms.NumericUpDown
        Me.chkGetOtherSchedule = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        CType(Me.nudRowsLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEventNaviRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScheduleNaviRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTimeLineStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTimeLineEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tc
        '
        Me.tc.Location = New System.Drawing.Point(8, 8)
        Me.tc.Name = "tc"
        Me.tc.Size = New System.Drawing.Size(400, 260)
        Me.tc.TabIndex = 0
        Me.Controls.Add(Me.tc)
        '
        'tpBasic
        '
        Me.tpBasic.Name = "tpBasic"
        Me.tpBasic.TabIndex = 1
        Me.tpBasic.Text = "基本"
        Me.tpBasic.UseVisualStyleBackColor = True
        Me.tc.Controls.Add(Me.tpBasic)
        '
        'tpCustomer
        '
        Me.tpCustomer.Name = "tpCustomer"
        Me.tpCustomer.TabIndex = 2
        Me.tpCustomer.Text = "顧客"
        Me.tpCustomer.UseVisualStyleBackColor = True
        Me.tc.Controls.Add(Me.tpCustomer)
        '
        'tpContact
        '
        Me.tpContact.Name = "tpContact"
        Me.tpContact.TabIndex = 3
        Me.tpContact.Text = "対応履歴"
        Me.tpContact.UseVisualStyleBackColor = True
        Me.tc.Controls.Add(Me.tpContact)
        '
        'tpEvent
        '
        Me.tpEvent.Name = "tpEvent"
        Me.tpEvent.TabIndex = 4
        Me.tpEvent.Text = "お知らせ"
        Me.tpEvent.UseVisualStyleBackColor = True
        Me.tc.Controls.Add(Me.tpEvent)
        '
        'tpSchedule
        '
        Me.tpSchedule.Name = "tpSchedule"
        Me.tpSchedule.TabIndex = 5
        Me.tpSchedule.Text = "スケジュール"
        Me.tpSchedule.UseVisualStyleBackColor = True
        Me.tc.Controls.Add(Me.tpSchedule)
        '
        'chkAutoVersionCheck
        '
        Me.chkAutoVersionCheck.Location = New System.Drawing.Point(16, 16)
        Me.chkAutoVersionCheck.Name = "chkAutoVersionCheck"
        Me.chkAutoVersionCheck.AutoSize = True
        Me.chkAutoVersionCheck.TabIndex = 6
        Me.chkAutoVersionCheck.Text = "起動時に最新バージョンを確認する"
        Me.tpBasic.Controls.Add(Me.chkAutoVersionCheck)
        '
        'chkConfirmBackup
        '
        Me.chkConfirmBackup.Location = New System.Drawing.Point(16, 42)
        Me.chkConfirmBackup.Name = "chkConfirmBackup"
        Me.chkConfirmBackup.AutoSize = True
        Me.chkConfirmBackup.TabIndex = 7
        Me.chkConfirmBackup.Text = "終了時にバックアップを確認する"
        Me.tpBasic.Controls.Add(Me.chkConfirmBackup)
        '
        'chkReportNotify
        '
        Me.chkReportNotify.Location = New System.Drawing.Point(16, 68)
        Me.chkReportNotify.Name = "chkReportNotify"
        Me.chkReportNotify.AutoSize = True
        Me.chkReportNotify.TabIndex = 8
        Me.chkReportNotify.Text = "日報が未作成のときに通知する"
        Me.tpBasic.Controls.Add(Me.chkReportNotify)
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(16, 110)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Text = "起動パスワード"
        Me.tpBasic.Controls.Add(Me.lblPassword)
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(150, 107)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(200, 19)
        Me.txtPassword.TabIndex = 9
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.MaxLength = 50
        Me.tpBasic.Controls.Add(Me.txtPassword)
        '
        'lblSalesPassword
        '
        Me.lblSalesPassword.Location = New System.Drawing.Point(16, 140)
        Me.lblSalesPassword.Name = "lblSalesPassword"
        Me.lblSalesPassword.AutoSize = True
        Me.lblSalesPassword.Text = "購買管理パスワード"
        Me.tpBasic.Controls.Add(Me.lblSalesPassword)
        '
        'txtSalesPassword
        '
        Me.txtSalesPassword.Location = New System.Drawing.Point(150, 137)
        Me.txtSalesPassword.Name = "txtSalesPassword"
        Me.txtSalesPassword.Size = New System.Drawing.Size(200, 19)
        Me.txtSalesPassword.TabIndex = 10
        Me.txtSalesPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSalesPassword.MaxLength = 50
        Me.tpBasic.Controls.Add(Me.txtSalesPassword)
        '
        'lblRowsLimit
        '
        Me.lblRowsLimit.Location = New System.Drawing.Point(16, 18)
        Me.lblRowsLimit.Name = "lblRowsLimit"
        Me.lblRowsLimit.AutoSize = True
        Me.lblRowsLimit.Text = "一覧の最大表示件数"
        Me.tpCustomer.Controls.Add(Me.lblRowsLimit)
        '
        'nudRowsLimit
        '
        Me.nudRowsLimit.Location = New System.Drawing.Point(200, 16)
        Me.nudRowsLimit.Name = "nudRowsLimit"
        Me.nudRowsLimit.Size = New System.Drawing.Size(80, 19)
        Me.nudRowsLimit.TabIndex = 11
        Me.nudRowsLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRowsLimit.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.tpCustomer.Controls.Add(Me.nudRowsLimit)
        '
        'lblDefaultOpenTab
        '
        Me.lblDefaultOpenTab.Location = New System.Drawing.Point(16, 50)
        Me.lblDefaultOpenTab.Name = "lblDefaultOpenTab"
        Me.lblDefaultOpenTab.AutoSize = True
        Me.lblDefaultOpenTab.Text = "顧客データで最初に開くタブ"
        Me.tpCustomer.Controls.Add(Me.lblDefaultOpenTab)
        '
        'cmbDefaultOpenTab
        '
        Me.cmbDefaultOpenTab.Location = New System.Drawing.Point(200, 47)
        Me.cmbDefaultOpenTab.Name = "cmbDefaultOpenTab"
        Me.cmbDefaultOpenTab.Size = New System.Drawing.Size(150, 20)
        Me.cmbDefaultOpenTab.TabIndex = 12
        Me.cmbDefaultOpenTab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultOpenTab.Items.AddRange(New Object() {"基本情報", "その他", "関係者", "対応履歴", "購買履歴", "スケジュール", "お知らせ", "集計"})
        Me.tpCustomer.Controls.Add(Me.cmbDefaultOpenTab)
        '
        'lblNewCodeType
        '
        Me.lblNewCodeType.Location = New System.Drawing.Point(16, 82)
        Me.lblNewCodeType.Name = "lblNewCodeType"
        Me.lblNewCodeType.AutoSize = True
        Me.lblNewCodeType.Text = "新しい顧客番号"
        Me.tpCustomer.Controls.Add(Me.lblNewCodeType)
        '
        'cmbNewCodeType
        '
        Me.cmbNewCodeType.Location = New System.Drawing.Point(200, 79)
        Me.cmbNewCodeType.Name = "cmbNewCodeType"
        Me.cmbNewCodeType.Size = New System.Drawing.Size(180, 20)
        Me.cmbNewCodeType.TabIndex = 13
        Me.cmbNewCodeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNewCodeType.Items.AddRange(New Object() {"最大の顧客番号＋１", "最後に登録した顧客番号＋１"})
        Me.tpCustomer.Controls.Add(Me.cmbNewCodeType)
        '
        'lblDefaultSearchType
        '
        Me.lblDefaultSearchType.Location = New System.Drawing.Point(16, 18)
        Me.lblDefaultSearchType.Name = "lblDefaultSearchType"
        Me.lblDefaultSearchType.AutoSize = True
        Me.lblDefaultSearchType.Text = "対応履歴を開いたときの検索"
        Me.tpContact.Controls.Add(Me.lblDefaultSearchType)
        '
        'cmbDefaultSearchType
        '
        Me.cmbDefaultSearchType.Location = New System.Drawing.Point(200, 15)
        Me.cmbDefaultSearchType.Name = "cmbDefaultSearchType"
        Me.cmbDefaultSearchType.Size = New System.Drawing.Size(150, 20)
        Me.cmbDefaultSearchType.TabIndex = 14
        Me.cmbDefaultSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultSearchType.Items.AddRange(New Object() {"未完了の対応", "最近１か月の対応", "条件検索"})
        Me.tpContact.Controls.Add(Me.cmbDefaultSearchType)
        '
        'lblEventNaviRange
        '
        Me.lblEventNaviRange.Location = New System.Drawing.Point(16, 18)
        Me.lblEventNaviRange.Name = "lblEventNaviRange"
        Me.lblEventNaviRange.AutoSize = True
        Me.lblEventNaviRange.Text = "お知らせを通知する期間（日前から）"
        Me.tpEvent.Controls.Add(Me.lblEventNaviRange)
        '
        'nudEventNaviRange
        '
        Me.nudEventNaviRange.Location = New System.Drawing.Point(250, 16)
        Me.nudEventNaviRange.Name = "nudEventNaviRange"
        Me.nudEventNaviRange.Size = New System.Drawing.Size(60, 19)
        Me.nudEventNaviRange.TabIndex = 15
        Me.nudEventNaviRange.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEventNaviRange.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.tpEvent.Controls.Add(Me.nudEventNaviRange)
        '
        'lblScheduleNaviRange
        '
        Me.lblScheduleNaviRange.Location = New System.Drawing.Point(16, 18)
        Me.lblScheduleNaviRange.Name = "lblScheduleNaviRange"
        Me.lblScheduleNaviRange.AutoSize = True
        Me.lblScheduleNaviRange.Text = "スケジュールを通知する期間（日後まで）"
        Me.tpSchedule.Controls.Add(Me.lblScheduleNaviRange)
        '
        'nudScheduleNaviRange
        '
        Me.nudScheduleNaviRange.Location = New System.Drawing.Point(250, 16)
        Me.nudScheduleNaviRange.Name = "nudScheduleNaviRange"
        Me.nudScheduleNaviRange.Size = New System.Drawing.Size(60, 19)
        Me.nudScheduleNaviRange.TabIndex = 16
        Me.nudScheduleNaviRange.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudScheduleNaviRange.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.tpSchedule.Controls.Add(Me.nudScheduleNaviRange)
        '
        'lblStartUpView
        '
        Me.lblStartUpView.Location = New System.Drawing.Point(16, 48)
        Me.lblStartUpView.Name = "lblStartUpView"
        Me.lblStartUpView.AutoSize = True
        Me.lblStartUpView.Text = "起動時の表示"
        Me.tpSchedule.Controls.Add(Me.lblStartUpView)
        '
        'cmbStartUpView
        '
        Me.cmbStartUpView.Location = New System.Drawing.Point(250, 45)
        Me.cmbStartUpView.Name = "cmbStartUpView"
        Me.cmbStartUpView.Size = New System.Drawing.Size(100, 20)
        Me.cmbStartUpView.TabIndex = 17
        Me.cmbStartUpView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartUpView.Items.AddRange(New Object() {"月表示", "週表示"})
        Me.tpSchedule.Controls.Add(Me.cmbStartUpView)
        '
        'lblWeek
        '
        Me.lblWeek.Location = New System.Drawing.Point(16, 78)
        Me.lblWeek.Name = "lblWeek"
        Me.lblWeek.AutoSize = True
        Me.lblWeek.Text = "広く表示する曜日"
        Me.tpSchedule.Controls.Add(Me.lblWeek)
        '
        'chkSun
        '
        Me.chkSun.Location = New System.Drawing.Point(16, 98)
        Me.chkSun.Name = "chkSun"
        Me.chkSun.AutoSize = True
        Me.chkSun.TabIndex = 18
        Me.chkSun.Text = "日"
        Me.tpSchedule.Controls.Add(Me.chkSun)
        '
        'chkMon
        '
        Me.chkMon.Location = New System.Drawing.Point(66, 98)
        Me.chkMon.Name = "chkMon"
        Me.chkMon.AutoSize = True
        Me.chkMon.TabIndex = 19
        Me.chkMon.Text = "月"
        Me.tpSchedule.Controls.Add(Me.chkMon)
        '
        'chkTue
        '
        Me.chkTue.Location = New System.Drawing.Point(116, 98)
        Me.chkTue.Name = "chkTue"
        Me.chkTue.AutoSize = True
        Me.chkTue.TabIndex = 20
        Me.chkTue.Text = "火"
        Me.tpSchedule.Controls.Add(Me.chkTue)
        '
        'chkWed
        '
        Me.chkWed.Location = New System.Drawing.Point(166, 98)
        Me.chkWed.Name = "chkWed"
        Me.chkWed.AutoSize = True
        Me.chkWed.TabIndex = 21
        Me.chkWed.Text = "水"
        Me.tpSchedule.Controls.Add(Me.chkWed)
        '
        'chkThu
        '
        Me.chkThu.Location = New System.Drawing.Point(216, 98)
        Me.chkThu.Name = "chkThu"
        Me.chkThu.AutoSize = True
        Me.chkThu.TabIndex = 22
        Me.chkThu.Text = "木"
        Me.tpSchedule.Controls.Add(Me.chkThu)
        '
        'chkFri
        '
        Me.chkFri.Location = New System.Drawing.Point(266, 98)
        Me.chkFri.Name = "chkFri"
        Me.chkFri.AutoSize = True
        Me.chkFri.TabIndex = 23
        Me.chkFri.Text = "金"
        Me.tpSchedule.Controls.Add(Me.chkFri)
        '
        'chkSat
        '
        Me.chkSat.Location = New System.Drawing.Point(316, 98)
        Me.chkSat.Name = "chkSat"
        Me.chkSat.AutoSize = True
        Me.chkSat.TabIndex = 24
        Me.chkSat.Text = "土"
        Me.tpSchedule.Controls.Add(Me.chkSat)
        '
        'lblTimeLine
        '
        Me.lblTimeLine.Location = New System.Drawing.Point(16, 132)
        Me.lblTimeLine.Name = "lblTimeLine"
        Me.lblTimeLine.AutoSize = True
        Me.lblTimeLine.Text = "タイムライン（時）"
        Me.tpSchedule.Controls.Add(Me.lblTimeLine)
        '
        'nudTimeLineStart
        '
        Me.nudTimeLineStart.Location = New System.Drawing.Point(150, 130)
        Me.nudTimeLineStart.Name = "nudTimeLineStart"
        Me.nudTimeLineStart.Size = New System.Drawing.Size(50, 19)
        Me.nudTimeLineStart.TabIndex = 25
        Me.nudTimeLineStart.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudTimeLineStart.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.tpSchedule.Controls.Add(Me.nudTimeLineStart)
        '
        'lblTimeLineTo
        '
        Me.lblTimeLineTo.Location = New System.Drawing.Point(206, 132)
        Me.lblTimeLineTo.Name = "lblTimeLineTo"
        Me.lblTimeLineTo.AutoSize = True
        Me.lblTimeLineTo.Text = "～"
        Me.tpSchedule.Controls.Add(Me.lblTimeLineTo)
        '
        'nudTimeLineEnd
        '
        Me.nudTimeLineEnd.Location = New System.Drawing.Point(230, 130)
        Me.nudTimeLineEnd.Name = "nudTimeLineEnd"
        Me.nudTimeLineEnd.Size = New System.Drawing.Size(50, 19)
        Me.nudTimeLineEnd.TabIndex = 26
        Me.nudTimeLineEnd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTimeLineEnd.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.tpSchedule.Controls.Add(Me.nudTimeLineEnd)
        '
        'chkGetOtherSchedule
        '
        Me.chkGetOtherSchedule.Location = New System.Drawing.Point(16, 162)
        Me.chkGetOtherSchedule.Name = "chkGetOtherSchedule"
        Me.chkGetOtherSchedule.AutoSize = True
        Me.chkGetOtherSchedule.TabIndex = 27
        Me.chkGetOtherSchedule.Text = "対応履歴・お知らせもスケジュールに表示する"
        Me.tpSchedule.Controls.Add(Me.chkGetOtherSchedule)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(236, 276)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "OK"
        Me.Controls.Add(Me.btnOK)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(320, 276)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 29
        Me.btnCancel.Text = "キャンセル"
        Me.Controls.Add(Me.btnCancel)
        '
        'DialogOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(416, 310)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "環境設定"
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        CType(Me.nudRowsLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEventNaviRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScheduleNaviRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTimeLineStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTimeLineEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpBasic As System.Windows.Forms.TabPage
    Friend WithEvents tpCustomer As System.Windows.Forms.TabPage
    Friend WithEvents tpContact As System.Windows.Forms.TabPage
    Friend WithEvents tpEvent As System.Windows.Forms.TabPage
    Friend WithEvents tpSchedule As System.Windows.Forms.TabPage
    Friend WithEvents chkAutoVersionCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkConfirmBackup As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportNotify As System.Windows.Forms.CheckBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblSalesPassword As System.Windows.Forms.Label
    Friend WithEvents txtSalesPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblRowsLimit As System.Windows.Forms.Label
    Friend WithEvents nudRowsLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDefaultOpenTab As System.Windows.Forms.Label
    Friend WithEvents cmbDefaultOpenTab As System.Windows.Forms.ComboBox
    Friend WithEvents lblNewCodeType As System.Windows.Forms.Label
    Friend WithEvents cmbNewCodeType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefaultSearchType As System.Windows.Forms.Label
    Friend WithEvents cmbDefaultSearchType As System.Windows.Forms.ComboBox
    Friend WithEvents lblEventNaviRange As System.Windows.Forms.Label
    Friend WithEvents nudEventNaviRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblScheduleNaviRange As System.Windows.Forms.Label
    Friend WithEvents nudScheduleNaviRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStartUpView As System.Windows.Forms.Label
    Friend WithEvents cmbStartUpView As System.Windows.Forms.ComboBox
    Friend WithEvents lblWeek As System.Windows.Forms.Label
    Friend WithEvents chkSun As System.Windows.Forms.CheckBox
    Friend WithEvents chkMon As System.Windows.Forms.CheckBox
    Friend WithEvents chkTue As System.Windows.Forms.CheckBox
    Friend WithEvents chkWed As System.Windows.Forms.CheckBox
    Friend WithEvents chkThu As System.Windows.Forms.CheckBox
    Friend WithEvents chkFri As System.Windows.Forms.CheckBox
    Friend WithEvents chkSat As System.Windows.Forms.CheckBox
    Friend WithEvents lblTimeLine As System.Windows.Forms.Label
    Friend WithEvents nudTimeLineStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTimeLineTo As System.Windows.Forms.Label
    Friend WithEvents nudTimeLineEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkGetOtherSchedule As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
