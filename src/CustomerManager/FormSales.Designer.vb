Namespace CustomerManager
Partial Class FormSales
    Inherits TelreLin.BaseForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSales))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridNumericCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridNumericCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridNumericCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridCenterCenterCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridNumericCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridNumericCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridNumericCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridNumericCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbInsert = New System.Windows.Forms.ToolStripButton
        Me.tsbUpdate = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbMove = New System.Windows.Forms.ToolStripButton
        Me.tss = New System.Windows.Forms.ToolStripSeparator
        Me.tsbExport = New System.Windows.Forms.ToolStripButton
        Me.tslProgress = New System.Windows.Forms.ToolStripLabel
        Me.tspbProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpCustomer = New TelreLin.TabPageEx
        Me.usc = New ucSelectCustomer
        Me.pnlCustomer = New TelreLin.PanelEx
        Me.pnlSales = New System.Windows.Forms.Panel
        Me.pnlDetail = New System.Windows.Forms.Panel
        Me.lblHeaderTax = New System.Windows.Forms.Label
        Me.lblHeaderTotal = New System.Windows.Forms.Label
        Me.lblHeaderAdjust = New System.Windows.Forms.Label
        Me.lblHeaderSubtotal = New System.Windows.Forms.Label
        Me.lblTax = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblAdjust = New System.Windows.Forms.Label
        Me.lblSubtotal = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtTantou = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.dgvSalesProduct = New System.Windows.Forms.DataGridView
        Me.colSalesProductNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesProductCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesProductName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesProductAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesProductCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesProductPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtOfficialName = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.txtCustomerName = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtSalesDate = New System.Windows.Forms.TextBox
        Me.lblCount = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.dgvSales = New System.Windows.Forms.DataGridView
        Me.colSalesId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCustomerId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colOfficialName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesProduct = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSubtotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAdjust = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTantou = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtDisplaySummary = New System.Windows.Forms.TextBox
        Me.txtSelectSummary = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tpSearch = New TelreLin.TabPageEx
        Me.pnlSearch = New TelreLin.PanelEx
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkLimit = New System.Windows.Forms.CheckBox
        Me.rdoSearchType1 = New System.Windows.Forms.RadioButton
        Me.pnlSearchType2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbTantou1 = New System.Windows.Forms.ComboBox
        Me.rdoSearchType2 = New System.Windows.Forms.RadioButton
        Me.pnlSearchType1 = New System.Windows.Forms.Panel
        Me.dttSalesDate1S = New Fensavex.Controls.DateTimeTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dttSalesDate1E = New Fensavex.Controls.DateTimeTextBox
        Me.rdoSearchType3 = New System.Windows.Forms.RadioButton
        Me.gbSearchCondition = New System.Windows.Forms.GroupBox
        Me.chkUnlink = New System.Windows.Forms.CheckBox
        Me.chkLink = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblSpecialMaster1 = New System.Windows.Forms.Label
        Me.ltbProductCountE = New Fensavex.Controls.LimitedTextBox
        Me.ltbTotalE = New Fensavex.Controls.LimitedTextBox
        Me.ltbProductCountS = New Fensavex.Controls.LimitedTextBox
        Me.ltbTotalS = New Fensavex.Controls.LimitedTextBox
        Me.txtProductName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbProductGroup = New System.Windows.Forms.ComboBox
        Me.cmbGroup = New System.Windows.Forms.ComboBox
        Me.cmbTantou2 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.dttSalesDate2E = New Fensavex.Controls.DateTimeTextBox
        Me.dttSalesDate2S = New Fensavex.Controls.DateTimeTextBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.tpAnalyzeDay = New TelreLin.TabPageEx
        Me.uad = New ucAnalyzeDay
        Me.tpAnalyzeProduct = New TelreLin.TabPageEx
        Me.uap = New ucAnalyzeProduct
        Me.tpAnalyzeCustomer = New TelreLin.TabPageEx
        Me.uac = New ucAnalyzeCustomer
        Me.tpAnalyzeTantou = New TelreLin.TabPageEx
        Me.uat = New ucAnalyzeTantou
        Me.tsMenu.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.tpCustomer.SuspendLayout()
        Me.pnlCustomer.SuspendLayout()
        Me.pnlSales.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        CType(Me.dgvSalesProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tpSearch.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlSearchType2.SuspendLayout()
        Me.pnlSearchType1.SuspendLayout()
        Me.gbSearchCondition.SuspendLayout()
        Me.tpAnalyzeDay.SuspendLayout()
        Me.tpAnalyzeProduct.SuspendLayout()
        Me.tpAnalyzeCustomer.SuspendLayout()
        Me.tpAnalyzeTantou.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbInsert, Me.tsbUpdate, Me.tsbDelete, Me.tsbMove, Me.tss, Me.tsbExport, Me.tslProgress, Me.tspbProgress, Me.tsbPrint, Me.tsbExit})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(1008, 36)
        Me.tsMenu.TabIndex = 1
        Me.tsMenu.Text = "ToolStrip1"
        '
        'tsbInsert
        '
        Me.tsbInsert.Image = CType(resources.GetObject("tsbInsert.Image"), System.Drawing.Image)
        Me.tsbInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInsert.Name = "tsbInsert"
        Me.tsbInsert.Size = New System.Drawing.Size(70, 33)
        Me.tsbInsert.Text = "追加(&N)"
        Me.tsbInsert.ToolTipText = "売上データを追加します。"
        '
        'tsbUpdate
        '
        Me.tsbUpdate.Enabled = False
        Me.tsbUpdate.Image = CType(resources.GetObject("tsbUpdate.Image"), System.Drawing.Image)
        Me.tsbUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdate.Name = "tsbUpdate"
        Me.tsbUpdate.Size = New System.Drawing.Size(68, 33)
        Me.tsbUpdate.Text = "修正(&E)"
        Me.tsbUpdate.ToolTipText = "選択された売上データを修正します。"
        '
        'tsbDelete
        '
        Me.tsbDelete.Enabled = False
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 33)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.ToolTipText = "選択された売上データを削除します。"
        '
        'tsbMove
        '
        Me.tsbMove.Enabled = False
        Me.tsbMove.Image = CType(resources.GetObject("tsbMove.Image"), System.Drawing.Image)
        Me.tsbMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMove.Name = "tsbMove"
        Me.tsbMove.Size = New System.Drawing.Size(97, 33)
        Me.tsbMove.Text = "顧客データ(&C)"
        Me.tsbMove.ToolTipText = "選択された売上データに紐付く顧客の修正画面へ遷移します。"
        '
        'tss
        '
        Me.tss.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.tss.Name = "tss"
        Me.tss.Size = New System.Drawing.Size(6, 36)
        '
        'tsbExport
        '
        Me.tsbExport.Image = CType(resources.GetObject("tsbExport.Image"), System.Drawing.Image)
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Size = New System.Drawing.Size(98, 33)
        Me.tsbExport.Text = "データ抽出(&O)"
        Me.tsbExport.ToolTipText = "選択された対応履歴をCSV形式で出力します。"
        '
        'tslProgress
        '
        Me.tslProgress.Name = "tslProgress"
        Me.tslProgress.Size = New System.Drawing.Size(216, 33)
        Me.tslProgress.Text = "CSV出力中 {0:N0}件 / {1:N0}件中："
        Me.tslProgress.Visible = False
        '
        'tspbProgress
        '
        Me.tspbProgress.AutoSize = False
        Me.tspbProgress.Name = "tspbProgress"
        Me.tspbProgress.Size = New System.Drawing.Size(100, 24)
        Me.tspbProgress.Visible = False
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(68, 33)
        Me.tsbPrint.Text = "印刷(&P)"
        Me.tsbPrint.ToolTipText = "選択された対応履歴を印刷します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(66, 33)
        Me.tsbExit.Text = "戻る(&X)"
        Me.tsbExit.ToolTipText = "画面を閉じて一覧画面に戻ります。"
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpCustomer)
        Me.tc.Controls.Add(Me.tpSearch)
        Me.tc.Controls.Add(Me.tpAnalyzeDay)
        Me.tc.Controls.Add(Me.tpAnalyzeProduct)
        Me.tc.Controls.Add(Me.tpAnalyzeCustomer)
        Me.tc.Controls.Add(Me.tpAnalyzeTantou)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.ItemSize = New System.Drawing.Size(100, 30)
        Me.tc.Location = New System.Drawing.Point(0, 36)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(1008, 646)
        Me.tc.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tc.TabIndex = 2
        '
        'tpCustomer
        '
        Me.tpCustomer.Controls.Add(Me.usc)
        Me.tpCustomer.Controls.Add(Me.pnlCustomer)
        Me.tpCustomer.Location = New System.Drawing.Point(4, 34)
        Me.tpCustomer.Name = "tpCustomer"
        Me.tpCustomer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCustomer.Size = New System.Drawing.Size(1000, 608)
        Me.tpCustomer.TabIndex = 0
        Me.tpCustomer.Text = "顧客別データ"
        Me.tpCustomer.UseVisualStyleBackColor = True
        '
        'usc
        '
        Me.usc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.usc.BackColor = System.Drawing.Color.Transparent
        Me.usc.Location = New System.Drawing.Point(6, 6)
        Me.usc.MultiSelect = False
        Me.usc.Name = "usc"
        Me.usc.Size = New System.Drawing.Size(400, 596)
        Me.usc.TabIndex = 0
        '
        'pnlCustomer
        '
        Me.pnlCustomer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCustomer.Controls.Add(Me.pnlSales)
        Me.pnlCustomer.Location = New System.Drawing.Point(412, 6)
        Me.pnlCustomer.Name = "pnlCustomer"
        Me.pnlCustomer.Size = New System.Drawing.Size(582, 596)
        Me.pnlCustomer.TabIndex = 3
        '
        'pnlSales
        '
        Me.pnlSales.AutoScroll = True
        Me.pnlSales.Controls.Add(Me.pnlDetail)
        Me.pnlSales.Controls.Add(Me.lblCount)
        Me.pnlSales.Controls.Add(Me.Label21)
        Me.pnlSales.Controls.Add(Me.dgvSales)
        Me.pnlSales.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlSales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSales.Location = New System.Drawing.Point(0, 0)
        Me.pnlSales.Name = "pnlSales"
        Me.pnlSales.Size = New System.Drawing.Size(582, 596)
        Me.pnlSales.TabIndex = 2
        '
        'pnlDetail
        '
        Me.pnlDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDetail.AutoScroll = True
        Me.pnlDetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDetail.Controls.Add(Me.lblHeaderTax)
        Me.pnlDetail.Controls.Add(Me.lblHeaderTotal)
        Me.pnlDetail.Controls.Add(Me.lblHeaderAdjust)
        Me.pnlDetail.Controls.Add(Me.lblHeaderSubtotal)
        Me.pnlDetail.Controls.Add(Me.lblTax)
        Me.pnlDetail.Controls.Add(Me.lblTotal)
        Me.pnlDetail.Controls.Add(Me.lblAdjust)
        Me.pnlDetail.Controls.Add(Me.lblSubtotal)
        Me.pnlDetail.Controls.Add(Me.Label22)
        Me.pnlDetail.Controls.Add(Me.txtTantou)
        Me.pnlDetail.Controls.Add(Me.Label27)
        Me.pnlDetail.Controls.Add(Me.Label26)
        Me.pnlDetail.Controls.Add(Me.Label23)
        Me.pnlDetail.Controls.Add(Me.dgvSalesProduct)
        Me.pnlDetail.Controls.Add(Me.txtOfficialName)
        Me.pnlDetail.Controls.Add(Me.Label24)
        Me.pnlDetail.Controls.Add(Me.txtMemo)
        Me.pnlDetail.Controls.Add(Me.txtCustomerName)
        Me.pnlDetail.Controls.Add(Me.Label25)
        Me.pnlDetail.Controls.Add(Me.txtSalesDate)
        Me.pnlDetail.Location = New System.Drawing.Point(3, 293)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(576, 300)
        Me.pnlDetail.TabIndex = 4
        '
        'lblHeaderTax
        '
        Me.lblHeaderTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderTax.Location = New System.Drawing.Point(367, 275)
        Me.lblHeaderTax.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderTax.Name = "lblHeaderTax"
        Me.lblHeaderTax.Size = New System.Drawing.Size(100, 20)
        Me.lblHeaderTax.TabIndex = 23
        Me.lblHeaderTax.Text = "( 内消費税額 )"
        Me.lblHeaderTax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderTotal
        '
        Me.lblHeaderTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderTotal.Location = New System.Drawing.Point(367, 256)
        Me.lblHeaderTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderTotal.Name = "lblHeaderTotal"
        Me.lblHeaderTotal.Size = New System.Drawing.Size(100, 20)
        Me.lblHeaderTotal.TabIndex = 22
        Me.lblHeaderTotal.Text = "合　計"
        Me.lblHeaderTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderAdjust
        '
        Me.lblHeaderAdjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderAdjust.Location = New System.Drawing.Point(367, 237)
        Me.lblHeaderAdjust.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderAdjust.Name = "lblHeaderAdjust"
        Me.lblHeaderAdjust.Size = New System.Drawing.Size(100, 20)
        Me.lblHeaderAdjust.TabIndex = 21
        Me.lblHeaderAdjust.Text = "売上調整額"
        Me.lblHeaderAdjust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderSubtotal
        '
        Me.lblHeaderSubtotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderSubtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderSubtotal.Location = New System.Drawing.Point(367, 218)
        Me.lblHeaderSubtotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderSubtotal.Name = "lblHeaderSubtotal"
        Me.lblHeaderSubtotal.Size = New System.Drawing.Size(100, 20)
        Me.lblHeaderSubtotal.TabIndex = 19
        Me.lblHeaderSubtotal.Text = "小　計"
        Me.lblHeaderSubtotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTax
        '
        Me.lblTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTax.BackColor = System.Drawing.Color.White
        Me.lblTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTax.Location = New System.Drawing.Point(466, 275)
        Me.lblTax.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(105, 20)
        Me.lblTax.TabIndex = 20
        Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Location = New System.Drawing.Point(466, 256)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(105, 20)
        Me.lblTotal.TabIndex = 20
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdjust
        '
        Me.lblAdjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdjust.BackColor = System.Drawing.Color.White
        Me.lblAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdjust.Location = New System.Drawing.Point(466, 237)
        Me.lblAdjust.Margin = New System.Windows.Forms.Padding(3)
        Me.lblAdjust.Name = "lblAdjust"
        Me.lblAdjust.Size = New System.Drawing.Size(105, 20)
        Me.lblAdjust.TabIndex = 20
        Me.lblAdjust.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSubtotal
        '
        Me.lblSubtotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubtotal.BackColor = System.Drawing.Color.White
        Me.lblSubtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSubtotal.Location = New System.Drawing.Point(466, 218)
        Me.lblSubtotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSubtotal.Name = "lblSubtotal"
        Me.lblSubtotal.Size = New System.Drawing.Size(105, 20)
        Me.lblSubtotal.TabIndex = 20
        Me.lblSubtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(20, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 12)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "売上日："
        '
        'txtTantou
        '
        Me.txtTantou.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTantou.Location = New System.Drawing.Point(471, 3)
        Me.txtTantou.Name = "txtTantou"
        Me.txtTantou.ReadOnly = True
        Me.txtTantou.Size = New System.Drawing.Size(100, 19)
        Me.txtTantou.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(32, 228)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 12)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "備考："
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(32, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 12)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "内訳："
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(20, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 12)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "顧客名："
        '
        'dgvSalesProduct
        '
        Me.dgvSalesProduct.AllowUserToAddRows = False
        Me.dgvSalesProduct.AllowUserToDeleteRows = False
        Me.dgvSalesProduct.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Honeydew
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvSalesProduct.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSalesProduct.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSalesProduct.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSalesProduct.ColumnHeadersHeight = 25
        Me.dgvSalesProduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSalesProduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSalesProductNo, Me.colSalesProductCode, Me.colSalesProductName, Me.colSalesProductAmount, Me.colSalesProductCost, Me.colSalesProductPrice})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSalesProduct.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSalesProduct.Location = New System.Drawing.Point(67, 47)
        Me.dgvSalesProduct.Name = "dgvSalesProduct"
        Me.dgvSalesProduct.RowHeadersVisible = False
        Me.dgvSalesProduct.RowTemplate.Height = 25
        Me.dgvSalesProduct.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSalesProduct.Size = New System.Drawing.Size(504, 172)
        Me.dgvSalesProduct.TabIndex = 0
        '
        'colSalesProductNo
        '
        Me.colSalesProductNo.HeaderText = "№"
        Me.colSalesProductNo.Name = "colSalesProductNo"
        Me.colSalesProductNo.ReadOnly = True
        Me.colSalesProductNo.Width = 25
        '
        'colSalesProductCode
        '
        Me.colSalesProductCode.HeaderText = "商品コード"
        Me.colSalesProductCode.Name = "colSalesProductCode"
        Me.colSalesProductCode.ReadOnly = True
        Me.colSalesProductCode.Width = 80
        '
        'colSalesProductName
        '
        Me.colSalesProductName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colSalesProductName.HeaderText = "商品名"
        Me.colSalesProductName.Name = "colSalesProductName"
        Me.colSalesProductName.ReadOnly = True
        '
        'colSalesProductAmount
        '
        DataGridNumericCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSalesProductAmount.DefaultCellStyle = DataGridNumericCellStyle1
        Me.colSalesProductAmount.HeaderText = "数量"
        Me.colSalesProductAmount.Name = "colSalesProductAmount"
        Me.colSalesProductAmount.ReadOnly = True
        Me.colSalesProductAmount.Width = 60
        '
        'colSalesProductCost
        '
        DataGridNumericCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSalesProductCost.DefaultCellStyle = DataGridNumericCellStyle2
        Me.colSalesProductCost.HeaderText = "単価"
        Me.colSalesProductCost.Name = "colSalesProductCost"
        Me.colSalesProductCost.ReadOnly = True
        Me.colSalesProductCost.Width = 80
        '
        'colSalesProductPrice
        '
        DataGridNumericCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSalesProductPrice.DefaultCellStyle = DataGridNumericCellStyle3
        Me.colSalesProductPrice.HeaderText = "金額"
        Me.colSalesProductPrice.Name = "colSalesProductPrice"
        Me.colSalesProductPrice.ReadOnly = True
        Me.colSalesProductPrice.Width = 80
        '
        'txtOfficialName
        '
        Me.txtOfficialName.Location = New System.Drawing.Point(267, 25)
        Me.txtOfficialName.Name = "txtOfficialName"
        Me.txtOfficialName.ReadOnly = True
        Me.txtOfficialName.Size = New System.Drawing.Size(150, 19)
        Me.txtOfficialName.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(223, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 12)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "ご担当："
        '
        'txtMemo
        '
        Me.txtMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.Location = New System.Drawing.Point(67, 225)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ReadOnly = True
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMemo.Size = New System.Drawing.Size(289, 70)
        Me.txtMemo.TabIndex = 3
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Location = New System.Drawing.Point(67, 25)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(150, 19)
        Me.txtCustomerName.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(412, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 12)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "売上入力："
        '
        'txtSalesDate
        '
        Me.txtSalesDate.Location = New System.Drawing.Point(67, 3)
        Me.txtSalesDate.Name = "txtSalesDate"
        Me.txtSalesDate.ReadOnly = True
        Me.txtSalesDate.Size = New System.Drawing.Size(150, 19)
        Me.txtSalesDate.TabIndex = 3
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Location = New System.Drawing.Point(285, 3)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(294, 12)
        Me.lblCount.TabIndex = 1
        Me.lblCount.Text = "表示件数 0件"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 3)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 12)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "売上データ一覧"
        '
        'dgvSales
        '
        Me.dgvSales.AllowUserToAddRows = False
        Me.dgvSales.AllowUserToDeleteRows = False
        Me.dgvSales.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Honeydew
        Me.dgvSales.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSales.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSales.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSales.ColumnHeadersHeight = 25
        Me.dgvSales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSalesId, Me.colCustomerId, Me.colSalesDate, Me.colCustomerName, Me.colOfficialName, Me.colSalesProduct, Me.colSubtotal, Me.colAdjust, Me.colTotal, Me.colTax, Me.colTantou, Me.colMemo})
        Me.dgvSales.Location = New System.Drawing.Point(3, 18)
        Me.dgvSales.Name = "dgvSales"
        Me.dgvSales.RowHeadersVisible = False
        Me.dgvSales.RowTemplate.Height = 25
        Me.dgvSales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSales.Size = New System.Drawing.Size(576, 237)
        Me.dgvSales.TabIndex = 0
        '
        'colSalesId
        '
        Me.colSalesId.HeaderText = "*****SALES_ID"
        Me.colSalesId.Name = "colSalesId"
        Me.colSalesId.ReadOnly = True
        Me.colSalesId.Visible = False
        '
        'colCustomerId
        '
        Me.colCustomerId.HeaderText = "*****CUSTOMER_ID"
        Me.colCustomerId.Name = "colCustomerId"
        Me.colCustomerId.Visible = False
        '
        'colSalesDate
        '
        DataGridCenterCenterCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colSalesDate.DefaultCellStyle = DataGridCenterCenterCellStyle1
        Me.colSalesDate.HeaderText = "売上日"
        Me.colSalesDate.Name = "colSalesDate"
        Me.colSalesDate.ReadOnly = True
        Me.colSalesDate.Width = 120
        '
        'colCustomerName
        '
        Me.colCustomerName.HeaderText = "顧客名"
        Me.colCustomerName.Name = "colCustomerName"
        Me.colCustomerName.ReadOnly = True
        Me.colCustomerName.Width = 125
        '
        'colOfficialName
        '
        Me.colOfficialName.HeaderText = "ご担当"
        Me.colOfficialName.Name = "colOfficialName"
        Me.colOfficialName.ReadOnly = True
        Me.colOfficialName.Visible = False
        '
        'colSalesProduct
        '
        Me.colSalesProduct.HeaderText = "商品名"
        Me.colSalesProduct.Name = "colSalesProduct"
        Me.colSalesProduct.ReadOnly = True
        Me.colSalesProduct.Width = 120
        '
        'colSubtotal
        '
        DataGridNumericCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSubtotal.DefaultCellStyle = DataGridNumericCellStyle6
        Me.colSubtotal.HeaderText = "小計"
        Me.colSubtotal.Name = "colSubtotal"
        Me.colSubtotal.ReadOnly = True
        Me.colSubtotal.Visible = False
        '
        'colAdjust
        '
        DataGridNumericCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdjust.DefaultCellStyle = DataGridNumericCellStyle5
        Me.colAdjust.HeaderText = "調整額"
        Me.colAdjust.Name = "colAdjust"
        Me.colAdjust.ReadOnly = True
        Me.colAdjust.Visible = False
        '
        'colTotal
        '
        DataGridNumericCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTotal.DefaultCellStyle = DataGridNumericCellStyle4
        Me.colTotal.HeaderText = "売上金額"
        Me.colTotal.Name = "colTotal"
        Me.colTotal.ReadOnly = True
        Me.colTotal.Width = 75
        '
        'colTax
        '
        DataGridNumericCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTax.DefaultCellStyle = DataGridNumericCellStyle7
        Me.colTax.HeaderText = "内消費税額"
        Me.colTax.Name = "colTax"
        Me.colTax.ReadOnly = True
        Me.colTax.Visible = False
        '
        'colTantou
        '
        Me.colTantou.HeaderText = "売上入力"
        Me.colTantou.Name = "colTantou"
        Me.colTantou.ReadOnly = True
        '
        'colMemo
        '
        Me.colMemo.HeaderText = "*****MEMO"
        Me.colMemo.Name = "colMemo"
        Me.colMemo.ReadOnly = True
        Me.colMemo.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtDisplaySummary, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSelectSummary, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 258)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(576, 32)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'txtDisplaySummary
        '
        Me.txtDisplaySummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDisplaySummary.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.txtDisplaySummary.Location = New System.Drawing.Point(435, 3)
        Me.txtDisplaySummary.Name = "txtDisplaySummary"
        Me.txtDisplaySummary.ReadOnly = True
        Me.txtDisplaySummary.Size = New System.Drawing.Size(138, 23)
        Me.txtDisplaySummary.TabIndex = 6
        Me.txtDisplaySummary.TabStop = False
        Me.txtDisplaySummary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSelectSummary
        '
        Me.txtSelectSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSelectSummary.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.txtSelectSummary.Location = New System.Drawing.Point(147, 3)
        Me.txtSelectSummary.Name = "txtSelectSummary"
        Me.txtSelectSummary.ReadOnly = True
        Me.txtSelectSummary.Size = New System.Drawing.Size(138, 23)
        Me.txtSelectSummary.TabIndex = 6
        Me.txtSelectSummary.TabStop = False
        Me.txtSelectSummary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Location = New System.Drawing.Point(291, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(138, 32)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "売上金額（表示合計）"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(138, 32)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "売上金額（選択行合計）"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpSearch
        '
        Me.tpSearch.Controls.Add(Me.pnlSearch)
        Me.tpSearch.Controls.Add(Me.GroupBox1)
        Me.tpSearch.Location = New System.Drawing.Point(4, 34)
        Me.tpSearch.Name = "tpSearch"
        Me.tpSearch.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSearch.Size = New System.Drawing.Size(1000, 608)
        Me.tpSearch.TabIndex = 1
        Me.tpSearch.Text = "詳細検索"
        Me.tpSearch.UseVisualStyleBackColor = True
        '
        'pnlSearch
        '
        Me.pnlSearch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearch.Location = New System.Drawing.Point(412, 6)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(582, 596)
        Me.pnlSearch.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.btnClear)
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 596)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "詳細検索"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.chkLimit)
        Me.Panel1.Controls.Add(Me.rdoSearchType1)
        Me.Panel1.Controls.Add(Me.pnlSearchType2)
        Me.Panel1.Controls.Add(Me.rdoSearchType2)
        Me.Panel1.Controls.Add(Me.pnlSearchType1)
        Me.Panel1.Controls.Add(Me.rdoSearchType3)
        Me.Panel1.Controls.Add(Me.gbSearchCondition)
        Me.Panel1.Location = New System.Drawing.Point(3, 15)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 525)
        Me.Panel1.TabIndex = 2
        '
        'chkLimit
        '
        Me.chkLimit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLimit.AutoSize = True
        Me.chkLimit.Checked = True
        Me.chkLimit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLimit.Location = New System.Drawing.Point(227, 506)
        Me.chkLimit.Name = "chkLimit"
        Me.chkLimit.Size = New System.Drawing.Size(116, 16)
        Me.chkLimit.TabIndex = 6
        Me.chkLimit.Text = "500件まで表示する"
        Me.chkLimit.UseVisualStyleBackColor = True
        '
        'rdoSearchType1
        '
        Me.rdoSearchType1.Checked = True
        Me.rdoSearchType1.Location = New System.Drawing.Point(3, 3)
        Me.rdoSearchType1.Name = "rdoSearchType1"
        Me.rdoSearchType1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.rdoSearchType1.Size = New System.Drawing.Size(388, 30)
        Me.rdoSearchType1.TabIndex = 0
        Me.rdoSearchType1.TabStop = True
        Me.rdoSearchType1.Text = "売上日でデータを抽出する"
        Me.rdoSearchType1.UseVisualStyleBackColor = True
        '
        'pnlSearchType2
        '
        Me.pnlSearchType2.Controls.Add(Me.Label4)
        Me.pnlSearchType2.Controls.Add(Me.cmbTantou1)
        Me.pnlSearchType2.Location = New System.Drawing.Point(27, 111)
        Me.pnlSearchType2.Name = "pnlSearchType2"
        Me.pnlSearchType2.Size = New System.Drawing.Size(292, 30)
        Me.pnlSearchType2.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "売上入力："
        '
        'cmbTantou1
        '
        Me.cmbTantou1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTantou1.FormattingEnabled = True
        Me.cmbTantou1.Location = New System.Drawing.Point(62, 5)
        Me.cmbTantou1.Name = "cmbTantou1"
        Me.cmbTantou1.Size = New System.Drawing.Size(121, 20)
        Me.cmbTantou1.TabIndex = 1
        '
        'rdoSearchType2
        '
        Me.rdoSearchType2.Location = New System.Drawing.Point(3, 75)
        Me.rdoSearchType2.Name = "rdoSearchType2"
        Me.rdoSearchType2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.rdoSearchType2.Size = New System.Drawing.Size(388, 30)
        Me.rdoSearchType2.TabIndex = 2
        Me.rdoSearchType2.Text = "売上入力でデータを抽出する"
        Me.rdoSearchType2.UseVisualStyleBackColor = True
        '
        'pnlSearchType1
        '
        Me.pnlSearchType1.Controls.Add(Me.dttSalesDate1S)
        Me.pnlSearchType1.Controls.Add(Me.Label1)
        Me.pnlSearchType1.Controls.Add(Me.Label2)
        Me.pnlSearchType1.Controls.Add(Me.dttSalesDate1E)
        Me.pnlSearchType1.Location = New System.Drawing.Point(27, 39)
        Me.pnlSearchType1.Name = "pnlSearchType1"
        Me.pnlSearchType1.Size = New System.Drawing.Size(292, 30)
        Me.pnlSearchType1.TabIndex = 1
        '
        'dttSalesDate1S
        '
        Me.dttSalesDate1S.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSalesDate1S.Location = New System.Drawing.Point(50, 4)
        Me.dttSalesDate1S.MaskedFormat = "yyyy/MM/dd"
        Me.dttSalesDate1S.Name = "dttSalesDate1S"
        Me.dttSalesDate1S.ReadOnly = False
        Me.dttSalesDate1S.Size = New System.Drawing.Size(110, 23)
        Me.dttSalesDate1S.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "売上日："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(160, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "～"
        '
        'dttSalesDate1E
        '
        Me.dttSalesDate1E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSalesDate1E.Location = New System.Drawing.Point(177, 4)
        Me.dttSalesDate1E.MaskedFormat = "yyyy/MM/dd"
        Me.dttSalesDate1E.Name = "dttSalesDate1E"
        Me.dttSalesDate1E.ReadOnly = False
        Me.dttSalesDate1E.Size = New System.Drawing.Size(110, 23)
        Me.dttSalesDate1E.TabIndex = 3
        '
        'rdoSearchType3
        '
        Me.rdoSearchType3.Location = New System.Drawing.Point(3, 147)
        Me.rdoSearchType3.Name = "rdoSearchType3"
        Me.rdoSearchType3.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.rdoSearchType3.Size = New System.Drawing.Size(388, 30)
        Me.rdoSearchType3.TabIndex = 4
        Me.rdoSearchType3.Text = "条件を指定して抽出する"
        Me.rdoSearchType3.UseVisualStyleBackColor = True
        '
        'gbSearchCondition
        '
        Me.gbSearchCondition.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSearchCondition.Controls.Add(Me.chkUnlink)
        Me.gbSearchCondition.Controls.Add(Me.chkLink)
        Me.gbSearchCondition.Controls.Add(Me.Label17)
        Me.gbSearchCondition.Controls.Add(Me.Label8)
        Me.gbSearchCondition.Controls.Add(Me.lblSpecialMaster1)
        Me.gbSearchCondition.Controls.Add(Me.ltbProductCountE)
        Me.gbSearchCondition.Controls.Add(Me.ltbTotalE)
        Me.gbSearchCondition.Controls.Add(Me.ltbProductCountS)
        Me.gbSearchCondition.Controls.Add(Me.ltbTotalS)
        Me.gbSearchCondition.Controls.Add(Me.txtProductName)
        Me.gbSearchCondition.Controls.Add(Me.Label6)
        Me.gbSearchCondition.Controls.Add(Me.Label9)
        Me.gbSearchCondition.Controls.Add(Me.Label11)
        Me.gbSearchCondition.Controls.Add(Me.Label12)
        Me.gbSearchCondition.Controls.Add(Me.Label7)
        Me.gbSearchCondition.Controls.Add(Me.Label10)
        Me.gbSearchCondition.Controls.Add(Me.Label5)
        Me.gbSearchCondition.Controls.Add(Me.Label13)
        Me.gbSearchCondition.Controls.Add(Me.cmbProductGroup)
        Me.gbSearchCondition.Controls.Add(Me.cmbGroup)
        Me.gbSearchCondition.Controls.Add(Me.cmbTantou2)
        Me.gbSearchCondition.Controls.Add(Me.Label15)
        Me.gbSearchCondition.Controls.Add(Me.Label16)
        Me.gbSearchCondition.Controls.Add(Me.Label14)
        Me.gbSearchCondition.Controls.Add(Me.dttSalesDate2E)
        Me.gbSearchCondition.Controls.Add(Me.dttSalesDate2S)
        Me.gbSearchCondition.Location = New System.Drawing.Point(3, 183)
        Me.gbSearchCondition.Name = "gbSearchCondition"
        Me.gbSearchCondition.Size = New System.Drawing.Size(388, 317)
        Me.gbSearchCondition.TabIndex = 5
        Me.gbSearchCondition.TabStop = False
        Me.gbSearchCondition.Text = "条件"
        '
        'chkUnlink
        '
        Me.chkUnlink.AutoSize = True
        Me.chkUnlink.Checked = True
        Me.chkUnlink.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnlink.Location = New System.Drawing.Point(175, 268)
        Me.chkUnlink.Name = "chkUnlink"
        Me.chkUnlink.Size = New System.Drawing.Size(77, 16)
        Me.chkUnlink.TabIndex = 25
        Me.chkUnlink.Text = "紐付けなし"
        Me.chkUnlink.UseVisualStyleBackColor = True
        '
        'chkLink
        '
        Me.chkLink.AutoSize = True
        Me.chkLink.Checked = True
        Me.chkLink.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLink.Location = New System.Drawing.Point(93, 268)
        Me.chkLink.Name = "chkLink"
        Me.chkLink.Size = New System.Drawing.Size(76, 16)
        Me.chkLink.TabIndex = 24
        Me.chkLink.Text = "紐付けあり"
        Me.chkLink.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(30, 270)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(63, 12)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "顧客データ："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 235)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "商品グループ："
        '
        'lblSpecialMaster1
        '
        Me.lblSpecialMaster1.Location = New System.Drawing.Point(6, 196)
        Me.lblSpecialMaster1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblSpecialMaster1.Name = "lblSpecialMaster1"
        Me.lblSpecialMaster1.Size = New System.Drawing.Size(87, 20)
        Me.lblSpecialMaster1.TabIndex = 19
        Me.lblSpecialMaster1.Text = "マスター１："
        Me.lblSpecialMaster1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ltbProductCountE
        '
        Me.ltbProductCountE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbProductCountE.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.NumericText
        Me.ltbProductCountE.Location = New System.Drawing.Point(190, 127)
        Me.ltbProductCountE.MaxLength = 12
        Me.ltbProductCountE.MaxValue = 999999999
        Me.ltbProductCountE.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbProductCountE.MinValue = -999999999
        Me.ltbProductCountE.Name = "ltbProductCountE"
        Me.ltbProductCountE.Size = New System.Drawing.Size(80, 19)
        Me.ltbProductCountE.TabIndex = 14
        Me.ltbProductCountE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ltbTotalE
        '
        Me.ltbTotalE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbTotalE.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.NumericText
        Me.ltbTotalE.Location = New System.Drawing.Point(190, 92)
        Me.ltbTotalE.MaxLength = 12
        Me.ltbTotalE.MaxValue = 999999999
        Me.ltbTotalE.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbTotalE.MinValue = -999999999
        Me.ltbTotalE.Name = "ltbTotalE"
        Me.ltbTotalE.Size = New System.Drawing.Size(80, 19)
        Me.ltbTotalE.TabIndex = 9
        Me.ltbTotalE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ltbProductCountS
        '
        Me.ltbProductCountS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbProductCountS.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.NumericText
        Me.ltbProductCountS.Location = New System.Drawing.Point(93, 127)
        Me.ltbProductCountS.MaxLength = 12
        Me.ltbProductCountS.MaxValue = 999999999
        Me.ltbProductCountS.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbProductCountS.MinValue = -999999999
        Me.ltbProductCountS.Name = "ltbProductCountS"
        Me.ltbProductCountS.Size = New System.Drawing.Size(80, 19)
        Me.ltbProductCountS.TabIndex = 12
        Me.ltbProductCountS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ltbTotalS
        '
        Me.ltbTotalS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbTotalS.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.NumericText
        Me.ltbTotalS.Location = New System.Drawing.Point(93, 92)
        Me.ltbTotalS.MaxLength = 12
        Me.ltbTotalS.MaxValue = 999999999
        Me.ltbTotalS.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbTotalS.MinValue = -999999999
        Me.ltbTotalS.Name = "ltbTotalS"
        Me.ltbTotalS.Size = New System.Drawing.Size(80, 19)
        Me.ltbTotalS.TabIndex = 7
        Me.ltbTotalS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProductName
        '
        Me.txtProductName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtProductName.Location = New System.Drawing.Point(93, 162)
        Me.txtProductName.MaxLength = 30
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.Size = New System.Drawing.Size(140, 19)
        Me.txtProductName.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(46, 165)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 12)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "商品名："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(46, 130)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 12)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "商品数："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(270, 130)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "商品"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(34, 95)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "売上金額："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(233, 165)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 12)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "を含む"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(173, 130)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "～"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(270, 95)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "円"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(173, 95)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "～"
        '
        'cmbProductGroup
        '
        Me.cmbProductGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProductGroup.FormattingEnabled = True
        Me.cmbProductGroup.Location = New System.Drawing.Point(93, 231)
        Me.cmbProductGroup.Name = "cmbProductGroup"
        Me.cmbProductGroup.Size = New System.Drawing.Size(140, 20)
        Me.cmbProductGroup.TabIndex = 22
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(93, 196)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(140, 20)
        Me.cmbGroup.TabIndex = 20
        '
        'cmbTantou2
        '
        Me.cmbTantou2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTantou2.FormattingEnabled = True
        Me.cmbTantou2.Location = New System.Drawing.Point(93, 56)
        Me.cmbTantou2.Name = "cmbTantou2"
        Me.cmbTantou2.Size = New System.Drawing.Size(140, 20)
        Me.cmbTantou2.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(203, 25)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "～"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(34, 60)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "売上入力："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(46, 25)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "売上日："
        '
        'dttSalesDate2E
        '
        Me.dttSalesDate2E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSalesDate2E.Location = New System.Drawing.Point(220, 20)
        Me.dttSalesDate2E.MaskedFormat = "yyyy/MM/dd"
        Me.dttSalesDate2E.Name = "dttSalesDate2E"
        Me.dttSalesDate2E.ReadOnly = False
        Me.dttSalesDate2E.Size = New System.Drawing.Size(110, 23)
        Me.dttSalesDate2E.TabIndex = 3
        '
        'dttSalesDate2S
        '
        Me.dttSalesDate2S.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSalesDate2S.Location = New System.Drawing.Point(93, 20)
        Me.dttSalesDate2S.MaskedFormat = "yyyy/MM/dd"
        Me.dttSalesDate2S.Name = "dttSalesDate2S"
        Me.dttSalesDate2S.ReadOnly = False
        Me.dttSalesDate2S.Size = New System.Drawing.Size(110, 23)
        Me.dttSalesDate2S.TabIndex = 1
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.Location = New System.Drawing.Point(314, 546)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 34)
        Me.btnClear.TabIndex = 8
        Me.btnClear.Text = "リセット"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Location = New System.Drawing.Point(228, 546)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 34)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'tpAnalyzeDay
        '
        Me.tpAnalyzeDay.Controls.Add(Me.uad)
        Me.tpAnalyzeDay.Location = New System.Drawing.Point(4, 34)
        Me.tpAnalyzeDay.Name = "tpAnalyzeDay"
        Me.tpAnalyzeDay.Size = New System.Drawing.Size(1000, 608)
        Me.tpAnalyzeDay.TabIndex = 2
        Me.tpAnalyzeDay.Text = "日別売上集計"
        Me.tpAnalyzeDay.UseVisualStyleBackColor = True
        '
        'uad
        '
        Me.uad.BackColor = System.Drawing.Color.Transparent
        Me.uad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uad.Initializing = True
        Me.uad.Location = New System.Drawing.Point(0, 0)
        Me.uad.Name = "uad"
        Me.uad.Size = New System.Drawing.Size(1000, 608)
        Me.uad.TabIndex = 0
        '
        'tpAnalyzeProduct
        '
        Me.tpAnalyzeProduct.Controls.Add(Me.uap)
        Me.tpAnalyzeProduct.Location = New System.Drawing.Point(4, 34)
        Me.tpAnalyzeProduct.Name = "tpAnalyzeProduct"
        Me.tpAnalyzeProduct.Size = New System.Drawing.Size(1000, 608)
        Me.tpAnalyzeProduct.TabIndex = 3
        Me.tpAnalyzeProduct.Text = "商品別集計"
        Me.tpAnalyzeProduct.UseVisualStyleBackColor = True
        '
        'uap
        '
        Me.uap.BackColor = System.Drawing.Color.Transparent
        Me.uap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uap.Initializing = True
        Me.uap.Location = New System.Drawing.Point(0, 0)
        Me.uap.Name = "uap"
        Me.uap.Size = New System.Drawing.Size(1000, 608)
        Me.uap.TabIndex = 0
        '
        'tpAnalyzeCustomer
        '
        Me.tpAnalyzeCustomer.Controls.Add(Me.uac)
        Me.tpAnalyzeCustomer.Location = New System.Drawing.Point(4, 34)
        Me.tpAnalyzeCustomer.Name = "tpAnalyzeCustomer"
        Me.tpAnalyzeCustomer.Size = New System.Drawing.Size(1000, 608)
        Me.tpAnalyzeCustomer.TabIndex = 4
        Me.tpAnalyzeCustomer.Text = "顧客別集計"
        Me.tpAnalyzeCustomer.UseVisualStyleBackColor = True
        '
        'uac
        '
        Me.uac.BackColor = System.Drawing.Color.Transparent
        Me.uac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uac.Initializing = True
        Me.uac.Location = New System.Drawing.Point(0, 0)
        Me.uac.Name = "uac"
        Me.uac.PropertyName = "顧客"
        Me.uac.Size = New System.Drawing.Size(1000, 608)
        Me.uac.TabIndex = 0
        '
        'tpAnalyzeTantou
        '
        Me.tpAnalyzeTantou.Controls.Add(Me.uat)
        Me.tpAnalyzeTantou.Location = New System.Drawing.Point(4, 34)
        Me.tpAnalyzeTantou.Name = "tpAnalyzeTantou"
        Me.tpAnalyzeTantou.Size = New System.Drawing.Size(1000, 608)
        Me.tpAnalyzeTantou.TabIndex = 5
        Me.tpAnalyzeTantou.Text = "売上入力別集計"
        Me.tpAnalyzeTantou.UseVisualStyleBackColor = True
        '
        'uat
        '
        Me.uat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uat.Location = New System.Drawing.Point(0, 0)
        Me.uat.Name = "uat"
        Me.uat.Size = New System.Drawing.Size(1000, 608)
        Me.uat.TabIndex = 0
        '
        'FormSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.tsMenu)
        Me.HideOwner = True
        Me.MinimizeBox = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FormSales"
        Me.ShowInTaskbar = True
        Me.Text = "購買一覧"
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.tpCustomer.ResumeLayout(False)
        Me.pnlCustomer.ResumeLayout(False)
        Me.pnlSales.ResumeLayout(False)
        Me.pnlSales.PerformLayout()
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlDetail.PerformLayout()
        CType(Me.dgvSalesProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tpSearch.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlSearchType2.ResumeLayout(False)
        Me.pnlSearchType2.PerformLayout()
        Me.pnlSearchType1.ResumeLayout(False)
        Me.pnlSearchType1.PerformLayout()
        Me.gbSearchCondition.ResumeLayout(False)
        Me.gbSearchCondition.PerformLayout()
        Me.tpAnalyzeDay.ResumeLayout(False)
        Me.tpAnalyzeProduct.ResumeLayout(False)
        Me.tpAnalyzeCustomer.ResumeLayout(False)
        Me.tpAnalyzeTantou.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
