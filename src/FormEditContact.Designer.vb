<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditContact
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.btnSelectCustomer = New System.Windows.Forms.Button()
        Me.lblOfficialName = New System.Windows.Forms.Label()
        Me.txtOfficialName = New System.Windows.Forms.TextBox()
        Me.lblContactFolder = New System.Windows.Forms.Label()
        Me.cmbContactFolder = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblTantou = New System.Windows.Forms.Label()
        Me.txtTantouNames = New System.Windows.Forms.TextBox()
        Me.btnSelectTantou = New System.Windows.Forms.Button()
        Me.lblLimitDate = New System.Windows.Forms.Label()
        Me.ctbLimitDate = New Fensavex.Controls.CalendarTextBox()
        Me.chkStatus = New System.Windows.Forms.CheckBox()
        Me.dgvBody = New System.Windows.Forms.DataGridView()
        Me.colBodyId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBodySDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBodySDateText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBodyWriterId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBodyWriterName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBodyDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSDate = New System.Windows.Forms.Label()
        Me.dtpSDate = New System.Windows.Forms.DateTimePicker()
        Me.lblWriter = New System.Windows.Forms.Label()
        Me.cmbWriter = New System.Windows.Forms.ComboBox()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.txtDetail = New System.Windows.Forms.TextBox()
        Me.lblAttachment = New System.Windows.Forms.Label()
        Me.uaAttachment = New TelreLin.ucAttachment()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvBody, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(640, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Text = "保存(&S)"
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(12, 37)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Text = "顧客名："
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Location = New System.Drawing.Point(90, 34)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(400, 19)
        Me.txtCustomerName.TabIndex = 1
        '
        'btnSelectCustomer
        '
        Me.btnSelectCustomer.Location = New System.Drawing.Point(496, 32)
        Me.btnSelectCustomer.Name = "btnSelectCustomer"
        Me.btnSelectCustomer.Size = New System.Drawing.Size(60, 23)
        Me.btnSelectCustomer.TabIndex = 2
        Me.btnSelectCustomer.Text = "選択"
        Me.btnSelectCustomer.UseVisualStyleBackColor = True
        '
        'lblOfficialName
        '
        Me.lblOfficialName.AutoSize = True
        Me.lblOfficialName.Location = New System.Drawing.Point(12, 64)
        Me.lblOfficialName.Name = "lblOfficialName"
        Me.lblOfficialName.Text = "ご担当："
        '
        'txtOfficialName
        '
        Me.txtOfficialName.Location = New System.Drawing.Point(90, 61)
        Me.txtOfficialName.MaxLength = 50
        Me.txtOfficialName.Name = "txtOfficialName"
        Me.txtOfficialName.Size = New System.Drawing.Size(180, 19)
        Me.txtOfficialName.TabIndex = 3
        '
        'lblContactFolder
        '
        Me.lblContactFolder.AutoSize = True
        Me.lblContactFolder.Location = New System.Drawing.Point(290, 64)
        Me.lblContactFolder.Name = "lblContactFolder"
        Me.lblContactFolder.Text = "対応分類："
        '
        'cmbContactFolder
        '
        Me.cmbContactFolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContactFolder.Location = New System.Drawing.Point(360, 61)
        Me.cmbContactFolder.Name = "cmbContactFolder"
        Me.cmbContactFolder.Size = New System.Drawing.Size(196, 20)
        Me.cmbContactFolder.TabIndex = 4
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(12, 91)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = "概要："
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(90, 88)
        Me.txtTitle.MaxLength = 255
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(532, 19)
        Me.txtTitle.TabIndex = 5
        '
        'lblTantou
        '
        Me.lblTantou.AutoSize = True
        Me.lblTantou.Location = New System.Drawing.Point(12, 118)
        Me.lblTantou.Name = "lblTantou"
        Me.lblTantou.Text = "担当者："
        '
        'txtTantouNames
        '
        Me.txtTantouNames.Location = New System.Drawing.Point(90, 115)
        Me.txtTantouNames.Name = "txtTantouNames"
        Me.txtTantouNames.ReadOnly = True
        Me.txtTantouNames.Size = New System.Drawing.Size(400, 19)
        Me.txtTantouNames.TabIndex = 6
        '
        'btnSelectTantou
        '
        Me.btnSelectTantou.Location = New System.Drawing.Point(496, 113)
        Me.btnSelectTantou.Name = "btnSelectTantou"
        Me.btnSelectTantou.Size = New System.Drawing.Size(60, 23)
        Me.btnSelectTantou.TabIndex = 7
        Me.btnSelectTantou.Text = "選択"
        Me.btnSelectTantou.UseVisualStyleBackColor = True
        '
        'lblLimitDate
        '
        Me.lblLimitDate.AutoSize = True
        Me.lblLimitDate.Location = New System.Drawing.Point(12, 145)
        Me.lblLimitDate.Name = "lblLimitDate"
        Me.lblLimitDate.Text = "対応期限："
        '
        'ctbLimitDate
        '
        Me.ctbLimitDate.CultureType = Fensavex.Controls.CalendarTextBox.CultureTypes.System
        Me.ctbLimitDate.DateFormat = "yyyy/MM/dd"
        Me.ctbLimitDate.Location = New System.Drawing.Point(90, 142)
        Me.ctbLimitDate.Name = "ctbLimitDate"
        Me.ctbLimitDate.Size = New System.Drawing.Size(120, 19)
        Me.ctbLimitDate.TabIndex = 8
        '
        'chkStatus
        '
        Me.chkStatus.AutoSize = True
        Me.chkStatus.Location = New System.Drawing.Point(230, 144)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.TabIndex = 9
        Me.chkStatus.Text = "完了"
        Me.chkStatus.UseVisualStyleBackColor = True
        '
        'dgvBody
        '
        Me.dgvBody.AllowUserToAddRows = False
        Me.dgvBody.AllowUserToDeleteRows = False
        Me.dgvBody.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBody.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBodyId, Me.colBodySDate, Me.colBodySDateText, Me.colBodyWriterId, Me.colBodyWriterName, Me.colBodyDetail})
        Me.dgvBody.Location = New System.Drawing.Point(12, 170)
        Me.dgvBody.MultiSelect = False
        Me.dgvBody.Name = "dgvBody"
        Me.dgvBody.ReadOnly = True
        Me.dgvBody.RowHeadersVisible = False
        Me.dgvBody.RowTemplate.Height = 21
        Me.dgvBody.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBody.Size = New System.Drawing.Size(610, 110)
        Me.dgvBody.TabIndex = 10
        '
        'colBodyId
        '
        Me.colBodyId.Name = "colBodyId"
        Me.colBodyId.Visible = False
        '
        'colBodySDate
        '
        Me.colBodySDate.Name = "colBodySDate"
        Me.colBodySDate.Visible = False
        '
        'colBodySDateText
        '
        Me.colBodySDateText.HeaderText = "対応日時"
        Me.colBodySDateText.Name = "colBodySDateText"
        Me.colBodySDateText.Width = 140
        '
        'colBodyWriterId
        '
        Me.colBodyWriterId.Name = "colBodyWriterId"
        Me.colBodyWriterId.Visible = False
        '
        'colBodyWriterName
        '
        Me.colBodyWriterName.HeaderText = "記録者"
        Me.colBodyWriterName.Name = "colBodyWriterName"
        '
        'colBodyDetail
        '
        Me.colBodyDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colBodyDetail.HeaderText = "対応内容"
        Me.colBodyDetail.Name = "colBodyDetail"
        '
        'lblSDate
        '
        Me.lblSDate.AutoSize = True
        Me.lblSDate.Location = New System.Drawing.Point(12, 292)
        Me.lblSDate.Name = "lblSDate"
        Me.lblSDate.Text = "対応日時："
        '
        'dtpSDate
        '
        Me.dtpSDate.CustomFormat = "yyyy/MM/dd HH:mm"
        Me.dtpSDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSDate.Location = New System.Drawing.Point(90, 289)
        Me.dtpSDate.Name = "dtpSDate"
        Me.dtpSDate.Size = New System.Drawing.Size(140, 19)
        Me.dtpSDate.TabIndex = 11
        '
        'lblWriter
        '
        Me.lblWriter.AutoSize = True
        Me.lblWriter.Location = New System.Drawing.Point(250, 292)
        Me.lblWriter.Name = "lblWriter"
        Me.lblWriter.Text = "記録者："
        '
        'cmbWriter
        '
        Me.cmbWriter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWriter.Location = New System.Drawing.Point(310, 289)
        Me.cmbWriter.Name = "cmbWriter"
        Me.cmbWriter.Size = New System.Drawing.Size(160, 20)
        Me.cmbWriter.TabIndex = 12
        '
        'lblDetail
        '
        Me.lblDetail.AutoSize = True
        Me.lblDetail.Location = New System.Drawing.Point(12, 319)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Text = "対応内容："
        '
        'txtDetail
        '
        Me.txtDetail.AcceptsReturn = True
        Me.txtDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetail.Location = New System.Drawing.Point(90, 316)
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetail.Size = New System.Drawing.Size(532, 140)
        Me.txtDetail.TabIndex = 13
        '
        'lblAttachment
        '
        Me.lblAttachment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAttachment.AutoSize = True
        Me.lblAttachment.Location = New System.Drawing.Point(12, 467)
        Me.lblAttachment.Name = "lblAttachment"
        Me.lblAttachment.Text = "添付："
        '
        'uaAttachment
        '
        Me.uaAttachment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uaAttachment.IconSize = New System.Drawing.Size(16, 16)
        Me.uaAttachment.Location = New System.Drawing.Point(90, 464)
        Me.uaAttachment.Name = "uaAttachment"
        Me.uaAttachment.ReadOnly = False
        Me.uaAttachment.Size = New System.Drawing.Size(532, 110)
        Me.uaAttachment.TabIndex = 14
        '
        'FormEditContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(640, 586)
        Me.Controls.Add(Me.uaAttachment)
        Me.Controls.Add(Me.lblAttachment)
        Me.Controls.Add(Me.txtDetail)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.cmbWriter)
        Me.Controls.Add(Me.lblWriter)
        Me.Controls.Add(Me.dtpSDate)
        Me.Controls.Add(Me.lblSDate)
        Me.Controls.Add(Me.dgvBody)
        Me.Controls.Add(Me.chkStatus)
        Me.Controls.Add(Me.ctbLimitDate)
        Me.Controls.Add(Me.lblLimitDate)
        Me.Controls.Add(Me.btnSelectTantou)
        Me.Controls.Add(Me.txtTantouNames)
        Me.Controls.Add(Me.lblTantou)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmbContactFolder)
        Me.Controls.Add(Me.lblContactFolder)
        Me.Controls.Add(Me.txtOfficialName)
        Me.Controls.Add(Me.lblOfficialName)
        Me.Controls.Add(Me.btnSelectCustomer)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(656, 560)
        Me.Name = "FormEditContact"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "対応履歴－{0}－"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvBody, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Private WithEvents lblCustomer As System.Windows.Forms.Label
    Private WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Private WithEvents btnSelectCustomer As System.Windows.Forms.Button
    Private WithEvents lblOfficialName As System.Windows.Forms.Label
    Private WithEvents txtOfficialName As System.Windows.Forms.TextBox
    Private WithEvents lblContactFolder As System.Windows.Forms.Label
    Private WithEvents cmbContactFolder As System.Windows.Forms.ComboBox
    Private WithEvents lblTitle As System.Windows.Forms.Label
    Private WithEvents txtTitle As System.Windows.Forms.TextBox
    Private WithEvents lblTantou As System.Windows.Forms.Label
    Private WithEvents txtTantouNames As System.Windows.Forms.TextBox
    Private WithEvents btnSelectTantou As System.Windows.Forms.Button
    Private WithEvents lblLimitDate As System.Windows.Forms.Label
    Private WithEvents ctbLimitDate As Fensavex.Controls.CalendarTextBox
    Private WithEvents chkStatus As System.Windows.Forms.CheckBox
    Private WithEvents dgvBody As System.Windows.Forms.DataGridView
    Private WithEvents colBodyId As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colBodySDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colBodySDateText As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colBodyWriterId As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colBodyWriterName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colBodyDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents lblSDate As System.Windows.Forms.Label
    Private WithEvents dtpSDate As System.Windows.Forms.DateTimePicker
    Private WithEvents lblWriter As System.Windows.Forms.Label
    Private WithEvents cmbWriter As System.Windows.Forms.ComboBox
    Private WithEvents lblDetail As System.Windows.Forms.Label
    Private WithEvents txtDetail As System.Windows.Forms.TextBox
    Private WithEvents lblAttachment As System.Windows.Forms.Label
    Private WithEvents uaAttachment As TelreLin.ucAttachment

End Class
