<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCustomerSales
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtSelectSummary = New System.Windows.Forms.TextBox()
        Me.txtDisplaySummary = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dgvSales = New System.Windows.Forms.DataGridView()
        Me.colSalesId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSalesDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSalesProduct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSubtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjust = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTantou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.lblHeaderTax = New System.Windows.Forms.Label()
        Me.lblHeaderTotal = New System.Windows.Forms.Label()
        Me.lblHeaderAdjust = New System.Windows.Forms.Label()
        Me.lblHeaderSubtotal = New System.Windows.Forms.Label()
        Me.lblTax = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblAdjust = New System.Windows.Forms.Label()
        Me.lblSubtotal = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTantou = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dgvSalesProduct = New System.Windows.Forms.DataGridView()
        Me.colSalesProductNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSalesProductCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSalesProductName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSalesProductAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSalesProductCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSalesProductPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtOfficialName = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtSalesDate = New System.Windows.Forms.TextBox()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCalcActualResult = New System.Windows.Forms.Button()
        Me.dgvActualResult = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dttBaseDateE = New Fensavex.Controls.DateTimeTextBox()
        Me.dttBaseDateS = New Fensavex.Controls.DateTimeTextBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.dgvSales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetail.SuspendLayout()
        CType(Me.dgvSalesProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvActualResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSelectSummary
        '
        Me.txtSelectSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSelectSummary.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.txtSelectSummary.Location = New System.Drawing.Point(164, 3)
        Me.txtSelectSummary.Name = "txtSelectSummary"
        Me.txtSelectSummary.ReadOnly = True
        Me.txtSelectSummary.Size = New System.Drawing.Size(155, 23)
        Me.txtSelectSummary.TabIndex = 9
        Me.txtSelectSummary.TabStop = False
        Me.txtSelectSummary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDisplaySummary
        '
        Me.txtDisplaySummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDisplaySummary.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.txtDisplaySummary.Location = New System.Drawing.Point(486, 3)
        Me.txtDisplaySummary.Name = "txtDisplaySummary"
        Me.txtDisplaySummary.ReadOnly = True
        Me.txtDisplaySummary.Size = New System.Drawing.Size(157, 23)
        Me.txtDisplaySummary.TabIndex = 10
        Me.txtDisplaySummary.TabStop = False
        Me.txtDisplaySummary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(155, 27)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "売上金額（選択行合計）"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Location = New System.Drawing.Point(325, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(155, 27)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "売上金額（表示合計）"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvSales
        '
        Me.dgvSales.AllowUserToAddRows = False
        Me.dgvSales.AllowUserToDeleteRows = False
        Me.dgvSales.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgvSales.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSales.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSales.ColumnHeadersHeight = 25
        Me.dgvSales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSalesId, Me.colSalesDate, Me.colCustomerName, Me.colOfficialName, Me.colSalesProduct, Me.colSubtotal, Me.colAdjust, Me.colTotal, Me.colTax, Me.colTantou, Me.colMemo})
        Me.dgvSales.Location = New System.Drawing.Point(10, 23)
        Me.dgvSales.Name = "dgvSales"
        Me.dgvSales.RowHeadersVisible = False
        Me.dgvSales.RowTemplate.Height = 25
        Me.dgvSales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSales.Size = New System.Drawing.Size(646, 260)
        Me.dgvSales.TabIndex = 5
        '
        'colSalesId
        '
        Me.colSalesId.HeaderText = "*****SALES_ID"
        Me.colSalesId.Name = "colSalesId"
        Me.colSalesId.ReadOnly = True
        Me.colSalesId.Visible = False
        '
        'colSalesDate
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colSalesDate.DefaultCellStyle = DataGridViewCellStyle7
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSubtotal.DefaultCellStyle = DataGridViewCellStyle8
        Me.colSubtotal.HeaderText = "小計"
        Me.colSubtotal.Name = "colSubtotal"
        Me.colSubtotal.ReadOnly = True
        Me.colSubtotal.Visible = False
        '
        'colAdjust
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdjust.DefaultCellStyle = DataGridViewCellStyle9
        Me.colAdjust.HeaderText = "調整額"
        Me.colAdjust.Name = "colAdjust"
        Me.colAdjust.ReadOnly = True
        Me.colAdjust.Visible = False
        '
        'colTotal
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTotal.DefaultCellStyle = DataGridViewCellStyle10
        Me.colTotal.HeaderText = "売上金額"
        Me.colTotal.Name = "colTotal"
        Me.colTotal.ReadOnly = True
        '
        'colTax
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTax.DefaultCellStyle = DataGridViewCellStyle11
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
        'pnlDetail
        '
        Me.pnlDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.pnlDetail.Location = New System.Drawing.Point(10, 320)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(646, 280)
        Me.pnlDetail.TabIndex = 4
        '
        'lblHeaderTax
        '
        Me.lblHeaderTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderTax.Location = New System.Drawing.Point(422, 255)
        Me.lblHeaderTax.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderTax.Name = "lblHeaderTax"
        Me.lblHeaderTax.Size = New System.Drawing.Size(100, 20)
        Me.lblHeaderTax.TabIndex = 31
        Me.lblHeaderTax.Text = "( 内消費税額 )"
        Me.lblHeaderTax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderTotal
        '
        Me.lblHeaderTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderTotal.Location = New System.Drawing.Point(422, 236)
        Me.lblHeaderTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderTotal.Name = "lblHeaderTotal"
        Me.lblHeaderTotal.Size = New System.Drawing.Size(100, 20)
        Me.lblHeaderTotal.TabIndex = 30
        Me.lblHeaderTotal.Text = "合　計"
        Me.lblHeaderTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderAdjust
        '
        Me.lblHeaderAdjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderAdjust.Location = New System.Drawing.Point(422, 217)
        Me.lblHeaderAdjust.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderAdjust.Name = "lblHeaderAdjust"
        Me.lblHeaderAdjust.Size = New System.Drawing.Size(100, 20)
        Me.lblHeaderAdjust.TabIndex = 29
        Me.lblHeaderAdjust.Text = "売上調整額"
        Me.lblHeaderAdjust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderSubtotal
        '
        Me.lblHeaderSubtotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderSubtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeaderSubtotal.Location = New System.Drawing.Point(422, 198)
        Me.lblHeaderSubtotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHeaderSubtotal.Name = "lblHeaderSubtotal"
        Me.lblHeaderSubtotal.Size = New System.Drawing.Size(100, 20)
        Me.lblHeaderSubtotal.TabIndex = 24
        Me.lblHeaderSubtotal.Text = "小　計"
        Me.lblHeaderSubtotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTax
        '
        Me.lblTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTax.BackColor = System.Drawing.Color.White
        Me.lblTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTax.Location = New System.Drawing.Point(521, 255)
        Me.lblTax.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(105, 20)
        Me.lblTax.TabIndex = 25
        Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Location = New System.Drawing.Point(521, 236)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(105, 20)
        Me.lblTotal.TabIndex = 26
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdjust
        '
        Me.lblAdjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdjust.BackColor = System.Drawing.Color.White
        Me.lblAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdjust.Location = New System.Drawing.Point(521, 217)
        Me.lblAdjust.Margin = New System.Windows.Forms.Padding(3)
        Me.lblAdjust.Name = "lblAdjust"
        Me.lblAdjust.Size = New System.Drawing.Size(105, 20)
        Me.lblAdjust.TabIndex = 27
        Me.lblAdjust.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSubtotal
        '
        Me.lblSubtotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubtotal.BackColor = System.Drawing.Color.White
        Me.lblSubtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSubtotal.Location = New System.Drawing.Point(521, 198)
        Me.lblSubtotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSubtotal.Name = "lblSubtotal"
        Me.lblSubtotal.Size = New System.Drawing.Size(105, 20)
        Me.lblSubtotal.TabIndex = 28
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
        Me.txtTantou.Location = New System.Drawing.Point(526, 3)
        Me.txtTantou.Name = "txtTantou"
        Me.txtTantou.ReadOnly = True
        Me.txtTantou.Size = New System.Drawing.Size(100, 19)
        Me.txtTantou.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(32, 208)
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
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Honeydew
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Honeydew
        Me.dgvSalesProduct.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvSalesProduct.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSalesProduct.ColumnHeadersHeight = 25
        Me.dgvSalesProduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSalesProduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSalesProductNo, Me.colSalesProductCode, Me.colSalesProductName, Me.colSalesProductAmount, Me.colSalesProductCost, Me.colSalesProductPrice})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSalesProduct.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvSalesProduct.Location = New System.Drawing.Point(67, 47)
        Me.dgvSalesProduct.Name = "dgvSalesProduct"
        Me.dgvSalesProduct.RowHeadersVisible = False
        Me.dgvSalesProduct.RowTemplate.Height = 25
        Me.dgvSalesProduct.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSalesProduct.Size = New System.Drawing.Size(559, 152)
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
        Me.colSalesProductName.HeaderText = "商品名"
        Me.colSalesProductName.MinimumWidth = 100
        Me.colSalesProductName.Name = "colSalesProductName"
        Me.colSalesProductName.ReadOnly = True
        Me.colSalesProductName.Width = 171
        '
        'colSalesProductAmount
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSalesProductAmount.DefaultCellStyle = DataGridViewCellStyle14
        Me.colSalesProductAmount.HeaderText = "数量"
        Me.colSalesProductAmount.Name = "colSalesProductAmount"
        Me.colSalesProductAmount.ReadOnly = True
        Me.colSalesProductAmount.Width = 60
        '
        'colSalesProductCost
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSalesProductCost.DefaultCellStyle = DataGridViewCellStyle17
        Me.colSalesProductCost.HeaderText = "単価"
        Me.colSalesProductCost.Name = "colSalesProductCost"
        Me.colSalesProductCost.ReadOnly = True
        Me.colSalesProductCost.Width = 80
        '
        'colSalesProductPrice
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSalesProductPrice.DefaultCellStyle = DataGridViewCellStyle2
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
        Me.txtMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.Location = New System.Drawing.Point(67, 205)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ReadOnly = True
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMemo.Size = New System.Drawing.Size(349, 70)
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
        Me.Label25.Location = New System.Drawing.Point(479, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(47, 12)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "記述者："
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
        Me.lblCount.Location = New System.Drawing.Point(362, 8)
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
        Me.Label21.Location = New System.Drawing.Point(8, 8)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 12)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "売上データ一覧"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnCalcActualResult)
        Me.GroupBox1.Controls.Add(Me.dgvActualResult)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.dttBaseDateE)
        Me.GroupBox1.Controls.Add(Me.dttBaseDateS)
        Me.GroupBox1.Location = New System.Drawing.Point(662, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 592)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "実績"
        '
        'btnCalcActualResult
        '
        Me.btnCalcActualResult.Location = New System.Drawing.Point(16, 54)
        Me.btnCalcActualResult.Name = "btnCalcActualResult"
        Me.btnCalcActualResult.Size = New System.Drawing.Size(80, 30)
        Me.btnCalcActualResult.TabIndex = 6
        Me.btnCalcActualResult.Text = "実績計算"
        Me.btnCalcActualResult.UseVisualStyleBackColor = True
        '
        'dgvActualResult
        '
        Me.dgvActualResult.AllowUserToAddRows = False
        Me.dgvActualResult.AllowUserToDeleteRows = False
        Me.dgvActualResult.AllowUserToResizeColumns = False
        Me.dgvActualResult.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Honeydew
        Me.dgvActualResult.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvActualResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvActualResult.ColumnHeadersVisible = False
        Me.dgvActualResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvActualResult.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvActualResult.Location = New System.Drawing.Point(16, 90)
        Me.dgvActualResult.Name = "dgvActualResult"
        Me.dgvActualResult.RowHeadersVisible = False
        Me.dgvActualResult.RowTemplate.Height = 25
        Me.dgvActualResult.Size = New System.Drawing.Size(300, 129)
        Me.dgvActualResult.TabIndex = 5
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(165, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "～"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "売上日"
        '
        'dttBaseDateE
        '
        Me.dttBaseDateE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttBaseDateE.Location = New System.Drawing.Point(182, 25)
        Me.dttBaseDateE.MaskedFormat = "yyyy/MM/dd"
        Me.dttBaseDateE.Name = "dttBaseDateE"
        Me.dttBaseDateE.ReadOnly = False
        Me.dttBaseDateE.Size = New System.Drawing.Size(110, 23)
        Me.dttBaseDateE.TabIndex = 3
        '
        'dttBaseDateS
        '
        Me.dttBaseDateS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttBaseDateS.Location = New System.Drawing.Point(55, 25)
        Me.dttBaseDateS.MaskedFormat = "yyyy/MM/dd"
        Me.dttBaseDateS.Name = "dttBaseDateS"
        Me.dttBaseDateS.ReadOnly = False
        Me.dttBaseDateS.Size = New System.Drawing.Size(110, 23)
        Me.dttBaseDateS.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "*****SALES_ID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn2.HeaderText = "売上日"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "顧客名"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "ご担当"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "商品名"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn6.HeaderText = "小計"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn7.HeaderText = "調整額"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn8.HeaderText = "売上金額"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn9.HeaderText = "内消費税額"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "売上入力"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "*****MEMO"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "№"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 25
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "商品コード"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 80
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn14.HeaderText = "商品名"
        Me.DataGridViewTextBoxColumn14.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn15.HeaderText = "数量"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 60
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn16.HeaderText = "単価"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 80
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn17.HeaderText = "金額"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 80
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn18.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn19.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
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
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSelectSummary, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDisplaySummary, 3, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 288)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(646, 27)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'ucCustomerSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.dgvSales)
        Me.Name = "ucCustomerSales"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(1000, 608)
        CType(Me.dgvSales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlDetail.PerformLayout()
        CType(Me.dgvSalesProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvActualResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSelectSummary As System.Windows.Forms.TextBox
    Friend WithEvents txtDisplaySummary As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dgvSales As System.Windows.Forms.DataGridView
    Friend WithEvents colSalesId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProduct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSubtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjust As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTantou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents lblHeaderTax As System.Windows.Forms.Label
    Friend WithEvents lblHeaderTotal As System.Windows.Forms.Label
    Friend WithEvents lblHeaderAdjust As System.Windows.Forms.Label
    Friend WithEvents lblHeaderSubtotal As System.Windows.Forms.Label
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblAdjust As System.Windows.Forms.Label
    Friend WithEvents lblSubtotal As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTantou As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dgvSalesProduct As System.Windows.Forms.DataGridView
    Friend WithEvents txtOfficialName As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtSalesDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCalcActualResult As System.Windows.Forms.Button
    Friend WithEvents dgvActualResult As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dttBaseDateE As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents dttBaseDateS As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesProductPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

End Class
