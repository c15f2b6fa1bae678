<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAnalyzeTantou
    Inherits System.Windows.Forms.UserControl

    'UserControls override Dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.colListTantouCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colListTantouName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colListSalesCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colListTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSum = New System.Windows.Forms.DataGridView()
        Me.colSumDetailCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSumSalesCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSumTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSumRowHeader = New System.Windows.Forms.Label()
        Me.dttTantouDayS = New Fensavex.Controls.DateTimeTextBox()
        Me.dttTantouDayE = New Fensavex.Controls.DateTimeTextBox()
        Me.rbDay0 = New System.Windows.Forms.RadioButton()
        Me.rbDay1 = New System.Windows.Forms.RadioButton()
        Me.rbMonth0 = New System.Windows.Forms.RadioButton()
        Me.rbMonth1 = New System.Windows.Forms.RadioButton()
        Me.rbDayX = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colListTantouCode, Me.colListTantouName, Me.colListSalesCount, Me.colListTotal})
        Me.dgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvList.Location = New System.Drawing.Point(3, 156)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowTemplate.Height = 25
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(724, 449)
        Me.dgvList.TabIndex = 3
        Me.dgvList.TabStop = False
        '
        'colListTantouCode
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListTantouCode.DefaultCellStyle = DataGridViewCellStyle8
        Me.colListTantouCode.HeaderText = "コード"
        Me.colListTantouCode.Name = "colListTantouCode"
        Me.colListTantouCode.ReadOnly = True
        '
        'colListTantouName
        '
        Me.colListTantouName.HeaderText = "売上入力者名"
        Me.colListTantouName.Name = "colListTantouName"
        Me.colListTantouName.ReadOnly = True
        Me.colListTantouName.Width = 400
        '
        'colListSalesCount
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListSalesCount.DefaultCellStyle = DataGridViewCellStyle4
        Me.colListSalesCount.HeaderText = "売上件数"
        Me.colListSalesCount.Name = "colListSalesCount"
        Me.colListSalesCount.ReadOnly = True
        '
        'colListTotal
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListTotal.DefaultCellStyle = DataGridViewCellStyle7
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSum.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvSum.ColumnHeadersHeight = 25
        Me.dgvSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSumDetailCount, Me.colSumSalesCount, Me.colSumTotal})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSum.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvSum.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSum.Location = New System.Drawing.Point(103, 104)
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumDetailCount.DefaultCellStyle = DataGridViewCellStyle3
        Me.colSumDetailCount.HeaderText = "売上入力者数"
        Me.colSumDetailCount.Name = "colSumDetailCount"
        Me.colSumDetailCount.ReadOnly = True
        Me.colSumDetailCount.Width = 400
        '
        'colSumSalesCount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumSalesCount.DefaultCellStyle = DataGridViewCellStyle5
        Me.colSumSalesCount.HeaderText = "販売件数"
        Me.colSumSalesCount.Name = "colSumSalesCount"
        Me.colSumSalesCount.ReadOnly = True
        '
        'colSumTotal
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSumTotal.DefaultCellStyle = DataGridViewCellStyle11
        Me.colSumTotal.HeaderText = "売上金額(税込)"
        Me.colSumTotal.Name = "colSumTotal"
        Me.colSumTotal.ReadOnly = True
        '
        'lblSumRowHeader
        '
        Me.lblSumRowHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSumRowHeader.Location = New System.Drawing.Point(3, 129)
        Me.lblSumRowHeader.Name = "lblSumRowHeader"
        Me.lblSumRowHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSumRowHeader.Size = New System.Drawing.Size(101, 28)
        Me.lblSumRowHeader.TabIndex = 2
        Me.lblSumRowHeader.Text = "総　額"
        Me.lblSumRowHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dttTantouDayS
        '
        Me.dttTantouDayS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dttTantouDayS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttTantouDayS.Location = New System.Drawing.Point(639, 40)
        Me.dttTantouDayS.MaskedFormat = "yyyy/MM/dd"
        Me.dttTantouDayS.Name = "dttTantouDayS"
        Me.dttTantouDayS.ReadOnly = False
        Me.dttTantouDayS.Size = New System.Drawing.Size(110, 23)
        Me.dttTantouDayS.TabIndex = 6
        '
        'dttTantouDayE
        '
        Me.dttTantouDayE.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dttTantouDayE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttTantouDayE.Location = New System.Drawing.Point(766, 40)
        Me.dttTantouDayE.MaskedFormat = "yyyy/MM/dd"
        Me.dttTantouDayE.Name = "dttTantouDayE"
        Me.dttTantouDayE.ReadOnly = False
        Me.dttTantouDayE.Size = New System.Drawing.Size(110, 23)
        Me.dttTantouDayE.TabIndex = 8
        '
        'rbDay0
        '
        Me.rbDay0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbDay0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbDay0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbDay0.Location = New System.Drawing.Point(204, 35)
        Me.rbDay0.Name = "rbDay0"
        Me.rbDay0.Size = New System.Drawing.Size(80, 33)
        Me.rbDay0.TabIndex = 1
        Me.rbDay0.TabStop = True
        Me.rbDay0.Text = "今日"
        Me.rbDay0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbDay0.UseVisualStyleBackColor = True
        '
        'rbDay1
        '
        Me.rbDay1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbDay1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbDay1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbDay1.Location = New System.Drawing.Point(284, 35)
        Me.rbDay1.Name = "rbDay1"
        Me.rbDay1.Size = New System.Drawing.Size(80, 33)
        Me.rbDay1.TabIndex = 2
        Me.rbDay1.TabStop = True
        Me.rbDay1.Text = "昨日"
        Me.rbDay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbDay1.UseVisualStyleBackColor = True
        '
        'rbMonth0
        '
        Me.rbMonth0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbMonth0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbMonth0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbMonth0.Location = New System.Drawing.Point(370, 35)
        Me.rbMonth0.Name = "rbMonth0"
        Me.rbMonth0.Size = New System.Drawing.Size(80, 33)
        Me.rbMonth0.TabIndex = 3
        Me.rbMonth0.TabStop = True
        Me.rbMonth0.Text = "今月"
        Me.rbMonth0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbMonth0.UseVisualStyleBackColor = True
        '
        'rbMonth1
        '
        Me.rbMonth1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbMonth1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbMonth1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbMonth1.Location = New System.Drawing.Point(450, 35)
        Me.rbMonth1.Name = "rbMonth1"
        Me.rbMonth1.Size = New System.Drawing.Size(80, 33)
        Me.rbMonth1.TabIndex = 4
        Me.rbMonth1.TabStop = True
        Me.rbMonth1.Text = "先月"
        Me.rbMonth1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbMonth1.UseVisualStyleBackColor = True
        '
        'rbDayX
        '
        Me.rbDayX.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rbDayX.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbDayX.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbDayX.Location = New System.Drawing.Point(536, 35)
        Me.rbDayX.Name = "rbDayX"
        Me.rbDayX.Size = New System.Drawing.Size(97, 33)
        Me.rbDayX.TabIndex = 5
        Me.rbDayX.TabStop = True
        Me.rbDayX.Text = "範囲指定"
        Me.rbDayX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbDayX.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.Location = New System.Drawing.Point(119, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "売上入力別："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rbDayX)
        Me.GroupBox1.Controls.Add(Me.rbMonth1)
        Me.GroupBox1.Controls.Add(Me.rbMonth0)
        Me.GroupBox1.Controls.Add(Me.rbDay1)
        Me.GroupBox1.Controls.Add(Me.rbDay0)
        Me.GroupBox1.Controls.Add(Me.dttTantouDayE)
        Me.GroupBox1.Controls.Add(Me.dttTantouDayS)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 95)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "集計対象の選択"
        '
        'ucAnalyzeTantou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.dgvSum)
        Me.Controls.Add(Me.lblSumRowHeader)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ucAnalyzeTantou"
        Me.Size = New System.Drawing.Size(1000, 608)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSum As System.Windows.Forms.DataGridView
    Friend WithEvents lblSumRowHeader As System.Windows.Forms.Label
    Friend WithEvents colListTantouCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListTantouName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListSalesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumDetailCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumSalesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSumTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dttTantouDayS As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents dttTantouDayE As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents rbDay0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDay1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMonth0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMonth1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbDayX As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

End Class
