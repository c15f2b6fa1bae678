Namespace CustomerManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBulkEditMasterProduct
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBulkEditMasterProduct))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgvList = New System.Windows.Forms.DataGridView
        Me.colListCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListKana = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListGroup = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colListPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colListMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvHead = New System.Windows.Forms.DataGridView
        Me.colHeadCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHeadName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHeadKana = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHeadGroup = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colHeadPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHeadMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.scMain = New System.Windows.Forms.SplitContainer
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsbSet = New System.Windows.Forms.ToolStripButton
        Me.tsbClear = New System.Windows.Forms.ToolStripButton
        Me.tslProgress = New System.Windows.Forms.ToolStripLabel
        Me.tspbProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.pdbs = New System.Windows.Forms.BindingSource(Me.components)
        Me.bwInputCheck = New System.ComponentModel.BackgroundWorker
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
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvHead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        CType(Me.pdbs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgvList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvList.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvList.ColumnHeadersHeight = 30
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colListCode, Me.colListName, Me.colListKana, Me.colListGroup, Me.colListPrice, Me.colListMemo})
        Me.dgvList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvList.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dgvList.Location = New System.Drawing.Point(0, 20)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvList.RowTemplate.Height = 25
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvList.Size = New System.Drawing.Size(784, 430)
        Me.dgvList.TabIndex = 0
        '
        'colListCode
        '
        Me.colListCode.DataPropertyName = "ProductCode"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListCode.DefaultCellStyle = DataGridViewCellStyle5
        Me.colListCode.HeaderText = "商品コード"
        Me.colListCode.MaxInputLength = 10
        Me.colListCode.Name = "colListCode"
        Me.colListCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colListName
        '
        Me.colListName.DataPropertyName = "ProductName"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colListName.DefaultCellStyle = DataGridViewCellStyle11
        Me.colListName.HeaderText = "商品名"
        Me.colListName.MaxInputLength = 30
        Me.colListName.Name = "colListName"
        Me.colListName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colListKana
        '
        Me.colListKana.DataPropertyName = "ProductKana"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colListKana.DefaultCellStyle = DataGridViewCellStyle6
        Me.colListKana.HeaderText = "商品名(ｶﾅ)"
        Me.colListKana.MaxInputLength = 30
        Me.colListKana.Name = "colListKana"
        Me.colListKana.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colListGroup
        '
        Me.colListGroup.DataPropertyName = "ProductGroupId"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colListGroup.DefaultCellStyle = DataGridViewCellStyle7
        Me.colListGroup.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.colListGroup.HeaderText = "商品グループ"
        Me.colListGroup.Name = "colListGroup"
        Me.colListGroup.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colListGroup.Width = 150
        '
        'colListPrice
        '
        Me.colListPrice.DataPropertyName = "Price"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colListPrice.DefaultCellStyle = DataGridViewCellStyle8
        Me.colListPrice.HeaderText = "金額"
        Me.colListPrice.MaxInputLength = 10
        Me.colListPrice.Name = "colListPrice"
        Me.colListPrice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colListMemo
        '
        Me.colListMemo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colListMemo.DataPropertyName = "Biko"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colListMemo.DefaultCellStyle = DataGridViewCellStyle9
        Me.colListMemo.HeaderText = "備考"
        Me.colListMemo.MaxInputLength = 16000
        Me.colListMemo.Name = "colListMemo"
        Me.colListMemo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvHead
        '
        Me.dgvHead.AllowUserToAddRows = False
        Me.dgvHead.AllowUserToDeleteRows = False
        Me.dgvHead.AllowUserToResizeRows = False
        Me.dgvHead.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvHead.ColumnHeadersHeight = 30
        Me.dgvHead.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvHead.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colHeadCode, Me.colHeadName, Me.colHeadKana, Me.colHeadGroup, Me.colHeadPrice, Me.colHeadMemo})
        Me.dgvHead.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHead.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvHead.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dgvHead.Location = New System.Drawing.Point(0, 20)
        Me.dgvHead.MultiSelect = False
        Me.dgvHead.Name = "dgvHead"
        Me.dgvHead.RowHeadersVisible = False
        Me.dgvHead.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvHead.RowTemplate.Height = 25
        Me.dgvHead.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvHead.Size = New System.Drawing.Size(784, 56)
        Me.dgvHead.TabIndex = 0
        '
        'colHeadCode
        '
        Me.colHeadCode.DataPropertyName = "ProductCode"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Gray
        Me.colHeadCode.DefaultCellStyle = DataGridViewCellStyle12
        Me.colHeadCode.HeaderText = "商品コード"
        Me.colHeadCode.MaxInputLength = 10
        Me.colHeadCode.Name = "colHeadCode"
        Me.colHeadCode.ReadOnly = True
        Me.colHeadCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHeadName
        '
        Me.colHeadName.DataPropertyName = "ProductName"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colHeadName.DefaultCellStyle = DataGridViewCellStyle13
        Me.colHeadName.HeaderText = "商品名"
        Me.colHeadName.MaxInputLength = 30
        Me.colHeadName.Name = "colHeadName"
        Me.colHeadName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHeadKana
        '
        Me.colHeadKana.DataPropertyName = "ProductKana"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colHeadKana.DefaultCellStyle = DataGridViewCellStyle2
        Me.colHeadKana.HeaderText = "商品名(ｶﾅ)"
        Me.colHeadKana.MaxInputLength = 30
        Me.colHeadKana.Name = "colHeadKana"
        Me.colHeadKana.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHeadGroup
        '
        Me.colHeadGroup.DataPropertyName = "ProductGroupId"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colHeadGroup.DefaultCellStyle = DataGridViewCellStyle3
        Me.colHeadGroup.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.colHeadGroup.HeaderText = "商品グループ"
        Me.colHeadGroup.Name = "colHeadGroup"
        Me.colHeadGroup.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colHeadGroup.Width = 150
        '
        'colHeadPrice
        '
        Me.colHeadPrice.DataPropertyName = "Price"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colHeadPrice.DefaultCellStyle = DataGridViewCellStyle4
        Me.colHeadPrice.HeaderText = "金額"
        Me.colHeadPrice.MaxInputLength = 10
        Me.colHeadPrice.Name = "colHeadPrice"
        Me.colHeadPrice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHeadMemo
        '
        Me.colHeadMemo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colHeadMemo.DataPropertyName = "Biko"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colHeadMemo.DefaultCellStyle = DataGridViewCellStyle10
        Me.colHeadMemo.HeaderText = "備考"
        Me.colHeadMemo.MaxInputLength = 16000
        Me.colHeadMemo.Name = "colHeadMemo"
        Me.colHeadMemo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 32)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.dgvHead)
        Me.scMain.Panel1.Controls.Add(Me.Label1)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.dgvList)
        Me.scMain.Panel2.Controls.Add(Me.Label2)
        Me.scMain.Size = New System.Drawing.Size(784, 530)
        Me.scMain.SplitterDistance = 76
        Me.scMain.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(784, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "≪一括設定欄≫"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(784, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "≪編集対象商品一覧≫"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave, Me.tsbSet, Me.tsbClear, Me.tslProgress, Me.tspbProgress})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(784, 32)
        Me.tsMenu.TabIndex = 2
        Me.tsMenu.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(66, 29)
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 29)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(69, 29)
        Me.tsbSave.Text = "保存(&S)"
        '
        'tsbSet
        '
        Me.tsbSet.Image = CType(resources.GetObject("tsbSet.Image"), System.Drawing.Image)
        Me.tsbSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSet.Name = "tsbSet"
        Me.tsbSet.Size = New System.Drawing.Size(75, 29)
        Me.tsbSet.Text = "一括適用"
        '
        'tsbClear
        '
        Me.tsbClear.Image = CType(resources.GetObject("tsbClear.Image"), System.Drawing.Image)
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(111, 29)
        Me.tsbClear.Text = "一括入力欄クリア"
        '
        'tslProgress
        '
        Me.tslProgress.Name = "tslProgress"
        Me.tslProgress.Size = New System.Drawing.Size(156, 29)
        Me.tslProgress.Text = "削除中 {0:N0} / {1:N0}："
        Me.tslProgress.Visible = False
        '
        'tspbProgress
        '
        Me.tspbProgress.AutoSize = False
        Me.tspbProgress.Name = "tspbProgress"
        Me.tspbProgress.Size = New System.Drawing.Size(100, 20)
        Me.tspbProgress.Visible = False
        '
        'pdbs
        '
        Me.pdbs.DataSource = GetType(FormMasterProduct.ProductData)
        '
        'bwInputCheck
        '
        Me.bwInputCheck.WorkerReportsProgress = True
        Me.bwInputCheck.WorkerSupportsCancellation = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ProductCode"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Gray
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn1.HeaderText = "商品コード"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "ProductName"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn2.HeaderText = "商品名"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "ProductKana"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn3.HeaderText = "商品名(ｶﾅ)"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Price"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn4.HeaderText = "金額"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Biko"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn5.HeaderText = "備考"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 16000
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "ProductCode"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn6.HeaderText = "商品コード"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "ProductName"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn7.HeaderText = "商品名"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "ProductKana"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn8.HeaderText = "商品名(ｶﾅ)"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Price"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn9.HeaderText = "金額"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Biko"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn10.HeaderText = "備考"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 16000
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FormBulkEditMasterProduct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.scMain)
        Me.Controls.Add(Me.tsMenu)
        Me.Name = "FormBulkEditMasterProduct"
        Me.Text = "商品情報－一括編集－"
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvHead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        CType(Me.pdbs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents dgvHead As System.Windows.Forms.DataGridView
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSet As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslProgress As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tspbProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pdbs As System.Windows.Forms.BindingSource
    Friend WithEvents colListCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListKana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListGroup As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colListPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeadCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeadName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeadKana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeadGroup As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colHeadPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeadMemo As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents bwInputCheck As System.ComponentModel.BackgroundWorker
End Class
End Namespace
