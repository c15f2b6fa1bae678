<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAnalyzeProduct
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbGroupDayX = New System.Windows.Forms.RadioButton
        Me.rbProductDayX = New System.Windows.Forms.RadioButton
        Me.rbGroupMonth1 = New System.Windows.Forms.RadioButton
        Me.rbProductMonth1 = New System.Windows.Forms.RadioButton
        Me.rbGroupMonth0 = New System.Windows.Forms.RadioButton
        Me.rbProductMonth0 = New System.Windows.Forms.RadioButton
        Me.rbGroupDay1 = New System.Windows.Forms.RadioButton
        Me.rbProductDay1 = New System.Windows.Forms.RadioButton
        Me.rbGroupDay0 = New System.Windows.Forms.RadioButton
        Me.dttGroupDayE = New Dsr.Controls.DateTimeTextBox
        Me.rbProductDay0 = New System.Windows.Forms.RadioButton
        Me.dttGroupDayS = New Dsr.Controls.DateTimeTextBox
        Me.dttProductDayE = New Dsr.Controls.DateTimeTextBox
        Me.dttProductDayS = New Dsr.Controls.DateTimeTextBox
        Me.dgvList = New System.Windows.Forms.DataGridView
        Me.colListProductId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListProductCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListProductName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListProductGroup = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListSalesCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvSum = New System.Windows.Forms.DataGridView
        Me.colSumDetailCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSumSalesCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSumTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblSumRowHeader = New System.Windows.Forms.Label
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rbGroupDayX)
        Me.GroupBox1.Controls.Add(Me.rbProductDayX)
        Me.GroupBox1.Controls.Add(Me.rbGroupMonth1)
        Me.GroupBox1.Controls.Add(Me.rbProductMonth1)
        Me.GroupBox1.Controls.Add(Me.rbGroupMonth0)
        Me.GroupBox1.Controls.Add(Me.rbProductMonth0)
        Me.GroupBox1.Controls.Add(Me.rbGroupDay1)
        Me.GroupBox1.Controls.Add(Me.rbProductDay1)
        Me.GroupBox1.Controls.Add(Me.rbGroupDay0)
        Me.GroupBox1.Controls.Add(Me.dttGroupDayE)
        Me.GroupBox1.Controls.Add(Me.rbProductDay0)
        Me.GroupBox1.Controls.Add(Me.dttGroupDayS)
        Me.GroupBox1.Controls.Add(Me.dttProductDayE)
        Me.GroupBox1.Controls.Add(Me.dttProductDayS)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 130)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "集計対象の選択"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.Location = New System.Drawing.Point(119, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "商品グループ別："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(749, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "～"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(749, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "～"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.Location = New System.Drawing.Point(119, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "商品別："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbGroupDayX
        '
        Me.rbGroupDayX.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbGroupDayX.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbGroupDayX.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbGroupDayX.Location = New System.Drawing.Point(536, 74)
        Me.rbGroupDayX.Name = "rbGroupDayX"
        Me.rbGroupDayX.Size = New System.Drawing.Size(97, 33)
        Me.rbGroupDayX.TabIndex = 14
        Me.rbGroupDayX.TabStop = True
        Me.rbGroupDayX.Text = "範囲指定"
        Me.rbGroupDayX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbGroupDayX.UseVisualStyleBackColor = True
        '
        'rbProductDayX
        '
        Me.rbProductDayX.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbProductDayX.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbProductDayX.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbProductDayX.Location = New System.Drawing.Point(536, 35)
        Me.rbProductDayX.Name = "rbProductDayX"
        Me.rbProductDayX.Size = New System.Drawing.Size(97, 33)
        Me.rbProductDayX.TabIndex = 5
        Me.rbProductDayX.TabStop = True
        Me.rbProductDayX.Text = "範囲指定"
        Me.rbProductDayX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbProductDayX.UseVisualStyleBackColor = True
        '
        'rbGroupMonth1
        '
        Me.rbGroupMonth1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbGroupMonth1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbGroupMonth1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbGroupMonth1.Location = New System.Drawing.Point(450, 74)
        Me.rbGroupMonth1.Name = "rbGroupMonth1"
        Me.rbGroupMonth1.Size = New System.Drawing.Size(80, 33)
        Me.rbGroupMonth1.TabIndex = 13
        Me.rbGroupMonth1.TabStop = True
        Me.rbGroupMonth1.Text = "先月"
        Me.rbGroupMonth1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbGroupMonth1.UseVisualStyleBackColor = True
        '
        'rbProductMonth1
        '
        Me.rbProductMonth1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbProductMonth1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbProductMonth1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbProductMonth1.Location = New System.Drawing.Point(450, 35)
        Me.rbProductMonth1.Name = "rbProductMonth1"
        Me.rbProductMonth1.Size = New System.Drawing.Size(80, 33)
        Me.rbProductMonth1.TabIndex = 4
        Me.rbProductMonth1.TabStop = True
        Me.rbProductMonth1.Text = "先月"
        Me.rbProductMonth1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbProductMonth1.UseVisualStyleBackColor = True
        '
        'rbGroupMonth0
        '
        Me.rbGroupMonth0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbGroupMonth0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbGroupMonth0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbGroupMonth0.Location = New System.Drawing.Point(370, 74)
        Me.rbGroupMonth0.Name = "rbGroupMonth0"
        Me.rbGroupMonth0.Size = New System.Drawing.Size(80, 33)
        Me.rbGroupMonth0.TabIndex = 12
        Me.rbGroupMonth0.TabStop = True
        Me.rbGroupMonth0.Text = "今月"
        Me.rbGroupMonth0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbGroupMonth0.UseVisualStyleBackColor = True
        '
        'rbProductMonth0
        '
        Me.rbProductMonth0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbProductMonth0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbProductMonth0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbProductMonth0.Location = New System.Drawing.Point(370, 35)
        Me.rbProductMonth0.Name = "rbProductMonth0"
        Me.rbProductMonth0.Size = New System.Drawing.Size(80, 33)
        Me.rbProductMonth0.TabIndex = 3
        Me.rbProductMonth0.TabStop = True
        Me.rbProductMonth0.Text = "今月"
        Me.rbProductMonth0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbProductMonth0.UseVisualStyleBackColor = True
        '
        'rbGroupDay1
        '
        Me.rbGroupDay1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbGroupDay1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbGroupDay1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbGroupDay1.Location = New System.Drawing.Point(284, 74)
        Me.rbGroupDay1.Name = "rbGroupDay1"
        Me.rbGroupDay1.Size = New System.Drawing.Size(80, 33)
        Me.rbGroupDay1.TabIndex = 11
        Me.rbGroupDay1.TabStop = True
        Me.rbGroupDay1.Text = "昨日"
        Me.rbGroupDay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbGroupDay1.UseVisualStyleBackColor = True
        '
        'rbProductDay1
        '
        Me.rbProductDay1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbProductDay1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbProductDay1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbProductDay1.Location = New System.Drawing.Point(284, 35)
        Me.rbProductDay1.Name = "rbProductDay1"
        Me.rbProductDay1.Size = New System.Drawing.Size(80, 33)
        Me.rbProductDay1.TabIndex = 2
        Me.rbProductDay1.TabStop = True
        Me.rbProductDay1.Text = "昨日"
        Me.rbProductDay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbProductDay1.UseVisualStyleBackColor = True
        '
        'rbGroupDay0
        '
        Me.rbGroupDay0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbGroupDay0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbGroupDay0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbGroupDay0.Location = New System.Drawing.Point(204, 74)
        Me.rbGroupDay0.Name = "rbGroupDay0"
        Me.rbGroupDay0.Size = New System.Drawing.Size(80, 33)
        Me.rbGroupDay0.TabIndex = 10
        Me.rbGroupDay0.TabStop = True
        Me.rbGroupDay0.Text = "今日"
        Me.rbGroupDay0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbGroupDay0.UseVisualStyleBackColor = True
        '
        'dttGroupDayE
        '
        Me.dttGroupDayE.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dttGroupDayE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttGroupDayE.Location = New System.Drawing.Point(766, 79)
        Me.dttGroupDayE.MaskedFormat = "yyyy/MM/dd"
        Me.dttGroupDayE.Name = "dttGroupDayE"
        Me.dttGroupDayE.ReadOnly = False
        Me.dttGroupDayE.Size = New System.Drawing.Size(110, 23)
        Me.dttGroupDayE.TabIndex = 17
        '
        'rbProductDay0
        '
        Me.rbProductDay0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbProductDay0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbProductDay0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbProductDay0.Location = New System.Drawing.Point(204, 35)
        Me.rbProductDay0.Name = "rbProductDay0"
        Me.rbProductDay0.Size = New System.Drawing.Size(80, 33)
        Me.rbProductDay0.TabIndex = 1
        Me.rbProductDay0.TabStop = True
        Me.rbProductDay0.Text = "今日"
        Me.rbProductDay0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbProductDay0.UseVisualStyleBackColor = True
        '
        'dttGroupDayS
        '
        Me.dttGroupDayS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dttGroupDayS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttGroupDayS.Location = New System.Drawing.Point(639, 79)
        Me.dttGroupDayS.MaskedFormat = "yyyy/MM/dd"
        Me.dttGroupDayS.Name = "dttGroupDayS"
        Me.dttGroupDayS.ReadOnly = False
        Me.dttGroupDayS.Size = New System.Drawing.Size(110, 23)
        Me.dttGroupDayS.TabIndex = 15
        '
        'dttProductDayE
        '
        Me.dttProductDayE.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dttProductDayE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttProductDayE.Location = New System.Drawing.Point(766, 40)
        Me.dttProductDayE.MaskedFormat = "yyyy/MM/dd"
        Me.dttProductDayE.Name = "dttProductDayE"
        Me.dttProductDayE.ReadOnly = False
        Me.dttProductDayE.Size = New System.Drawing.Size(110, 23)
        Me.dttProductDayE.TabIndex = 8
        '
        'dttProductDayS
        '
        Me.dttProductDayS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dttProductDayS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttProductDayS.Location = New System.Drawing.Point(639, 40)
        Me.dttProductDayS.MaskedFormat = "yyyy/MM/dd"
        Me.dttProductDayS.Name = "dttProductDayS"
        Me.dttProductDayS.ReadOnly = False
        Me.dttProductDayS.Size = New System.Drawing.Size(110, 23)
        Me.dttProductDayS.TabIndex = 6
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvList.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvList.ColumnHeadersHeight = 25
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colListProductId, Me.colListProductCode, Me.colListProductName, Me.colListProductGroup, Me.colListSalesCount, Me.colListTotal})
        Me.dgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvList.Location = New System.Drawing.Point(3, 191)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowTemplate.Height = 25
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(724, 414)
        Me.dgvList.TabIndex = 3
        Me.dgvList.TabStop = False
        '
        'colListProductId
        '
        Me.colListProductId.HeaderText = "*****PRODUCT_ID"
        Me.colListProductId.Name = "colListProductId"
        Me.colListProductId.ReadOnly = True
        Me.colListProductId.Visible = False
        '
        'colListProductCode
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListProductCode.DefaultCellStyle = DataGridViewCellStyle11
        Me.colListProductCode.HeaderText = "商品コード"
        Me.colListProductCode.Name = "colListProductCode"
        Me.colListProductCode.ReadOnly = True
        '
        'colListProductName
        '
        Me.colListProductName.HeaderText = "商品名"
        Me.colListProductName.Name = "colListProductName"
        Me.colListProductName.ReadOnly = True
        Me.colListProductName.Width = 200
        '
        'colListProductGroup
        '
        Me.colListProductGroup.HeaderText = "商品グループ名"
        Me.colListProductGroup.Name = "colListProductGroup"
        Me.colListProductGroup.ReadOnly = True
        Me.colListProductGroup.Width = 200
        '
        'colListSalesCount
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListSalesCount.DefaultCellStyle = DataGridViewCellStyle12
        Me.colListSalesCount.HeaderText = "販売数量"
        Me.colListSalesCount.Name = "colListSalesCount"
        Me.colListSalesCount.ReadOnly = True
        '
        'colListTotal
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListTotal.DefaultCellStyle = DataGridViewCellStyle13
        Me.colListTotal.HeaderText = "売上金額(税込)"
        Me.colListTotal.Name = "colListTotal"
        Me.colListTotal.ReadOnly = True
        '
        'dgvSum
        '
        Me.dgvSum.AllowUserToAddRows = False
        Me.dgvSum.AllowUserToDeleteRows = False
        Me.dgvSum.AllowUserToResizeRows = False
        Me.dgvSum.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSum.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSum.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvSum.ColumnHeadersHeight = 25
        Me.dgvSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSumDetailCount, Me.colSumSalesCount, Me.colSumTotal})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSum.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvSum.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSum.Location = New System.Drawing.Point(103, 139)
        Me.dgvSum.MultiSelect = False
        Me.dgvSum.Name = "dgvSum"
        Me.dgvSum.ReadOnly = True
        Me.dgvSum.RowHeadersVisible = False
        Me.dgvSum.RowTemplate.Height = 25
        Me.dgvSum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSum.Size = New System.Drawing.Size(624, 53)
        Me.dgvSum.TabIndex = 1
        Me.dgvSum.TabStop = False
        '
        'colSumDetailCount
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumDetailCount.DefaultCellStyle = DataGridViewCellStyle17
        Me.colSumDetailCount.HeaderText = "売上商品件数"
        Me.colSumDetailCount.Name = "colSumDetailCount"
        Me.colSumDetailCount.ReadOnly = True
        Me.colSumDetailCount.Width = 400
        '
        'colSumSalesCount
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumSalesCount.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSumSalesCount.HeaderText = "販売数量"
        Me.colSumSalesCount.Name = "colSumSalesCount"
        Me.colSumSalesCount.ReadOnly = True
        '
        'colSumTotal
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumTotal.DefaultCellStyle = DataGridViewCellStyle3
        Me.colSumTotal.HeaderText = "売上金額(税込)"
        Me.colSumTotal.Name = "colSumTotal"
        Me.colSumTotal.ReadOnly = True
        '
        'lblSumRowHeader
        '
        Me.lblSumRowHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSumRowHeader.Location = New System.Drawing.Point(3, 164)
        Me.lblSumRowHeader.Name = "lblSumRowHeader"
        Me.lblSumRowHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSumRowHeader.Size = New System.Drawing.Size(101, 28)
        Me.lblSumRowHeader.TabIndex = 2
        Me.lblSumRowHeader.Text = "総　額"
        Me.lblSumRowHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn1.HeaderText = "売上商品件数"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 400
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn2.HeaderText = "販売数量"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn3.HeaderText = "売上金額(税込)"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "商品コード"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "商品名"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 200
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "商品グループ名"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 200
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn7.HeaderText = "販売数量"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 200
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn8.HeaderText = "売上金額(税込)"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn9.HeaderText = "売上金額(税込)"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'ucAnalyzeProduct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.dgvSum)
        Me.Controls.Add(Me.lblSumRowHeader)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucAnalyzeProduct"
        Me.Size = New System.Drawing.Size(1000, 608)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbProductDayX As System.Windows.Forms.RadioButton
    Friend WithEvents rbProductMonth1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbProductMonth0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbProductDay1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbProductDay0 As System.Windows.Forms.RadioButton
    Friend WithEvents dttProductDayS As Dsr.Controls.DateTimeTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dttProductDayE As Dsr.Controls.DateTimeTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbGroupDayX As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroupMonth1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroupMonth0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroupDay1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroupDay0 As System.Windows.Forms.RadioButton
    Friend WithEvents dttGroupDayE As Dsr.Controls.DateTimeTextBox
    Friend WithEvents dttGroupDayS As Dsr.Controls.DateTimeTextBox
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSum As System.Windows.Forms.DataGridView
    Friend WithEvents lblSumRowHeader As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumDetailCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumSalesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListProductId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListProductCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListProductName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListProductGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListSalesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
