<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAnalyzeDay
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbMonth99 = New System.Windows.Forms.RadioButton
        Me.rbDay99 = New System.Windows.Forms.RadioButton
        Me.rbMonth1 = New System.Windows.Forms.RadioButton
        Me.rbMonth0 = New System.Windows.Forms.RadioButton
        Me.rbDay1 = New System.Windows.Forms.RadioButton
        Me.rbMonthList = New System.Windows.Forms.RadioButton
        Me.dttSalesMonth = New Fensavex.Controls.DateTimeTextBox
        Me.rbDay0 = New System.Windows.Forms.RadioButton
        Me.rbDayList = New System.Windows.Forms.RadioButton
        Me.dttSalesDay = New Fensavex.Controls.DateTimeTextBox
        Me.lblSumRowHeader = New System.Windows.Forms.Label
        Me.dgvSum = New System.Windows.Forms.DataGridView
        Me.colSumSalesCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSumCustomerCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSumProductCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSumTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSumNoTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSumTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvList = New System.Windows.Forms.DataGridView
        Me.colListSalesId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListTantou = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListProductName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListNoTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvDays = New System.Windows.Forms.DataGridView
        Me.colRawSalesDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDaysDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDaysSalesCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDaysCustomerCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDaysProductCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDaysTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDaysNoTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDaysTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.rbMonth99)
        Me.GroupBox1.Controls.Add(Me.rbDay99)
        Me.GroupBox1.Controls.Add(Me.rbMonth1)
        Me.GroupBox1.Controls.Add(Me.rbMonth0)
        Me.GroupBox1.Controls.Add(Me.rbDay1)
        Me.GroupBox1.Controls.Add(Me.rbMonthList)
        Me.GroupBox1.Controls.Add(Me.dttSalesMonth)
        Me.GroupBox1.Controls.Add(Me.rbDay0)
        Me.GroupBox1.Controls.Add(Me.rbDayList)
        Me.GroupBox1.Controls.Add(Me.dttSalesDay)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 130)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "集計対象の選択"
        '
        'rbMonth99
        '
        Me.rbMonth99.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbMonth99.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbMonth99.Location = New System.Drawing.Point(399, 74)
        Me.rbMonth99.Name = "rbMonth99"
        Me.rbMonth99.Size = New System.Drawing.Size(97, 33)
        Me.rbMonth99.TabIndex = 8
        Me.rbMonth99.TabStop = True
        Me.rbMonth99.Text = "年月指定"
        Me.rbMonth99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbMonth99.UseVisualStyleBackColor = True
        '
        'rbDay99
        '
        Me.rbDay99.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbDay99.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbDay99.Location = New System.Drawing.Point(399, 35)
        Me.rbDay99.Name = "rbDay99"
        Me.rbDay99.Size = New System.Drawing.Size(97, 33)
        Me.rbDay99.TabIndex = 3
        Me.rbDay99.TabStop = True
        Me.rbDay99.Text = "日付指定"
        Me.rbDay99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbDay99.UseVisualStyleBackColor = True
        '
        'rbMonth1
        '
        Me.rbMonth1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbMonth1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbMonth1.Location = New System.Drawing.Point(296, 74)
        Me.rbMonth1.Name = "rbMonth1"
        Me.rbMonth1.Size = New System.Drawing.Size(97, 33)
        Me.rbMonth1.TabIndex = 7
        Me.rbMonth1.TabStop = True
        Me.rbMonth1.Text = "RadioButton1"
        Me.rbMonth1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbMonth1.UseVisualStyleBackColor = True
        '
        'rbMonth0
        '
        Me.rbMonth0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbMonth0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbMonth0.Location = New System.Drawing.Point(193, 74)
        Me.rbMonth0.Name = "rbMonth0"
        Me.rbMonth0.Size = New System.Drawing.Size(97, 33)
        Me.rbMonth0.TabIndex = 6
        Me.rbMonth0.TabStop = True
        Me.rbMonth0.Text = "RadioButton1"
        Me.rbMonth0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbMonth0.UseVisualStyleBackColor = True
        '
        'rbDay1
        '
        Me.rbDay1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbDay1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbDay1.Location = New System.Drawing.Point(296, 35)
        Me.rbDay1.Name = "rbDay1"
        Me.rbDay1.Size = New System.Drawing.Size(97, 33)
        Me.rbDay1.TabIndex = 2
        Me.rbDay1.TabStop = True
        Me.rbDay1.Text = "RadioButton1"
        Me.rbDay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbDay1.UseVisualStyleBackColor = True
        '
        'rbMonthList
        '
        Me.rbMonthList.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbMonthList.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbMonthList.ForeColor = System.Drawing.Color.Blue
        Me.rbMonthList.Location = New System.Drawing.Point(90, 74)
        Me.rbMonthList.Name = "rbMonthList"
        Me.rbMonthList.Size = New System.Drawing.Size(97, 33)
        Me.rbMonthList.TabIndex = 5
        Me.rbMonthList.TabStop = True
        Me.rbMonthList.Text = "月別集計"
        Me.rbMonthList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbMonthList.UseVisualStyleBackColor = True
        '
        'dttSalesMonth
        '
        Me.dttSalesMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSalesMonth.Location = New System.Drawing.Point(502, 79)
        Me.dttSalesMonth.MaskedFormat = "yyyy年MM月"
        Me.dttSalesMonth.Name = "dttSalesMonth"
        Me.dttSalesMonth.ReadOnly = False
        Me.dttSalesMonth.Size = New System.Drawing.Size(137, 23)
        Me.dttSalesMonth.TabIndex = 9
        '
        'rbDay0
        '
        Me.rbDay0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbDay0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbDay0.Location = New System.Drawing.Point(193, 35)
        Me.rbDay0.Name = "rbDay0"
        Me.rbDay0.Size = New System.Drawing.Size(97, 33)
        Me.rbDay0.TabIndex = 1
        Me.rbDay0.TabStop = True
        Me.rbDay0.Text = "RadioButton1"
        Me.rbDay0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbDay0.UseVisualStyleBackColor = True
        '
        'rbDayList
        '
        Me.rbDayList.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbDayList.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbDayList.ForeColor = System.Drawing.Color.Blue
        Me.rbDayList.Location = New System.Drawing.Point(90, 35)
        Me.rbDayList.Name = "rbDayList"
        Me.rbDayList.Size = New System.Drawing.Size(97, 33)
        Me.rbDayList.TabIndex = 0
        Me.rbDayList.TabStop = True
        Me.rbDayList.Text = "日別集計"
        Me.rbDayList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbDayList.UseVisualStyleBackColor = True
        '
        'dttSalesDay
        '
        Me.dttSalesDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSalesDay.Location = New System.Drawing.Point(502, 40)
        Me.dttSalesDay.MaskedFormat = "yyyy年MM月dd日"
        Me.dttSalesDay.Name = "dttSalesDay"
        Me.dttSalesDay.ReadOnly = False
        Me.dttSalesDay.Size = New System.Drawing.Size(137, 23)
        Me.dttSalesDay.TabIndex = 4
        '
        'lblSumRowHeader
        '
        Me.lblSumRowHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSumRowHeader.Location = New System.Drawing.Point(3, 164)
        Me.lblSumRowHeader.Name = "lblSumRowHeader"
        Me.lblSumRowHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSumRowHeader.Size = New System.Drawing.Size(122, 28)
        Me.lblSumRowHeader.TabIndex = 4
        Me.lblSumRowHeader.Text = "総　額"
        Me.lblSumRowHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvSum
        '
        Me.dgvSum.AllowUserToAddRows = False
        Me.dgvSum.AllowUserToDeleteRows = False
        Me.dgvSum.AllowUserToResizeRows = False
        Me.dgvSum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSum.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSum.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSum.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSum.ColumnHeadersHeight = 25
        Me.dgvSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSumSalesCount, Me.colSumCustomerCount, Me.colSumProductCount, Me.colSumTotal, Me.colSumNoTax, Me.colSumTax})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSum.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSum.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSum.Location = New System.Drawing.Point(124, 139)
        Me.dgvSum.MultiSelect = False
        Me.dgvSum.Name = "dgvSum"
        Me.dgvSum.ReadOnly = True
        Me.dgvSum.RowHeadersVisible = False
        Me.dgvSum.RowTemplate.Height = 25
        Me.dgvSum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSum.Size = New System.Drawing.Size(873, 53)
        Me.dgvSum.TabIndex = 2
        Me.dgvSum.TabStop = False
        '
        'colSumSalesCount
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumSalesCount.DefaultCellStyle = DataGridViewCellStyle3
        Me.colSumSalesCount.HeaderText = "売上件数"
        Me.colSumSalesCount.Name = "colSumSalesCount"
        Me.colSumSalesCount.ReadOnly = True
        Me.colSumSalesCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colSumCustomerCount
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumCustomerCount.DefaultCellStyle = DataGridViewCellStyle4
        Me.colSumCustomerCount.HeaderText = "得意先数"
        Me.colSumCustomerCount.Name = "colSumCustomerCount"
        Me.colSumCustomerCount.ReadOnly = True
        Me.colSumCustomerCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colSumProductCount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumProductCount.DefaultCellStyle = DataGridViewCellStyle5
        Me.colSumProductCount.HeaderText = "売上商品件数"
        Me.colSumProductCount.Name = "colSumProductCount"
        Me.colSumProductCount.ReadOnly = True
        Me.colSumProductCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colSumTotal
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumTotal.DefaultCellStyle = DataGridViewCellStyle6
        Me.colSumTotal.HeaderText = "売上金額(税込)"
        Me.colSumTotal.Name = "colSumTotal"
        Me.colSumTotal.ReadOnly = True
        Me.colSumTotal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colSumNoTax
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumNoTax.DefaultCellStyle = DataGridViewCellStyle7
        Me.colSumNoTax.HeaderText = "税抜金額"
        Me.colSumNoTax.Name = "colSumNoTax"
        Me.colSumNoTax.ReadOnly = True
        Me.colSumNoTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colSumTax
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumTax.DefaultCellStyle = DataGridViewCellStyle8
        Me.colSumTax.HeaderText = "消費税"
        Me.colSumTax.Name = "colSumTax"
        Me.colSumTax.ReadOnly = True
        Me.colSumTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Honeydew
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvList.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvList.ColumnHeadersHeight = 25
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colListSalesId, Me.colListDate, Me.colListCustomerName, Me.colListTantou, Me.colListProductName, Me.colListTotal, Me.colListNoTax, Me.colListTax, Me.colListMemo})
        Me.dgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvList.Location = New System.Drawing.Point(3, 191)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowTemplate.Height = 25
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(994, 414)
        Me.dgvList.TabIndex = 3
        Me.dgvList.TabStop = False
        '
        'colListSalesId
        '
        Me.colListSalesId.HeaderText = "_____SalesId"
        Me.colListSalesId.Name = "colListSalesId"
        Me.colListSalesId.ReadOnly = True
        Me.colListSalesId.Visible = False
        '
        'colListDate
        '
        Me.colListDate.HeaderText = "売上日時"
        Me.colListDate.Name = "colListDate"
        Me.colListDate.ReadOnly = True
        Me.colListDate.Width = 120
        '
        'colListCustomerName
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colListCustomerName.DefaultCellStyle = DataGridViewCellStyle10
        Me.colListCustomerName.HeaderText = "得意先名"
        Me.colListCustomerName.Name = "colListCustomerName"
        Me.colListCustomerName.ReadOnly = True
        '
        'colListTantou
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colListTantou.DefaultCellStyle = DataGridViewCellStyle11
        Me.colListTantou.HeaderText = "得意先担当者"
        Me.colListTantou.Name = "colListTantou"
        Me.colListTantou.ReadOnly = True
        '
        'colListProductName
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colListProductName.DefaultCellStyle = DataGridViewCellStyle12
        Me.colListProductName.HeaderText = "商品名"
        Me.colListProductName.Name = "colListProductName"
        Me.colListProductName.ReadOnly = True
        '
        'colListTotal
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListTotal.DefaultCellStyle = DataGridViewCellStyle13
        Me.colListTotal.HeaderText = "売上金額(税込)"
        Me.colListTotal.Name = "colListTotal"
        Me.colListTotal.ReadOnly = True
        '
        'colListNoTax
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListNoTax.DefaultCellStyle = DataGridViewCellStyle14
        Me.colListNoTax.HeaderText = "税抜金額"
        Me.colListNoTax.Name = "colListNoTax"
        Me.colListNoTax.ReadOnly = True
        '
        'colListTax
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListTax.DefaultCellStyle = DataGridViewCellStyle15
        Me.colListTax.HeaderText = "消費税"
        Me.colListTax.Name = "colListTax"
        Me.colListTax.ReadOnly = True
        '
        'colListMemo
        '
        Me.colListMemo.HeaderText = "備考"
        Me.colListMemo.Name = "colListMemo"
        Me.colListMemo.ReadOnly = True
        Me.colListMemo.Width = 150
        '
        'dgvDays
        '
        Me.dgvDays.AllowUserToAddRows = False
        Me.dgvDays.AllowUserToDeleteRows = False
        Me.dgvDays.AllowUserToResizeRows = False
        Me.dgvDays.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDays.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvDays.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvDays.ColumnHeadersHeight = 25
        Me.dgvDays.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDays.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRawSalesDate, Me.colDaysDate, Me.colDaysSalesCount, Me.colDaysCustomerCount, Me.colDaysProductCount, Me.colDaysTotal, Me.colDaysNoTax, Me.colDaysTax})
        Me.dgvDays.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvDays.Location = New System.Drawing.Point(3, 139)
        Me.dgvDays.MultiSelect = False
        Me.dgvDays.Name = "dgvDays"
        Me.dgvDays.ReadOnly = True
        Me.dgvDays.RowHeadersVisible = False
        Me.dgvDays.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.dgvDays.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgvDays.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        Me.dgvDays.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvDays.RowTemplate.Height = 25
        Me.dgvDays.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDays.Size = New System.Drawing.Size(994, 466)
        Me.dgvDays.TabIndex = 1
        Me.dgvDays.TabStop = False
        Me.dgvDays.Visible = False
        '
        'colRawSalesDate
        '
        Me.colRawSalesDate.HeaderText = "****SALES_DATE"
        Me.colRawSalesDate.Name = "colRawSalesDate"
        Me.colRawSalesDate.ReadOnly = True
        Me.colRawSalesDate.Visible = False
        '
        'colDaysDate
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colDaysDate.DefaultCellStyle = DataGridViewCellStyle16
        Me.colDaysDate.HeaderText = "年月日"
        Me.colDaysDate.Name = "colDaysDate"
        Me.colDaysDate.ReadOnly = True
        '
        'colDaysSalesCount
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDaysSalesCount.DefaultCellStyle = DataGridViewCellStyle17
        Me.colDaysSalesCount.HeaderText = "売上件数"
        Me.colDaysSalesCount.Name = "colDaysSalesCount"
        Me.colDaysSalesCount.ReadOnly = True
        Me.colDaysSalesCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDaysCustomerCount
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDaysCustomerCount.DefaultCellStyle = DataGridViewCellStyle18
        Me.colDaysCustomerCount.HeaderText = "得意先数"
        Me.colDaysCustomerCount.Name = "colDaysCustomerCount"
        Me.colDaysCustomerCount.ReadOnly = True
        Me.colDaysCustomerCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDaysProductCount
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDaysProductCount.DefaultCellStyle = DataGridViewCellStyle19
        Me.colDaysProductCount.HeaderText = "売上商品件数"
        Me.colDaysProductCount.Name = "colDaysProductCount"
        Me.colDaysProductCount.ReadOnly = True
        Me.colDaysProductCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDaysTotal
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDaysTotal.DefaultCellStyle = DataGridViewCellStyle20
        Me.colDaysTotal.HeaderText = "売上金額(税込)"
        Me.colDaysTotal.Name = "colDaysTotal"
        Me.colDaysTotal.ReadOnly = True
        Me.colDaysTotal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDaysNoTax
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDaysNoTax.DefaultCellStyle = DataGridViewCellStyle21
        Me.colDaysNoTax.HeaderText = "小計額"
        Me.colDaysNoTax.Name = "colDaysNoTax"
        Me.colDaysNoTax.ReadOnly = True
        Me.colDaysNoTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDaysTax
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDaysTax.DefaultCellStyle = DataGridViewCellStyle22
        Me.colDaysTax.HeaderText = "うち消費税額"
        Me.colDaysTax.Name = "colDaysTax"
        Me.colDaysTax.ReadOnly = True
        Me.colDaysTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn1.HeaderText = "売上件数"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn2.HeaderText = "得意先数"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn3.HeaderText = "売上商品件数"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 90
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn4.HeaderText = "売上金額(税込)"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 96
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn5.HeaderText = "現金"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 86
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn6.HeaderText = "クレジット"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 86
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn7.HeaderText = "売掛"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 86
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn8.HeaderText = "その他"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn9.HeaderText = "税抜金額"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 90
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn10.HeaderText = "消費税"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 90
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn11.HeaderText = "_____SalesId"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 96
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn12.HeaderText = "売上伝票番号"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 90
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn13.HeaderText = "得意先名"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 101
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn14.HeaderText = "得意先担当者"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 95
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn15.HeaderText = "商品名"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Width = 90
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewTextBoxColumn16.HeaderText = "売上種別"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Visible = False
        Me.DataGridViewTextBoxColumn16.Width = 96
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewTextBoxColumn17.HeaderText = "現金"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 86
        '
        'DataGridViewTextBoxColumn18
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewTextBoxColumn18.HeaderText = "クレジット"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Width = 86
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn19.HeaderText = "売掛"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Width = 86
        '
        'DataGridViewTextBoxColumn20
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn20.HeaderText = "その他"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn20.Width = 80
        '
        'DataGridViewTextBoxColumn21
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn21.HeaderText = "税抜金額"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.Width = 90
        '
        'DataGridViewTextBoxColumn22
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewTextBoxColumn22.HeaderText = "消費税"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Width = 90
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewTextBoxColumn23.HeaderText = "備考"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn23.Width = 150
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewTextBoxColumn24.HeaderText = "年月日"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle47
        Me.DataGridViewTextBoxColumn25.HeaderText = "売上件数"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn25.Width = 90
        '
        'DataGridViewTextBoxColumn26
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridViewTextBoxColumn26.HeaderText = "得意先数"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn26.Width = 90
        '
        'DataGridViewTextBoxColumn27
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle49
        Me.DataGridViewTextBoxColumn27.HeaderText = "売上商品件数"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn27.Width = 90
        '
        'DataGridViewTextBoxColumn28
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle50
        Me.DataGridViewTextBoxColumn28.HeaderText = "売上金額(税込)"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn28.Width = 96
        '
        'DataGridViewTextBoxColumn29
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn29.DefaultCellStyle = DataGridViewCellStyle51
        Me.DataGridViewTextBoxColumn29.HeaderText = "現金"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn29.Width = 86
        '
        'DataGridViewTextBoxColumn30
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn30.DefaultCellStyle = DataGridViewCellStyle52
        Me.DataGridViewTextBoxColumn30.HeaderText = "クレジット"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn30.Width = 86
        '
        'DataGridViewTextBoxColumn31
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle53
        Me.DataGridViewTextBoxColumn31.HeaderText = "売掛"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn31.Width = 86
        '
        'DataGridViewTextBoxColumn32
        '
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn32.DefaultCellStyle = DataGridViewCellStyle54
        Me.DataGridViewTextBoxColumn32.HeaderText = "その他"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn32.Width = 80
        '
        'DataGridViewTextBoxColumn33
        '
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn33.DefaultCellStyle = DataGridViewCellStyle55
        Me.DataGridViewTextBoxColumn33.HeaderText = "税抜金額"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn33.Width = 90
        '
        'DataGridViewTextBoxColumn34
        '
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle56
        Me.DataGridViewTextBoxColumn34.HeaderText = "消費税"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn34.Width = 90
        '
        'ucAnalyzeDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvDays)
        Me.Controls.Add(Me.dgvSum)
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.lblSumRowHeader)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucAnalyzeDay"
        Me.Size = New System.Drawing.Size(1000, 608)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dttSalesDay As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents rbDayList As System.Windows.Forms.RadioButton
    Friend WithEvents rbDay0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDay1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblSumRowHeader As System.Windows.Forms.Label
    Friend WithEvents dgvSum As System.Windows.Forms.DataGridView
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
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
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDays As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dttSalesMonth As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents rbMonthList As System.Windows.Forms.RadioButton
    Friend WithEvents rbMonth0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMonth1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMonth99 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDay99 As System.Windows.Forms.RadioButton
    Friend WithEvents colSumSalesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumCustomerCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumProductCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumNoTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListSalesId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListTantou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListProductName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListNoTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRawSalesDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysSalesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysCustomerCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysProductCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysNoTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysTax As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
