<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSelectCustomer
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtKana = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.pnlNameC = New System.Windows.Forms.Panel
        Me.rdoNameC5 = New System.Windows.Forms.RadioButton
        Me.rdoNameC4 = New System.Windows.Forms.RadioButton
        Me.rdoNameC3 = New System.Windows.Forms.RadioButton
        Me.rdoNameC2 = New System.Windows.Forms.RadioButton
        Me.rdoNameC1 = New System.Windows.Forms.RadioButton
        Me.rdoNameC0 = New System.Windows.Forms.RadioButton
        Me.pnlNameP = New System.Windows.Forms.Panel
        Me.rdoNameP10 = New System.Windows.Forms.RadioButton
        Me.rdoNameP5 = New System.Windows.Forms.RadioButton
        Me.rdoNameP9 = New System.Windows.Forms.RadioButton
        Me.rdoNameP4 = New System.Windows.Forms.RadioButton
        Me.rdoNameP8 = New System.Windows.Forms.RadioButton
        Me.rdoNameP3 = New System.Windows.Forms.RadioButton
        Me.rdoNameP7 = New System.Windows.Forms.RadioButton
        Me.rdoNameP2 = New System.Windows.Forms.RadioButton
        Me.rdoNameP6 = New System.Windows.Forms.RadioButton
        Me.rdoNameP1 = New System.Windows.Forms.RadioButton
        Me.rdoNameP0 = New System.Windows.Forms.RadioButton
        Me.dgvCustomer = New System.Windows.Forms.DataGridView
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colKana = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblCustomerCount = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTel = New System.Windows.Forms.TextBox
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        Me.pnlNameC.SuspendLayout()
        Me.pnlNameP.SuspendLayout()
        CType(Me.dgvCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtKana)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.pnlNameC)
        Me.GroupBox1.Controls.Add(Me.pnlNameP)
        Me.GroupBox1.Controls.Add(Me.dgvCustomer)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblCustomerCount)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtTel)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 632)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "顧客抽出"
        '
        'txtKana
        '
        Me.txtKana.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtKana.Location = New System.Drawing.Point(89, 24)
        Me.txtKana.MaxLength = 100
        Me.txtKana.Name = "txtKana"
        Me.txtKana.Size = New System.Drawing.Size(100, 19)
        Me.txtKana.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 228)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "顧客抽出結果"
        '
        'pnlNameC
        '
        Me.pnlNameC.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlNameC.Controls.Add(Me.rdoNameC5)
        Me.pnlNameC.Controls.Add(Me.rdoNameC4)
        Me.pnlNameC.Controls.Add(Me.rdoNameC3)
        Me.pnlNameC.Controls.Add(Me.rdoNameC2)
        Me.pnlNameC.Controls.Add(Me.rdoNameC1)
        Me.pnlNameC.Controls.Add(Me.rdoNameC0)
        Me.pnlNameC.Location = New System.Drawing.Point(22, 176)
        Me.pnlNameC.Name = "pnlNameC"
        Me.pnlNameC.Size = New System.Drawing.Size(350, 41)
        Me.pnlNameC.TabIndex = 8
        '
        'rdoNameC5
        '
        Me.rdoNameC5.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC5.Location = New System.Drawing.Point(286, 3)
        Me.rdoNameC5.Name = "rdoNameC5"
        Me.rdoNameC5.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameC5.TabIndex = 5
        Me.rdoNameC5.TabStop = True
        Me.rdoNameC5.Text = " "
        Me.rdoNameC5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC5.UseVisualStyleBackColor = True
        '
        'rdoNameC4
        '
        Me.rdoNameC4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC4.Location = New System.Drawing.Point(231, 3)
        Me.rdoNameC4.Name = "rdoNameC4"
        Me.rdoNameC4.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameC4.TabIndex = 4
        Me.rdoNameC4.TabStop = True
        Me.rdoNameC4.Text = " "
        Me.rdoNameC4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC4.UseVisualStyleBackColor = True
        '
        'rdoNameC3
        '
        Me.rdoNameC3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC3.Location = New System.Drawing.Point(176, 3)
        Me.rdoNameC3.Name = "rdoNameC3"
        Me.rdoNameC3.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameC3.TabIndex = 3
        Me.rdoNameC3.TabStop = True
        Me.rdoNameC3.Text = " "
        Me.rdoNameC3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC3.UseVisualStyleBackColor = True
        '
        'rdoNameC2
        '
        Me.rdoNameC2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC2.Location = New System.Drawing.Point(121, 3)
        Me.rdoNameC2.Name = "rdoNameC2"
        Me.rdoNameC2.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameC2.TabIndex = 2
        Me.rdoNameC2.TabStop = True
        Me.rdoNameC2.Text = " "
        Me.rdoNameC2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC2.UseVisualStyleBackColor = True
        '
        'rdoNameC1
        '
        Me.rdoNameC1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC1.Location = New System.Drawing.Point(66, 3)
        Me.rdoNameC1.Name = "rdoNameC1"
        Me.rdoNameC1.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameC1.TabIndex = 1
        Me.rdoNameC1.TabStop = True
        Me.rdoNameC1.Text = " "
        Me.rdoNameC1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC1.UseVisualStyleBackColor = True
        '
        'rdoNameC0
        '
        Me.rdoNameC0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC0.Location = New System.Drawing.Point(9, 3)
        Me.rdoNameC0.Name = "rdoNameC0"
        Me.rdoNameC0.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameC0.TabIndex = 0
        Me.rdoNameC0.TabStop = True
        Me.rdoNameC0.Text = "全て"
        Me.rdoNameC0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC0.UseVisualStyleBackColor = True
        '
        'pnlNameP
        '
        Me.pnlNameP.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlNameP.Controls.Add(Me.rdoNameP10)
        Me.pnlNameP.Controls.Add(Me.rdoNameP5)
        Me.pnlNameP.Controls.Add(Me.rdoNameP9)
        Me.pnlNameP.Controls.Add(Me.rdoNameP4)
        Me.pnlNameP.Controls.Add(Me.rdoNameP8)
        Me.pnlNameP.Controls.Add(Me.rdoNameP3)
        Me.pnlNameP.Controls.Add(Me.rdoNameP7)
        Me.pnlNameP.Controls.Add(Me.rdoNameP2)
        Me.pnlNameP.Controls.Add(Me.rdoNameP6)
        Me.pnlNameP.Controls.Add(Me.rdoNameP1)
        Me.pnlNameP.Controls.Add(Me.rdoNameP0)
        Me.pnlNameP.Location = New System.Drawing.Point(22, 92)
        Me.pnlNameP.Name = "pnlNameP"
        Me.pnlNameP.Size = New System.Drawing.Size(350, 78)
        Me.pnlNameP.TabIndex = 7
        '
        'rdoNameP10
        '
        Me.rdoNameP10.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP10.Location = New System.Drawing.Point(286, 40)
        Me.rdoNameP10.Name = "rdoNameP10"
        Me.rdoNameP10.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP10.TabIndex = 10
        Me.rdoNameP10.TabStop = True
        Me.rdoNameP10.Tag = "わ    "
        Me.rdoNameP10.Text = "わ"
        Me.rdoNameP10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP10.UseVisualStyleBackColor = True
        '
        'rdoNameP5
        '
        Me.rdoNameP5.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP5.Location = New System.Drawing.Point(286, 3)
        Me.rdoNameP5.Name = "rdoNameP5"
        Me.rdoNameP5.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP5.TabIndex = 5
        Me.rdoNameP5.TabStop = True
        Me.rdoNameP5.Tag = "なにぬねの"
        Me.rdoNameP5.Text = "な"
        Me.rdoNameP5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP5.UseVisualStyleBackColor = True
        '
        'rdoNameP9
        '
        Me.rdoNameP9.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP9.Location = New System.Drawing.Point(231, 40)
        Me.rdoNameP9.Name = "rdoNameP9"
        Me.rdoNameP9.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP9.TabIndex = 9
        Me.rdoNameP9.TabStop = True
        Me.rdoNameP9.Tag = "らりるれろ"
        Me.rdoNameP9.Text = "ら"
        Me.rdoNameP9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP9.UseVisualStyleBackColor = True
        '
        'rdoNameP4
        '
        Me.rdoNameP4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP4.Location = New System.Drawing.Point(231, 3)
        Me.rdoNameP4.Name = "rdoNameP4"
        Me.rdoNameP4.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP4.TabIndex = 4
        Me.rdoNameP4.TabStop = True
        Me.rdoNameP4.Tag = "たちつてと"
        Me.rdoNameP4.Text = "た"
        Me.rdoNameP4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP4.UseVisualStyleBackColor = True
        '
        'rdoNameP8
        '
        Me.rdoNameP8.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP8.Location = New System.Drawing.Point(176, 40)
        Me.rdoNameP8.Name = "rdoNameP8"
        Me.rdoNameP8.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP8.TabIndex = 8
        Me.rdoNameP8.TabStop = True
        Me.rdoNameP8.Tag = "や ゆ よ"
        Me.rdoNameP8.Text = "や"
        Me.rdoNameP8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP8.UseVisualStyleBackColor = True
        '
        'rdoNameP3
        '
        Me.rdoNameP3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP3.Location = New System.Drawing.Point(176, 3)
        Me.rdoNameP3.Name = "rdoNameP3"
        Me.rdoNameP3.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP3.TabIndex = 3
        Me.rdoNameP3.TabStop = True
        Me.rdoNameP3.Tag = "さしすせそ"
        Me.rdoNameP3.Text = "さ"
        Me.rdoNameP3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP3.UseVisualStyleBackColor = True
        '
        'rdoNameP7
        '
        Me.rdoNameP7.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP7.Location = New System.Drawing.Point(121, 40)
        Me.rdoNameP7.Name = "rdoNameP7"
        Me.rdoNameP7.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP7.TabIndex = 7
        Me.rdoNameP7.TabStop = True
        Me.rdoNameP7.Tag = "まみむめも"
        Me.rdoNameP7.Text = "ま"
        Me.rdoNameP7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP7.UseVisualStyleBackColor = True
        '
        'rdoNameP2
        '
        Me.rdoNameP2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP2.Location = New System.Drawing.Point(121, 3)
        Me.rdoNameP2.Name = "rdoNameP2"
        Me.rdoNameP2.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP2.TabIndex = 2
        Me.rdoNameP2.TabStop = True
        Me.rdoNameP2.Tag = "かきくけこ"
        Me.rdoNameP2.Text = "か"
        Me.rdoNameP2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP2.UseVisualStyleBackColor = True
        '
        'rdoNameP6
        '
        Me.rdoNameP6.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP6.Location = New System.Drawing.Point(66, 40)
        Me.rdoNameP6.Name = "rdoNameP6"
        Me.rdoNameP6.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP6.TabIndex = 6
        Me.rdoNameP6.TabStop = True
        Me.rdoNameP6.Tag = "はひふへほ"
        Me.rdoNameP6.Text = "は"
        Me.rdoNameP6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP6.UseVisualStyleBackColor = True
        '
        'rdoNameP1
        '
        Me.rdoNameP1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP1.Location = New System.Drawing.Point(66, 3)
        Me.rdoNameP1.Name = "rdoNameP1"
        Me.rdoNameP1.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP1.TabIndex = 1
        Me.rdoNameP1.TabStop = True
        Me.rdoNameP1.Tag = "あいうえお"
        Me.rdoNameP1.Text = "あ"
        Me.rdoNameP1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP1.UseVisualStyleBackColor = True
        '
        'rdoNameP0
        '
        Me.rdoNameP0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP0.Location = New System.Drawing.Point(9, 3)
        Me.rdoNameP0.Name = "rdoNameP0"
        Me.rdoNameP0.Size = New System.Drawing.Size(55, 35)
        Me.rdoNameP0.TabIndex = 0
        Me.rdoNameP0.TabStop = True
        Me.rdoNameP0.Tag = "     "
        Me.rdoNameP0.Text = "なし"
        Me.rdoNameP0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP0.UseVisualStyleBackColor = True
        '
        'dgvCustomer
        '
        Me.dgvCustomer.AllowUserToAddRows = False
        Me.dgvCustomer.AllowUserToDeleteRows = False
        Me.dgvCustomer.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgvCustomer.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCustomer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCustomer.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvCustomer.ColumnHeadersHeight = 25
        Me.dgvCustomer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCustomer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId, Me.colCode, Me.colName, Me.colKana, Me.colTel})
        Me.dgvCustomer.Location = New System.Drawing.Point(6, 243)
        Me.dgvCustomer.MultiSelect = False
        Me.dgvCustomer.Name = "dgvCustomer"
        Me.dgvCustomer.ReadOnly = True
        Me.dgvCustomer.RowHeadersVisible = False
        Me.dgvCustomer.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvCustomer.RowTemplate.Height = 21
        Me.dgvCustomer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCustomer.Size = New System.Drawing.Size(388, 383)
        Me.dgvCustomer.TabIndex = 11
        '
        'colId
        '
        Me.colId.HeaderText = "*****CustomerId"
        Me.colId.Name = "colId"
        Me.colId.ReadOnly = True
        Me.colId.Visible = False
        '
        'colCode
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCode.DefaultCellStyle = DataGridViewCellStyle2
        Me.colCode.HeaderText = "顧客番号"
        Me.colCode.Name = "colCode"
        Me.colCode.ReadOnly = True
        Me.colCode.Width = 85
        '
        'colName
        '
        Me.colName.HeaderText = "顧客名"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'colKana
        '
        Me.colKana.HeaderText = "カナ"
        Me.colKana.Name = "colKana"
        Me.colKana.ReadOnly = True
        '
        'colTel
        '
        Me.colTel.HeaderText = "電話番号"
        Me.colTel.Name = "colTel"
        Me.colTel.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(195, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "を含む"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(195, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "を含む"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "50音検索"
        '
        'lblCustomerCount
        '
        Me.lblCustomerCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustomerCount.Location = New System.Drawing.Point(275, 228)
        Me.lblCustomerCount.Name = "lblCustomerCount"
        Me.lblCustomerCount.Size = New System.Drawing.Size(119, 12)
        Me.lblCustomerCount.TabIndex = 10
        Me.lblCustomerCount.Text = "表示件数         0 件"
        Me.lblCustomerCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "電話番号に"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "顧客名ｶﾅに"
        '
        'txtTel
        '
        Me.txtTel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTel.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel.Location = New System.Drawing.Point(89, 49)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(100, 19)
        Me.txtTel.TabIndex = 4
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "*****CustomerId"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn2.HeaderText = "顧客番号"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 85
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "顧客名"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "カナ"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "電話番号"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'ucSelectCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucSelectCustomer"
        Me.Size = New System.Drawing.Size(400, 632)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlNameC.ResumeLayout(False)
        Me.pnlNameP.ResumeLayout(False)
        CType(Me.dgvCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colKana As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colTel As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents pnlNameC As System.Windows.Forms.Panel
    Private WithEvents rdoNameC5 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameC4 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameC3 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameC2 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameC1 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameC0 As System.Windows.Forms.RadioButton
    Private WithEvents pnlNameP As System.Windows.Forms.Panel
    Private WithEvents rdoNameP10 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP5 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP9 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP4 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP8 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP3 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP7 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP2 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP6 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP1 As System.Windows.Forms.RadioButton
    Private WithEvents rdoNameP0 As System.Windows.Forms.RadioButton
    Private WithEvents dgvCustomer As System.Windows.Forms.DataGridView
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents lblCustomerCount As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents txtTel As System.Windows.Forms.TextBox
    Private WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtKana As System.Windows.Forms.TextBox

End Class
