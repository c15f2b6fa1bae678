<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAnalyzeCustomer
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSpecialMaster1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbGroupDayX = New System.Windows.Forms.RadioButton
        Me.rbCustomerDayX = New System.Windows.Forms.RadioButton
        Me.rbGroupMonth1 = New System.Windows.Forms.RadioButton
        Me.rbCustomerMonth1 = New System.Windows.Forms.RadioButton
        Me.rbGroupMonth0 = New System.Windows.Forms.RadioButton
        Me.rbCustomerMonth0 = New System.Windows.Forms.RadioButton
        Me.rbGroupDay1 = New System.Windows.Forms.RadioButton
        Me.rbCustomerDay1 = New System.Windows.Forms.RadioButton
        Me.rbGroupDay0 = New System.Windows.Forms.RadioButton
        Me.dttGroupDayE = New Dsr.Controls.DateTimeTextBox
        Me.rbCustomerDay0 = New System.Windows.Forms.RadioButton
        Me.dttGroupDayS = New Dsr.Controls.DateTimeTextBox
        Me.dttProductDayE = New Dsr.Controls.DateTimeTextBox
        Me.dttProductDayS = New Dsr.Controls.DateTimeTextBox
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.colListCustomerId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colListCustomerCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colListCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colListGroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colListSalesCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colListTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSum = New System.Windows.Forms.DataGridView()
        Me.colSumDetailCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSumSalesCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSumTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSumRowHeader = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblSpecialMaster1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rbGroupDayX)
        Me.GroupBox1.Controls.Add(Me.rbCustomerDayX)
        Me.GroupBox1.Controls.Add(Me.rbGroupMonth1)
        Me.GroupBox1.Controls.Add(Me.rbCustomerMonth1)
        Me.GroupBox1.Controls.Add(Me.rbGroupMonth0)
        Me.GroupBox1.Controls.Add(Me.rbCustomerMonth0)
        Me.GroupBox1.Controls.Add(Me.rbGroupDay1)
        Me.GroupBox1.Controls.Add(Me.rbCustomerDay1)
        Me.GroupBox1.Controls.Add(Me.rbGroupDay0)
        Me.GroupBox1.Controls.Add(Me.dttGroupDayE)
        Me.GroupBox1.Controls.Add(Me.rbCustomerDay0)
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
        'lblSpecialMaster1
        '
        Me.lblSpecialMaster1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblSpecialMaster1.Location = New System.Drawing.Point(119, 84)
        Me.lblSpecialMaster1.Name = "lblSpecialMaster1"
        Me.lblSpecialMaster1.Size = New System.Drawing.Size(85, 12)
        Me.lblSpecialMaster1.TabIndex = 9
        Me.lblSpecialMaster1.Text = "マスター１別："
        Me.lblSpecialMaster1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Label1.Text = "顧客別："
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
        'rbCustomerDayX
        '
        Me.rbCustomerDayX.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbCustomerDayX.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbCustomerDayX.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbCustomerDayX.Location = New System.Drawing.Point(536, 35)
        Me.rbCustomerDayX.Name = "rbCustomerDayX"
        Me.rbCustomerDayX.Size = New System.Drawing.Size(97, 33)
        Me.rbCustomerDayX.TabIndex = 5
        Me.rbCustomerDayX.TabStop = True
        Me.rbCustomerDayX.Text = "範囲指定"
        Me.rbCustomerDayX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCustomerDayX.UseVisualStyleBackColor = True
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
        'rbCustomerMonth1
        '
        Me.rbCustomerMonth1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbCustomerMonth1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbCustomerMonth1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbCustomerMonth1.Location = New System.Drawing.Point(450, 35)
        Me.rbCustomerMonth1.Name = "rbCustomerMonth1"
        Me.rbCustomerMonth1.Size = New System.Drawing.Size(80, 33)
        Me.rbCustomerMonth1.TabIndex = 4
        Me.rbCustomerMonth1.TabStop = True
        Me.rbCustomerMonth1.Text = "先月"
        Me.rbCustomerMonth1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCustomerMonth1.UseVisualStyleBackColor = True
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
        'rbCustomerMonth0
        '
        Me.rbCustomerMonth0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbCustomerMonth0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbCustomerMonth0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbCustomerMonth0.Location = New System.Drawing.Point(370, 35)
        Me.rbCustomerMonth0.Name = "rbCustomerMonth0"
        Me.rbCustomerMonth0.Size = New System.Drawing.Size(80, 33)
        Me.rbCustomerMonth0.TabIndex = 3
        Me.rbCustomerMonth0.TabStop = True
        Me.rbCustomerMonth0.Text = "今月"
        Me.rbCustomerMonth0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCustomerMonth0.UseVisualStyleBackColor = True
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
        'rbCustomerDay1
        '
        Me.rbCustomerDay1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbCustomerDay1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbCustomerDay1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbCustomerDay1.Location = New System.Drawing.Point(284, 35)
        Me.rbCustomerDay1.Name = "rbCustomerDay1"
        Me.rbCustomerDay1.Size = New System.Drawing.Size(80, 33)
        Me.rbCustomerDay1.TabIndex = 2
        Me.rbCustomerDay1.TabStop = True
        Me.rbCustomerDay1.Text = "昨日"
        Me.rbCustomerDay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCustomerDay1.UseVisualStyleBackColor = True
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
        'rbCustomerDay0
        '
        Me.rbCustomerDay0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbCustomerDay0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbCustomerDay0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbCustomerDay0.Location = New System.Drawing.Point(204, 35)
        Me.rbCustomerDay0.Name = "rbCustomerDay0"
        Me.rbCustomerDay0.Size = New System.Drawing.Size(80, 33)
        Me.rbCustomerDay0.TabIndex = 1
        Me.rbCustomerDay0.TabStop = True
        Me.rbCustomerDay0.Text = "今日"
        Me.rbCustomerDay0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCustomerDay0.UseVisualStyleBackColor = True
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
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colListCustomerId, Me.colListCustomerCode, Me.colListCustomerName, Me.colListGroupName, Me.colListSalesCount, Me.colListTotal})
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
        'colListCustomerId
        '
        Me.colListCustomerId.HeaderText = "*****PRODUCT_ID"
        Me.colListCustomerId.Name = "colListCustomerId"
        Me.colListCustomerId.ReadOnly = True
        Me.colListCustomerId.Visible = False
        '
        'colListCustomerCode
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListCustomerCode.DefaultCellStyle = DataGridViewCellStyle2
        Me.colListCustomerCode.HeaderText = "顧客コード"
        Me.colListCustomerCode.Name = "colListCustomerCode"
        Me.colListCustomerCode.ReadOnly = True
        '
        'colListCustomerName
        '
        Me.colListCustomerName.HeaderText = "顧客名"
        Me.colListCustomerName.Name = "colListCustomerName"
        Me.colListCustomerName.ReadOnly = True
        Me.colListCustomerName.Width = 200
        '
        'colListGroupName
        '
        Me.colListGroupName.HeaderText = "マスター１"
        Me.colListGroupName.Name = "colListGroupName"
        Me.colListGroupName.ReadOnly = True
        Me.colListGroupName.Width = 200
        '
        'colListSalesCount
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListSalesCount.DefaultCellStyle = DataGridViewCellStyle3
        Me.colListSalesCount.HeaderText = "売上件数"
        Me.colListSalesCount.Name = "colListSalesCount"
        Me.colListSalesCount.ReadOnly = True
        '
        'colListTotal
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListTotal.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSum.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvSum.ColumnHeadersHeight = 25
        Me.dgvSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSumDetailCount, Me.colSumSalesCount, Me.colSumTotal})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSum.DefaultCellStyle = DataGridViewCellStyle18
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
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumDetailCount.DefaultCellStyle = DataGridViewCellStyle15
        Me.colSumDetailCount.HeaderText = "顧客数"
        Me.colSumDetailCount.Name = "colSumDetailCount"
        Me.colSumDetailCount.ReadOnly = True
        Me.colSumDetailCount.Width = 400
        '
        'colSumSalesCount
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumSalesCount.DefaultCellStyle = DataGridViewCellStyle16
        Me.colSumSalesCount.HeaderText = "販売件数"
        Me.colSumSalesCount.Name = "colSumSalesCount"
        Me.colSumSalesCount.ReadOnly = True
        '
        'colSumTotal
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumTotal.DefaultCellStyle = DataGridViewCellStyle17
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
        'ucAnalyzeCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.dgvSum)
        Me.Controls.Add(Me.lblSumRowHeader)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucAnalyzeCustomer"
        Me.Size = New System.Drawing.Size(1000, 608)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpecialMaster1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbGroupDayX As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustomerDayX As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroupMonth1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustomerMonth1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroupMonth0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustomerMonth0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroupDay1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustomerDay1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroupDay0 As System.Windows.Forms.RadioButton
    Friend WithEvents dttGroupDayE As Dsr.Controls.DateTimeTextBox
    Friend WithEvents rbCustomerDay0 As System.Windows.Forms.RadioButton
    Friend WithEvents dttGroupDayS As Dsr.Controls.DateTimeTextBox
    Friend WithEvents dttProductDayE As Dsr.Controls.DateTimeTextBox
    Friend WithEvents dttProductDayS As Dsr.Controls.DateTimeTextBox
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSum As System.Windows.Forms.DataGridView
    Friend WithEvents lblSumRowHeader As System.Windows.Forms.Label
    Friend WithEvents colSumDetailCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumSalesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListCustomerId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListCustomerCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListGroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListSalesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListTotal As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
