Namespace CustomerManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditSales
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditSales))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbMinute = New System.Windows.Forms.ComboBox()
        Me.cmbHour = New System.Windows.Forms.ComboBox()
        Me.btnSelectCustomer = New System.Windows.Forms.Button()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.dgv = New DataGridViewMove()
        Me.colProductId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUp = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colDown = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colDelete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblHeaderTax = New System.Windows.Forms.Label()
        Me.lblHeaderTotal = New System.Windows.Forms.Label()
        Me.lblHeaderAdjust = New System.Windows.Forms.Label()
        Me.lblHeaderSubtotal = New System.Windows.Forms.Label()
        Me.cmbTantou = New System.Windows.Forms.ComboBox()
        Me.cmbOfficial = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblOfficial2 = New System.Windows.Forms.Label()
        Me.lblOfficial = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dttSalesDate = New Fensavex.Controls.DateTimeTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ltbAdjust = New Fensavex.Controls.LimitedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTax = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblSubtotal = New System.Windows.Forms.Label()
        Me.lblAdjust = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbProductMaster = New System.Windows.Forms.ToolStripButton()
        Me.tsbSearchProduct = New System.Windows.Forms.ToolStripButton()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbMinute
        '
        Me.cmbMinute.FormattingEnabled = True
        Me.cmbMinute.Items.AddRange(New Object() {"0", "5", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.cmbMinute.Location = New System.Drawing.Point(251, 34)
        Me.cmbMinute.Name = "cmbMinute"
        Me.cmbMinute.Size = New System.Drawing.Size(38, 20)
        Me.cmbMinute.TabIndex = 54
        Me.cmbMinute.Text = "0"
        '
        'cmbHour
        '
        Me.cmbHour.FormattingEnabled = True
        Me.cmbHour.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbHour.Location = New System.Drawing.Point(196, 34)
        Me.cmbHour.Name = "cmbHour"
        Me.cmbHour.Size = New System.Drawing.Size(38, 20)
        Me.cmbHour.TabIndex = 55
        Me.cmbHour.Text = "0"
        '
        'btnSelectCustomer
        '
        Me.btnSelectCustomer.Location = New System.Drawing.Point(219, 57)
        Me.btnSelectCustomer.Name = "btnSelectCustomer"
        Me.btnSelectCustomer.Size = New System.Drawing.Size(80, 22)
        Me.btnSelectCustomer.TabIndex = 32
        Me.btnSelectCustomer.Text = "顧客選択"
        Me.btnSelectCustomer.UseVisualStyleBackColor = True
        '
        'txtCustomerName
        '
        Me.txtCustomerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerName.Location = New System.Drawing.Point(59, 59)
        Me.txtCustomerName.MaxLength = 30
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(160, 19)
        Me.txtCustomerName.TabIndex = 34
        '
        'txtMemo
        '
        Me.txtMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo.Location = New System.Drawing.Point(53, 460)
        Me.txtMemo.MaxLength = 15000
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMemo.Size = New System.Drawing.Size(509, 90)
        Me.txtMemo.TabIndex = 42
        '
        'dgv
        '
        Me.dgv.AllowDrop = True
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Honeydew
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgv.ColumnHeadersHeight = 25
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colProductId, Me.colNo, Me.colCode, Me.colName, Me.colKana, Me.colAmount, Me.colCost, Me.colPrice, Me.colUp, Me.colDown, Me.colDelete})
        Me.dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv.Location = New System.Drawing.Point(12, 85)
        Me.dgv.MovableColumns = CType(resources.GetObject("dgv.MovableColumns"), System.Collections.Generic.List(Of Integer))
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 25
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv.Size = New System.Drawing.Size(760, 369)
        Me.dgv.TabIndex = 40
        '
        'colProductId
        '
        Me.colProductId.HeaderText = "*****PRODUCT_ID"
        Me.colProductId.Name = "colProductId"
        Me.colProductId.ReadOnly = True
        Me.colProductId.Visible = False
        '
        'colNo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNo.DefaultCellStyle = DataGridViewCellStyle5
        Me.colNo.HeaderText = "№"
        Me.colNo.Name = "colNo"
        Me.colNo.ReadOnly = True
        Me.colNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNo.Width = 25
        '
        'colCode
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colCode.DefaultCellStyle = DataGridViewCellStyle6
        Me.colCode.HeaderText = "商品コード"
        Me.colCode.Name = "colCode"
        Me.colCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colName.DefaultCellStyle = DataGridViewCellStyle3
        Me.colName.HeaderText = "商品名"
        Me.colName.MaxInputLength = 30
        Me.colName.Name = "colName"
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colKana
        '
        Me.colKana.HeaderText = "*****PRODUCT_KANA"
        Me.colKana.MaxInputLength = 30
        Me.colKana.Name = "colKana"
        Me.colKana.ReadOnly = True
        Me.colKana.Visible = False
        '
        'colAmount
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle1
        Me.colAmount.HeaderText = "数量"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colCost
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCost.DefaultCellStyle = DataGridViewCellStyle2
        Me.colCost.HeaderText = "単価"
        Me.colCost.Name = "colCost"
        Me.colCost.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colPrice
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPrice.DefaultCellStyle = DataGridViewCellStyle7
        Me.colPrice.HeaderText = "金額"
        Me.colPrice.Name = "colPrice"
        Me.colPrice.ReadOnly = True
        Me.colPrice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colUp
        '
        Me.colUp.HeaderText = ""
        Me.colUp.Name = "colUp"
        Me.colUp.Text = "▲"
        Me.colUp.UseColumnTextForButtonValue = True
        Me.colUp.Width = 35
        '
        'colDown
        '
        Me.colDown.HeaderText = ""
        Me.colDown.Name = "colDown"
        Me.colDown.Text = "▼"
        Me.colDown.UseColumnTextForButtonValue = True
        Me.colDown.Width = 35
        '
        'colDelete
        '
        Me.colDelete.HeaderText = ""
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Text = "削除"
        Me.colDelete.UseColumnTextForButtonValue = True
        Me.colDelete.Width = 45
        '
        'lblHeaderTax
        '
        Me.lblHeaderTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderTax.Location = New System.Drawing.Point(568, 525)
        Me.lblHeaderTax.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderTax.Name = "lblHeaderTax"
        Me.lblHeaderTax.Size = New System.Drawing.Size(100, 25)
        Me.lblHeaderTax.TabIndex = 50
        Me.lblHeaderTax.Text = "( 内消費税額 )"
        Me.lblHeaderTax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderTotal
        '
        Me.lblHeaderTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderTotal.Location = New System.Drawing.Point(568, 501)
        Me.lblHeaderTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderTotal.Name = "lblHeaderTotal"
        Me.lblHeaderTotal.Size = New System.Drawing.Size(100, 25)
        Me.lblHeaderTotal.TabIndex = 48
        Me.lblHeaderTotal.Text = "合　計"
        Me.lblHeaderTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderAdjust
        '
        Me.lblHeaderAdjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderAdjust.Location = New System.Drawing.Point(568, 477)
        Me.lblHeaderAdjust.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderAdjust.Name = "lblHeaderAdjust"
        Me.lblHeaderAdjust.Size = New System.Drawing.Size(100, 25)
        Me.lblHeaderAdjust.TabIndex = 45
        Me.lblHeaderAdjust.Text = "売上調整額"
        Me.lblHeaderAdjust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderSubtotal
        '
        Me.lblHeaderSubtotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderSubtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderSubtotal.Location = New System.Drawing.Point(568, 453)
        Me.lblHeaderSubtotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderSubtotal.Name = "lblHeaderSubtotal"
        Me.lblHeaderSubtotal.Size = New System.Drawing.Size(100, 25)
        Me.lblHeaderSubtotal.TabIndex = 43
        Me.lblHeaderSubtotal.Text = "小　計"
        Me.lblHeaderSubtotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTantou
        '
        Me.cmbTantou.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTantou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTantou.FormattingEnabled = True
        Me.cmbTantou.Location = New System.Drawing.Point(651, 34)
        Me.cmbTantou.Name = "cmbTantou"
        Me.cmbTantou.Size = New System.Drawing.Size(121, 20)
        Me.cmbTantou.TabIndex = 31
        '
        'cmbOfficial
        '
        Me.cmbOfficial.FormattingEnabled = True
        Me.cmbOfficial.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbOfficial.Location = New System.Drawing.Point(349, 58)
        Me.cmbOfficial.MaxLength = 50
        Me.cmbOfficial.Name = "cmbOfficial"
        Me.cmbOfficial.Size = New System.Drawing.Size(160, 20)
        Me.cmbOfficial.TabIndex = 36
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 463)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "備考："
        '
        'lblOfficial2
        '
        Me.lblOfficial2.AutoSize = True
        Me.lblOfficial2.Location = New System.Drawing.Point(305, 62)
        Me.lblOfficial2.Name = "lblOfficial2"
        Me.lblOfficial2.Size = New System.Drawing.Size(44, 12)
        Me.lblOfficial2.TabIndex = 35
        Me.lblOfficial2.Text = "ご担当："
        '
        'lblOfficial
        '
        Me.lblOfficial.AutoSize = True
        Me.lblOfficial.Location = New System.Drawing.Point(12, 62)
        Me.lblOfficial.Name = "lblOfficial"
        Me.lblOfficial.Size = New System.Drawing.Size(47, 12)
        Me.lblOfficial.TabIndex = 33
        Me.lblOfficial.Text = "顧客名："
        Me.lblOfficial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(289, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "分"
        '
        'dttSalesDate
        '
        Me.dttSalesDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSalesDate.Location = New System.Drawing.Point(59, 33)
        Me.dttSalesDate.MaskedFormat = "yyyy年MM月dd日"
        Me.dttSalesDate.Name = "dttSalesDate"
        Me.dttSalesDate.ReadOnly = False
        Me.dttSalesDate.Size = New System.Drawing.Size(137, 23)
        Me.dttSalesDate.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(234, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "時"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "売上日："
        '
        'ltbAdjust
        '
        Me.ltbAdjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ltbAdjust.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.ltbAdjust.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ltbAdjust.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbAdjust.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.Numeric
        Me.ltbAdjust.Location = New System.Drawing.Point(674, 483)
        Me.ltbAdjust.MaxValue = 32767.0R
        Me.ltbAdjust.MinusColor = System.Drawing.Color.Red
        Me.ltbAdjust.MinValue = -32768.0R
        Me.ltbAdjust.Name = "ltbAdjust"
        Me.ltbAdjust.Size = New System.Drawing.Size(94, 12)
        Me.ltbAdjust.TabIndex = 47
        Me.ltbAdjust.Text = "\1,000"
        Me.ltbAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(592, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "売上入力："
        '
        'lblTax
        '
        Me.lblTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTax.BackColor = System.Drawing.Color.White
        Me.lblTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTax.Location = New System.Drawing.Point(667, 525)
        Me.lblTax.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(105, 25)
        Me.lblTax.TabIndex = 51
        Me.lblTax.Text = "\1,000"
        Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Location = New System.Drawing.Point(667, 501)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(105, 25)
        Me.lblTotal.TabIndex = 49
        Me.lblTotal.Text = "\1,000"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSubtotal
        '
        Me.lblSubtotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubtotal.BackColor = System.Drawing.Color.White
        Me.lblSubtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSubtotal.Location = New System.Drawing.Point(667, 453)
        Me.lblSubtotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSubtotal.Name = "lblSubtotal"
        Me.lblSubtotal.Size = New System.Drawing.Size(105, 25)
        Me.lblSubtotal.TabIndex = 44
        Me.lblSubtotal.Text = "\1,000"
        Me.lblSubtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdjust
        '
        Me.lblAdjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdjust.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.lblAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdjust.Location = New System.Drawing.Point(667, 477)
        Me.lblAdjust.Margin = New System.Windows.Forms.Padding(3)
        Me.lblAdjust.Name = "lblAdjust"
        Me.lblAdjust.Size = New System.Drawing.Size(105, 25)
        Me.lblAdjust.TabIndex = 46
        Me.lblAdjust.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave, Me.tsbProductMaster, Me.tsbSearchProduct, Me.tsbClear})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 32)
        Me.ToolStrip1.TabIndex = 56
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(70, 29)
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(71, 29)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(70, 29)
        Me.tsbSave.Text = "保存(&S)"
        '
        'tsbProductMaster
        '
        Me.tsbProductMaster.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbProductMaster.Image = CType(resources.GetObject("tsbProductMaster.Image"), System.Drawing.Image)
        Me.tsbProductMaster.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProductMaster.Name = "tsbProductMaster"
        Me.tsbProductMaster.Size = New System.Drawing.Size(120, 29)
        Me.tsbProductMaster.Text = "商品マスター(&M)"
        '
        'tsbSearchProduct
        '
        Me.tsbSearchProduct.Image = CType(resources.GetObject("tsbSearchProduct.Image"), System.Drawing.Image)
        Me.tsbSearchProduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchProduct.Name = "tsbSearchProduct"
        Me.tsbSearchProduct.Size = New System.Drawing.Size(94, 29)
        Me.tsbSearchProduct.Text = "商品検索(&F)"
        '
        'tsbClear
        '
        Me.tsbClear.Image = CType(resources.GetObject("tsbClear.Image"), System.Drawing.Image)
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(106, 29)
        Me.tsbClear.Text = "一覧クリア(&C)"
        '
        'FormEditSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmbMinute)
        Me.Controls.Add(Me.cmbHour)
        Me.Controls.Add(Me.btnSelectCustomer)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.lblHeaderTax)
        Me.Controls.Add(Me.lblHeaderTotal)
        Me.Controls.Add(Me.lblHeaderAdjust)
        Me.Controls.Add(Me.lblHeaderSubtotal)
        Me.Controls.Add(Me.cmbTantou)
        Me.Controls.Add(Me.cmbOfficial)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblOfficial2)
        Me.Controls.Add(Me.lblOfficial)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dttSalesDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ltbAdjust)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTax)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblSubtotal)
        Me.Controls.Add(Me.lblAdjust)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "FormEditSales"
        Me.Text = "売上データ－{0}－"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbMinute As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHour As System.Windows.Forms.ComboBox
    Friend WithEvents btnSelectCustomer As System.Windows.Forms.Button
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents dgv As DataGridViewMove
    Friend WithEvents lblHeaderTax As System.Windows.Forms.Label
    Friend WithEvents lblHeaderTotal As System.Windows.Forms.Label
    Friend WithEvents lblHeaderAdjust As System.Windows.Forms.Label
    Friend WithEvents lblHeaderSubtotal As System.Windows.Forms.Label
    Friend WithEvents cmbTantou As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOfficial As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblOfficial2 As System.Windows.Forms.Label
    Friend WithEvents lblOfficial As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dttSalesDate As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ltbAdjust As Fensavex.Controls.LimitedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblSubtotal As System.Windows.Forms.Label
    Friend WithEvents lblAdjust As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProductMaster As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSearchProduct As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents colProductId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUp As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colDown As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colDelete As System.Windows.Forms.DataGridViewButtonColumn
End Class
End Namespace
