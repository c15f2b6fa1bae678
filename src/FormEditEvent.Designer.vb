<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditEvent
    Inherits TelreLin.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditEvent))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pCustomer = New System.Windows.Forms.Panel
        Me.txtCustomerName = New System.Windows.Forms.TextBox
        Me.btnSelectCustomer = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.pTantou = New System.Windows.Forms.Panel
        Me.btnSelectTantou = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTantouNames = New System.Windows.Forms.TextBox
        Me.pTitle = New System.Windows.Forms.Panel
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.pStartDate = New System.Windows.Forms.Panel
        Me.ctbStartDate = New Fensavex.Controls.CalendarTextBox
        Me.pEndDate = New System.Windows.Forms.Panel
        Me.ctbEndDate = New Fensavex.Controls.CalendarTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkLastDay = New System.Windows.Forms.CheckBox
        Me.pRepeatPattern = New System.Windows.Forms.Panel
        Me.cmbRepeatMode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudInterval = New System.Windows.Forms.NumericUpDown
        Me.lblIntervalUnitName = New System.Windows.Forms.Label
        Me.pMD = New System.Windows.Forms.Panel
        Me.gbMD = New System.Windows.Forms.GroupBox
        Me.txtMDMemo = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnAddMD = New System.Windows.Forms.Button
        Me.ctbMD = New Fensavex.Controls.CalendarTextBox
        Me.dgvMD = New System.Windows.Forms.DataGridView
        Me.colMD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMDMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMDDelete = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Label10 = New System.Windows.Forms.Label
        Me.pYMD = New System.Windows.Forms.Panel
        Me.gbYMD = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ctbYMD = New Fensavex.Controls.CalendarTextBox
        Me.dgvYMD = New System.Windows.Forms.DataGridView
        Me.colYMD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colYMDMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colYMDDelete = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtYMDMemo = New System.Windows.Forms.TextBox
        Me.btnAddYMD = New System.Windows.Forms.Button
        Me.pAlertRange = New System.Windows.Forms.Panel
        Me.lblCallRange = New System.Windows.Forms.Label
        Me.chkUseCallRange = New System.Windows.Forms.CheckBox
        Me.nudCallRange = New System.Windows.Forms.NumericUpDown
        Me.pDetail = New System.Windows.Forms.Panel
        Me.txtDetail = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.pBody = New System.Windows.Forms.Panel
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pCustomer.SuspendLayout()
        Me.pTantou.SuspendLayout()
        Me.pTitle.SuspendLayout()
        Me.pStartDate.SuspendLayout()
        Me.pEndDate.SuspendLayout()
        Me.pRepeatPattern.SuspendLayout()
        CType(Me.nudInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pMD.SuspendLayout()
        Me.gbMD.SuspendLayout()
        CType(Me.dgvMD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pYMD.SuspendLayout()
        Me.gbYMD.SuspendLayout()
        CType(Me.dgvYMD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pAlertRange.SuspendLayout()
        CType(Me.nudCallRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pDetail.SuspendLayout()
        Me.pBody.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pCustomer
        '
        Me.pCustomer.BackColor = System.Drawing.Color.Transparent
        Me.pCustomer.Controls.Add(Me.txtCustomerName)
        Me.pCustomer.Controls.Add(Me.btnSelectCustomer)
        Me.pCustomer.Controls.Add(Me.Label7)
        Me.pCustomer.Dock = System.Windows.Forms.DockStyle.Top
        Me.pCustomer.Location = New System.Drawing.Point(0, 0)
        Me.pCustomer.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pCustomer.Name = "pCustomer"
        Me.pCustomer.Size = New System.Drawing.Size(464, 30)
        Me.pCustomer.TabIndex = 0
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomerName.Location = New System.Drawing.Point(70, 6)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(316, 19)
        Me.txtCustomerName.TabIndex = 1
        '
        'btnSelectCustomer
        '
        Me.btnSelectCustomer.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSelectCustomer.Location = New System.Drawing.Point(392, 3)
        Me.btnSelectCustomer.Name = "btnSelectCustomer"
        Me.btnSelectCustomer.Size = New System.Drawing.Size(60, 25)
        Me.btnSelectCustomer.TabIndex = 2
        Me.btnSelectCustomer.Text = "選択"
        Me.btnSelectCustomer.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "顧客名："
        '
        'pTantou
        '
        Me.pTantou.BackColor = System.Drawing.Color.Transparent
        Me.pTantou.Controls.Add(Me.btnSelectTantou)
        Me.pTantou.Controls.Add(Me.Label8)
        Me.pTantou.Controls.Add(Me.txtTantouNames)
        Me.pTantou.Dock = System.Windows.Forms.DockStyle.Top
        Me.pTantou.Location = New System.Drawing.Point(0, 30)
        Me.pTantou.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pTantou.Name = "pTantou"
        Me.pTantou.Size = New System.Drawing.Size(464, 30)
        Me.pTantou.TabIndex = 1
        '
        'btnSelectTantou
        '
        Me.btnSelectTantou.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSelectTantou.Location = New System.Drawing.Point(392, 3)
        Me.btnSelectTantou.Name = "btnSelectTantou"
        Me.btnSelectTantou.Size = New System.Drawing.Size(60, 25)
        Me.btnSelectTantou.TabIndex = 2
        Me.btnSelectTantou.Text = "選択"
        Me.btnSelectTantou.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "担当者："
        '
        'txtTantouNames
        '
        Me.txtTantouNames.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTantouNames.Location = New System.Drawing.Point(70, 6)
        Me.txtTantouNames.Name = "txtTantouNames"
        Me.txtTantouNames.ReadOnly = True
        Me.txtTantouNames.Size = New System.Drawing.Size(316, 19)
        Me.txtTantouNames.TabIndex = 1
        Me.txtTantouNames.Text = "全員"
        '
        'pTitle
        '
        Me.pTitle.BackColor = System.Drawing.Color.Transparent
        Me.pTitle.Controls.Add(Me.txtTitle)
        Me.pTitle.Controls.Add(Me.Label6)
        Me.pTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pTitle.Location = New System.Drawing.Point(0, 60)
        Me.pTitle.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(464, 30)
        Me.pTitle.TabIndex = 2
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTitle.Location = New System.Drawing.Point(70, 6)
        Me.txtTitle.MaxLength = 50
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(382, 19)
        Me.txtTitle.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(29, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "概要："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pStartDate
        '
        Me.pStartDate.BackColor = System.Drawing.Color.Transparent
        Me.pStartDate.Controls.Add(Me.ctbStartDate)
        Me.pStartDate.Controls.Add(Me.pEndDate)
        Me.pStartDate.Controls.Add(Me.Label5)
        Me.pStartDate.Controls.Add(Me.chkLastDay)
        Me.pStartDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.pStartDate.Location = New System.Drawing.Point(0, 90)
        Me.pStartDate.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pStartDate.Name = "pStartDate"
        Me.pStartDate.Size = New System.Drawing.Size(464, 30)
        Me.pStartDate.TabIndex = 3
        '
        'ctbStartDate
        '
        Me.ctbStartDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ctbStartDate.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.Japanese
        Me.ctbStartDate.DateFormat = "yyyy年MM月dd日"
        Me.ctbStartDate.Location = New System.Drawing.Point(70, 4)
        Me.ctbStartDate.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbStartDate.Name = "ctbStartDate"
        Me.ctbStartDate.Size = New System.Drawing.Size(130, 23)
        Me.ctbStartDate.TabIndex = 1
        Me.ctbStartDate.Value = Nothing
        '
        'pEndDate
        '
        Me.pEndDate.BackColor = System.Drawing.Color.Transparent
        Me.pEndDate.Controls.Add(Me.ctbEndDate)
        Me.pEndDate.Controls.Add(Me.Label3)
        Me.pEndDate.Location = New System.Drawing.Point(260, 0)
        Me.pEndDate.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pEndDate.Name = "pEndDate"
        Me.pEndDate.Size = New System.Drawing.Size(204, 30)
        Me.pEndDate.TabIndex = 3
        '
        'ctbEndDate
        '
        Me.ctbEndDate.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.Japanese
        Me.ctbEndDate.DateFormat = "yyyy年MM月dd日"
        Me.ctbEndDate.Location = New System.Drawing.Point(62, 4)
        Me.ctbEndDate.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbEndDate.Name = "ctbEndDate"
        Me.ctbEndDate.Size = New System.Drawing.Size(130, 23)
        Me.ctbEndDate.TabIndex = 1
        Me.ctbEndDate.Value = Nothing
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "終了日："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "実施日："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLastDay
        '
        Me.chkLastDay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkLastDay.AutoSize = True
        Me.chkLastDay.Location = New System.Drawing.Point(206, 7)
        Me.chkLastDay.Name = "chkLastDay"
        Me.chkLastDay.Size = New System.Drawing.Size(48, 16)
        Me.chkLastDay.TabIndex = 2
        Me.chkLastDay.Text = "末日"
        Me.chkLastDay.UseVisualStyleBackColor = True
        '
        'pRepeatPattern
        '
        Me.pRepeatPattern.BackColor = System.Drawing.Color.Transparent
        Me.pRepeatPattern.Controls.Add(Me.cmbRepeatMode)
        Me.pRepeatPattern.Controls.Add(Me.Label1)
        Me.pRepeatPattern.Controls.Add(Me.nudInterval)
        Me.pRepeatPattern.Controls.Add(Me.lblIntervalUnitName)
        Me.pRepeatPattern.Dock = System.Windows.Forms.DockStyle.Top
        Me.pRepeatPattern.Location = New System.Drawing.Point(0, 120)
        Me.pRepeatPattern.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pRepeatPattern.Name = "pRepeatPattern"
        Me.pRepeatPattern.Size = New System.Drawing.Size(464, 30)
        Me.pRepeatPattern.TabIndex = 4
        '
        'cmbRepeatMode
        '
        Me.cmbRepeatMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmbRepeatMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRepeatMode.FormattingEnabled = True
        Me.cmbRepeatMode.Items.AddRange(New Object() {"なし", "毎日", "毎週", "一定週毎", "毎月", "一定月毎", "指定月日毎", "毎年", "一定年毎", "不定期"})
        Me.cmbRepeatMode.Location = New System.Drawing.Point(70, 5)
        Me.cmbRepeatMode.Name = "cmbRepeatMode"
        Me.cmbRepeatMode.Size = New System.Drawing.Size(100, 20)
        Me.cmbRepeatMode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "繰り返し："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudInterval
        '
        Me.nudInterval.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.nudInterval.Location = New System.Drawing.Point(176, 7)
        Me.nudInterval.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudInterval.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudInterval.Name = "nudInterval"
        Me.nudInterval.Size = New System.Drawing.Size(36, 19)
        Me.nudInterval.TabIndex = 2
        Me.nudInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudInterval.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'lblIntervalUnitName
        '
        Me.lblIntervalUnitName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblIntervalUnitName.Location = New System.Drawing.Point(218, 8)
        Me.lblIntervalUnitName.Name = "lblIntervalUnitName"
        Me.lblIntervalUnitName.Size = New System.Drawing.Size(48, 16)
        Me.lblIntervalUnitName.TabIndex = 3
        Me.lblIntervalUnitName.Text = "単位毎"
        Me.lblIntervalUnitName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pMD
        '
        Me.pMD.BackColor = System.Drawing.Color.Transparent
        Me.pMD.Controls.Add(Me.gbMD)
        Me.pMD.Dock = System.Windows.Forms.DockStyle.Top
        Me.pMD.Location = New System.Drawing.Point(0, 150)
        Me.pMD.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pMD.Name = "pMD"
        Me.pMD.Size = New System.Drawing.Size(464, 209)
        Me.pMD.TabIndex = 5
        '
        'gbMD
        '
        Me.gbMD.Controls.Add(Me.txtMDMemo)
        Me.gbMD.Controls.Add(Me.Label11)
        Me.gbMD.Controls.Add(Me.btnAddMD)
        Me.gbMD.Controls.Add(Me.ctbMD)
        Me.gbMD.Controls.Add(Me.dgvMD)
        Me.gbMD.Controls.Add(Me.Label10)
        Me.gbMD.Location = New System.Drawing.Point(70, -3)
        Me.gbMD.Name = "gbMD"
        Me.gbMD.Size = New System.Drawing.Size(382, 209)
        Me.gbMD.TabIndex = 6
        Me.gbMD.TabStop = False
        '
        'txtMDMemo
        '
        Me.txtMDMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMDMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMDMemo.Location = New System.Drawing.Point(71, 181)
        Me.txtMDMemo.MaxLength = 100
        Me.txtMDMemo.Name = "txtMDMemo"
        Me.txtMDMemo.Size = New System.Drawing.Size(239, 19)
        Me.txtMDMemo.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(37, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 12)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "メモ："
        '
        'btnAddMD
        '
        Me.btnAddMD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddMD.Location = New System.Drawing.Point(316, 178)
        Me.btnAddMD.Name = "btnAddMD"
        Me.btnAddMD.Size = New System.Drawing.Size(60, 25)
        Me.btnAddMD.TabIndex = 5
        Me.btnAddMD.Text = "追加"
        Me.btnAddMD.UseVisualStyleBackColor = True
        '
        'ctbMD
        '
        Me.ctbMD.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.Japanese
        Me.ctbMD.DateFormat = "MM/dd"
        Me.ctbMD.Location = New System.Drawing.Point(71, 152)
        Me.ctbMD.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbMD.Name = "ctbMD"
        Me.ctbMD.Size = New System.Drawing.Size(100, 23)
        Me.ctbMD.TabIndex = 2
        Me.ctbMD.Value = Nothing
        '
        'dgvMD
        '
        Me.dgvMD.AllowUserToAddRows = False
        Me.dgvMD.AllowUserToDeleteRows = False
        Me.dgvMD.AllowUserToResizeColumns = False
        Me.dgvMD.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgvMD.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMD.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvMD.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvMD.ColumnHeadersHeight = 25
        Me.dgvMD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMD, Me.colMDMemo, Me.colMDDelete})
        Me.dgvMD.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvMD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dgvMD.Location = New System.Drawing.Point(6, 12)
        Me.dgvMD.Name = "dgvMD"
        Me.dgvMD.RowHeadersVisible = False
        Me.dgvMD.RowTemplate.Height = 21
        Me.dgvMD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMD.Size = New System.Drawing.Size(370, 134)
        Me.dgvMD.TabIndex = 0
        '
        'colMD
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colMD.DefaultCellStyle = DataGridViewCellStyle2
        Me.colMD.FillWeight = 60.0!
        Me.colMD.HeaderText = "予定月日"
        Me.colMD.Name = "colMD"
        Me.colMD.ReadOnly = True
        Me.colMD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMDMemo
        '
        Me.colMDMemo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMDMemo.HeaderText = "メモ"
        Me.colMDMemo.Name = "colMDMemo"
        Me.colMDMemo.ReadOnly = True
        Me.colMDMemo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMDDelete
        '
        Me.colMDDelete.HeaderText = "削除"
        Me.colMDDelete.Name = "colMDDelete"
        Me.colMDDelete.Text = "削除"
        Me.colMDDelete.UseColumnTextForButtonValue = True
        Me.colMDDelete.Width = 60
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 157)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "予定月日："
        '
        'pYMD
        '
        Me.pYMD.BackColor = System.Drawing.Color.Transparent
        Me.pYMD.Controls.Add(Me.gbYMD)
        Me.pYMD.Dock = System.Windows.Forms.DockStyle.Top
        Me.pYMD.Location = New System.Drawing.Point(0, 359)
        Me.pYMD.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pYMD.Name = "pYMD"
        Me.pYMD.Size = New System.Drawing.Size(464, 209)
        Me.pYMD.TabIndex = 6
        '
        'gbYMD
        '
        Me.gbYMD.Controls.Add(Me.Label13)
        Me.gbYMD.Controls.Add(Me.ctbYMD)
        Me.gbYMD.Controls.Add(Me.dgvYMD)
        Me.gbYMD.Controls.Add(Me.Label12)
        Me.gbYMD.Controls.Add(Me.txtYMDMemo)
        Me.gbYMD.Controls.Add(Me.btnAddYMD)
        Me.gbYMD.Location = New System.Drawing.Point(70, -3)
        Me.gbYMD.Name = "gbYMD"
        Me.gbYMD.Size = New System.Drawing.Size(382, 209)
        Me.gbYMD.TabIndex = 6
        Me.gbYMD.TabStop = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 157)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 12)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "予定日："
        '
        'ctbYMD
        '
        Me.ctbYMD.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.Japanese
        Me.ctbYMD.DateFormat = "yyyy/MM/dd"
        Me.ctbYMD.Location = New System.Drawing.Point(71, 152)
        Me.ctbYMD.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbYMD.Name = "ctbYMD"
        Me.ctbYMD.Size = New System.Drawing.Size(130, 23)
        Me.ctbYMD.TabIndex = 2
        Me.ctbYMD.Value = Nothing
        '
        'dgvYMD
        '
        Me.dgvYMD.AllowUserToAddRows = False
        Me.dgvYMD.AllowUserToDeleteRows = False
        Me.dgvYMD.AllowUserToResizeColumns = False
        Me.dgvYMD.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Honeydew
        Me.dgvYMD.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvYMD.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvYMD.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvYMD.ColumnHeadersHeight = 25
        Me.dgvYMD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvYMD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colYMD, Me.colYMDMemo, Me.colYMDDelete})
        Me.dgvYMD.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvYMD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dgvYMD.Location = New System.Drawing.Point(6, 12)
        Me.dgvYMD.Name = "dgvYMD"
        Me.dgvYMD.RowHeadersVisible = False
        Me.dgvYMD.RowTemplate.Height = 21
        Me.dgvYMD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvYMD.Size = New System.Drawing.Size(370, 134)
        Me.dgvYMD.TabIndex = 0
        '
        'colYMD
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colYMD.DefaultCellStyle = DataGridViewCellStyle4
        Me.colYMD.FillWeight = 60.0!
        Me.colYMD.HeaderText = "予定日"
        Me.colYMD.Name = "colYMD"
        Me.colYMD.ReadOnly = True
        Me.colYMD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colYMDMemo
        '
        Me.colYMDMemo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colYMDMemo.HeaderText = "メモ"
        Me.colYMDMemo.Name = "colYMDMemo"
        Me.colYMDMemo.ReadOnly = True
        Me.colYMDMemo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colYMDDelete
        '
        Me.colYMDDelete.HeaderText = "削除"
        Me.colYMDDelete.Name = "colYMDDelete"
        Me.colYMDDelete.Text = "削除"
        Me.colYMDDelete.UseColumnTextForButtonValue = True
        Me.colYMDDelete.Width = 60
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(37, 184)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 12)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "メモ："
        '
        'txtYMDMemo
        '
        Me.txtYMDMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtYMDMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYMDMemo.Location = New System.Drawing.Point(71, 181)
        Me.txtYMDMemo.MaxLength = 100
        Me.txtYMDMemo.Name = "txtYMDMemo"
        Me.txtYMDMemo.Size = New System.Drawing.Size(239, 19)
        Me.txtYMDMemo.TabIndex = 4
        '
        'btnAddYMD
        '
        Me.btnAddYMD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddYMD.Location = New System.Drawing.Point(316, 178)
        Me.btnAddYMD.Name = "btnAddYMD"
        Me.btnAddYMD.Size = New System.Drawing.Size(60, 25)
        Me.btnAddYMD.TabIndex = 5
        Me.btnAddYMD.Text = "追加"
        Me.btnAddYMD.UseVisualStyleBackColor = True
        '
        'pAlertRange
        '
        Me.pAlertRange.BackColor = System.Drawing.Color.Transparent
        Me.pAlertRange.Controls.Add(Me.lblCallRange)
        Me.pAlertRange.Controls.Add(Me.chkUseCallRange)
        Me.pAlertRange.Controls.Add(Me.nudCallRange)
        Me.pAlertRange.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pAlertRange.Location = New System.Drawing.Point(0, 572)
        Me.pAlertRange.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pAlertRange.Name = "pAlertRange"
        Me.pAlertRange.Size = New System.Drawing.Size(464, 30)
        Me.pAlertRange.TabIndex = 2
        '
        'lblCallRange
        '
        Me.lblCallRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCallRange.Location = New System.Drawing.Point(223, 6)
        Me.lblCallRange.Name = "lblCallRange"
        Me.lblCallRange.Size = New System.Drawing.Size(104, 19)
        Me.lblCallRange.TabIndex = 2
        Me.lblCallRange.Text = "日前から通知する"
        Me.lblCallRange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCallRange.Visible = False
        '
        'chkUseCallRange
        '
        Me.chkUseCallRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUseCallRange.AutoSize = True
        Me.chkUseCallRange.Location = New System.Drawing.Point(17, 7)
        Me.chkUseCallRange.Name = "chkUseCallRange"
        Me.chkUseCallRange.Size = New System.Drawing.Size(154, 16)
        Me.chkUseCallRange.TabIndex = 0
        Me.chkUseCallRange.Text = "個別通知設定を利用する："
        Me.chkUseCallRange.UseVisualStyleBackColor = True
        '
        'nudCallRange
        '
        Me.nudCallRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nudCallRange.Location = New System.Drawing.Point(177, 6)
        Me.nudCallRange.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudCallRange.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCallRange.Name = "nudCallRange"
        Me.nudCallRange.Size = New System.Drawing.Size(40, 19)
        Me.nudCallRange.TabIndex = 1
        Me.nudCallRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCallRange.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCallRange.Visible = False
        '
        'pDetail
        '
        Me.pDetail.BackColor = System.Drawing.Color.Transparent
        Me.pDetail.Controls.Add(Me.txtDetail)
        Me.pDetail.Controls.Add(Me.Label2)
        Me.pDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pDetail.Location = New System.Drawing.Point(0, 568)
        Me.pDetail.Name = "pDetail"
        Me.pDetail.Size = New System.Drawing.Size(464, 0)
        Me.pDetail.TabIndex = 7
        '
        'txtDetail
        '
        Me.txtDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetail.Location = New System.Drawing.Point(70, 3)
        Me.txtDetail.MaxLength = 15000
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetail.Size = New System.Drawing.Size(386, 0)
        Me.txtDetail.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "内容："
        '
        'pBody
        '
        Me.pBody.Controls.Add(Me.pDetail)
        Me.pBody.Controls.Add(Me.pYMD)
        Me.pBody.Controls.Add(Me.pMD)
        Me.pBody.Controls.Add(Me.pRepeatPattern)
        Me.pBody.Controls.Add(Me.pStartDate)
        Me.pBody.Controls.Add(Me.pTitle)
        Me.pBody.Controls.Add(Me.pTantou)
        Me.pBody.Controls.Add(Me.pCustomer)
        Me.pBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBody.Location = New System.Drawing.Point(0, 25)
        Me.pBody.Name = "pBody"
        Me.pBody.Size = New System.Drawing.Size(464, 547)
        Me.pBody.TabIndex = 1
        '
        'tsMenu
        '
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(464, 25)
        Me.tsMenu.TabIndex = 0
        Me.tsMenu.Text = "メニュー"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(66, 22)
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 22)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(69, 22)
        Me.tsbSave.Text = "保存(&S)"
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.FillWeight = 60.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = "予定月日"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn3.FillWeight = 60.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "予定日"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FormEditEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(464, 602)
        Me.Controls.Add(Me.pBody)
        Me.Controls.Add(Me.tsMenu)
        Me.Controls.Add(Me.pAlertRange)
        Me.Name = "FormEditEvent"
        Me.Text = "お知らせデータ－{0}－"
        Me.pCustomer.ResumeLayout(False)
        Me.pCustomer.PerformLayout()
        Me.pTantou.ResumeLayout(False)
        Me.pTantou.PerformLayout()
        Me.pTitle.ResumeLayout(False)
        Me.pTitle.PerformLayout()
        Me.pStartDate.ResumeLayout(False)
        Me.pStartDate.PerformLayout()
        Me.pEndDate.ResumeLayout(False)
        Me.pEndDate.PerformLayout()
        Me.pRepeatPattern.ResumeLayout(False)
        Me.pRepeatPattern.PerformLayout()
        CType(Me.nudInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pMD.ResumeLayout(False)
        Me.gbMD.ResumeLayout(False)
        Me.gbMD.PerformLayout()
        CType(Me.dgvMD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pYMD.ResumeLayout(False)
        Me.gbYMD.ResumeLayout(False)
        Me.gbYMD.PerformLayout()
        CType(Me.dgvYMD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pAlertRange.ResumeLayout(False)
        Me.pAlertRange.PerformLayout()
        CType(Me.nudCallRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pDetail.ResumeLayout(False)
        Me.pDetail.PerformLayout()
        Me.pBody.ResumeLayout(False)
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pCustomer As System.Windows.Forms.Panel
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectCustomer As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pTantou As System.Windows.Forms.Panel
    Friend WithEvents btnSelectTantou As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTantouNames As System.Windows.Forms.TextBox
    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pStartDate As System.Windows.Forms.Panel
    Friend WithEvents ctbStartDate As Fensavex.Controls.CalendarTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkLastDay As System.Windows.Forms.CheckBox
    Friend WithEvents pRepeatPattern As System.Windows.Forms.Panel
    Friend WithEvents cmbRepeatMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIntervalUnitName As System.Windows.Forms.Label
    Friend WithEvents pMD As System.Windows.Forms.Panel
    Friend WithEvents dgvMD As System.Windows.Forms.DataGridView
    Friend WithEvents btnAddMD As System.Windows.Forms.Button
    Friend WithEvents txtMDMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pYMD As System.Windows.Forms.Panel
    Friend WithEvents ctbYMD As Fensavex.Controls.CalendarTextBox
    Friend WithEvents dgvYMD As System.Windows.Forms.DataGridView
    Friend WithEvents btnAddYMD As System.Windows.Forms.Button
    Friend WithEvents txtYMDMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents pAlertRange As System.Windows.Forms.Panel
    Friend WithEvents lblCallRange As System.Windows.Forms.Label
    Friend WithEvents chkUseCallRange As System.Windows.Forms.CheckBox
    Friend WithEvents nudCallRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents pEndDate As System.Windows.Forms.Panel
    Friend WithEvents ctbEndDate As Fensavex.Controls.CalendarTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pDetail As System.Windows.Forms.Panel
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pBody As System.Windows.Forms.Panel
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ctbMD As Fensavex.Controls.CalendarTextBox
    Friend WithEvents gbMD As System.Windows.Forms.GroupBox
    Friend WithEvents gbYMD As System.Windows.Forms.GroupBox
    Friend WithEvents colMD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMDMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMDDelete As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colYMD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYMDMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYMDDelete As System.Windows.Forms.DataGridViewButtonColumn
End Class
