<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCustomerEvent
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label69 = New System.Windows.Forms.Label
        Me.dgvEvent1 = New System.Windows.Forms.DataGridView
        Me.colEvent1Id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1CustomerId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1RepeatMode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEventNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1Title = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1SDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1Detail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTantouName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1Repeat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1EndRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1Irregular = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label65 = New System.Windows.Forms.Label
        Me.chkShowAll = New System.Windows.Forms.CheckBox
        Me.dgvEvent2 = New System.Windows.Forms.DataGridView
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
        Me.colEvent2Id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2CustomerId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2SDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Status = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colEvent2Year = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Month = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Day = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2CustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Title = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Detail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Memo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2FinishDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTantouName2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2WriterName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2ChangeButton = New System.Windows.Forms.DataGridViewButtonColumn
        Me.colEvent2Irregular = New System.Windows.Forms.DataGridViewCheckBoxColumn
        CType(Me.dgvEvent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEvent2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(8, 8)
        Me.Label69.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(99, 12)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "お知らせ設定一覧："
        '
        'dgvEvent1
        '
        Me.dgvEvent1.AllowUserToAddRows = False
        Me.dgvEvent1.AllowUserToDeleteRows = False
        Me.dgvEvent1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgvEvent1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEvent1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEvent1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvEvent1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEvent1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvEvent1.ColumnHeadersHeight = 25
        Me.dgvEvent1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEvent1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEvent1Id, Me.colEvent1CustomerId, Me.colEvent1RepeatMode, Me.colEventNo, Me.colEvent1Title, Me.colEvent1SDate, Me.colEvent1Detail, Me.colTantouName, Me.colEvent1Repeat, Me.colEvent1EndRepeat, Me.colEvent1Irregular})
        Me.dgvEvent1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvEvent1.Location = New System.Drawing.Point(8, 23)
        Me.dgvEvent1.MultiSelect = False
        Me.dgvEvent1.Name = "dgvEvent1"
        Me.dgvEvent1.ReadOnly = True
        Me.dgvEvent1.RowHeadersVisible = False
        Me.dgvEvent1.RowTemplate.Height = 21
        Me.dgvEvent1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEvent1.Size = New System.Drawing.Size(984, 140)
        Me.dgvEvent1.TabIndex = 6
        Me.dgvEvent1.TabStop = False
        '
        'colEvent1Id
        '
        Me.colEvent1Id.HeaderText = "*****EventId"
        Me.colEvent1Id.Name = "colEvent1Id"
        Me.colEvent1Id.ReadOnly = True
        Me.colEvent1Id.Visible = False
        '
        'colEvent1CustomerId
        '
        Me.colEvent1CustomerId.HeaderText = "*****CustomerId"
        Me.colEvent1CustomerId.Name = "colEvent1CustomerId"
        Me.colEvent1CustomerId.ReadOnly = True
        Me.colEvent1CustomerId.Visible = False
        '
        'colEvent1RepeatMode
        '
        Me.colEvent1RepeatMode.HeaderText = "*****RepeatMode"
        Me.colEvent1RepeatMode.Name = "colEvent1RepeatMode"
        Me.colEvent1RepeatMode.ReadOnly = True
        Me.colEvent1RepeatMode.Visible = False
        '
        'colEventNo
        '
        Me.colEventNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.colEventNo.HeaderText = ""
        Me.colEventNo.MinimumWidth = 10
        Me.colEventNo.Name = "colEventNo"
        Me.colEventNo.ReadOnly = True
        Me.colEventNo.Width = 10
        '
        'colEvent1Title
        '
        Me.colEvent1Title.HeaderText = "概要"
        Me.colEvent1Title.Name = "colEvent1Title"
        Me.colEvent1Title.ReadOnly = True
        '
        'colEvent1SDate
        '
        Me.colEvent1SDate.HeaderText = "実施日"
        Me.colEvent1SDate.Name = "colEvent1SDate"
        Me.colEvent1SDate.ReadOnly = True
        '
        'colEvent1Detail
        '
        Me.colEvent1Detail.HeaderText = "内容"
        Me.colEvent1Detail.Name = "colEvent1Detail"
        Me.colEvent1Detail.ReadOnly = True
        Me.colEvent1Detail.Width = 571
        '
        'colTantouName
        '
        Me.colTantouName.HeaderText = "担当者"
        Me.colTantouName.Name = "colTantouName"
        Me.colTantouName.ReadOnly = True
        '
        'colEvent1Repeat
        '
        Me.colEvent1Repeat.HeaderText = "繰り返し"
        Me.colEvent1Repeat.Name = "colEvent1Repeat"
        Me.colEvent1Repeat.ReadOnly = True
        '
        'colEvent1EndRepeat
        '
        Me.colEvent1EndRepeat.HeaderText = "*****EndRepeat"
        Me.colEvent1EndRepeat.Name = "colEvent1EndRepeat"
        Me.colEvent1EndRepeat.ReadOnly = True
        Me.colEvent1EndRepeat.Visible = False
        '
        'colEvent1Irregular
        '
        Me.colEvent1Irregular.HeaderText = "*****Irregular"
        Me.colEvent1Irregular.Name = "colEvent1Irregular"
        Me.colEvent1Irregular.ReadOnly = True
        Me.colEvent1Irregular.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(8, 173)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(99, 12)
        Me.Label65.TabIndex = 7
        Me.Label65.Text = "お知らせ予定一覧："
        '
        'chkShowAll
        '
        Me.chkShowAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowAll.AutoSize = True
        Me.chkShowAll.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.chkShowAll.Location = New System.Drawing.Point(904, 169)
        Me.chkShowAll.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.chkShowAll.Name = "chkShowAll"
        Me.chkShowAll.Size = New System.Drawing.Size(88, 16)
        Me.chkShowAll.TabIndex = 38
        Me.chkShowAll.Text = "済も表示する"
        Me.chkShowAll.UseVisualStyleBackColor = True
        '
        'dgvEvent2
        '
        Me.dgvEvent2.AllowUserToAddRows = False
        Me.dgvEvent2.AllowUserToDeleteRows = False
        Me.dgvEvent2.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Honeydew
        Me.dgvEvent2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvEvent2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEvent2.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvEvent2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvEvent2.ColumnHeadersHeight = 25
        Me.dgvEvent2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEvent2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEvent2Id, Me.colEvent2CustomerId, Me.colEvent2SDate, Me.colEvent2Status, Me.colEvent2Year, Me.colEvent2Month, Me.colEvent2Day, Me.colEvent2CustomerName, Me.colEvent2Title, Me.colEvent2Detail, Me.colEvent2Memo, Me.colEvent2FinishDate, Me.colTantouName2, Me.colEvent2WriterName, Me.colEvent2ChangeButton, Me.colEvent2Irregular})
        Me.dgvEvent2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvEvent2.Location = New System.Drawing.Point(8, 188)
        Me.dgvEvent2.MultiSelect = False
        Me.dgvEvent2.Name = "dgvEvent2"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEvent2.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEvent2.RowHeadersVisible = False
        Me.dgvEvent2.RowTemplate.Height = 21
        Me.dgvEvent2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEvent2.Size = New System.Drawing.Size(984, 412)
        Me.dgvEvent2.TabIndex = 8
        Me.dgvEvent2.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "*****EventId"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "*****CustomerId"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "*****RepeatMode"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.DataGridViewTextBoxColumn4.HeaderText = ""
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "概要"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "実施日"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "内容"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 571
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "担当者"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "繰り返し"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "*****EndRepeat"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "*****Irregular"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "*****EventId"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "*****CustomerId"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "*****SDate"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn15.HeaderText = "年"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Width = 55
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn16.HeaderText = "月"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Width = 45
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn17.HeaderText = "日"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 45
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "顧客名"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Visible = False
        Me.DataGridViewTextBoxColumn18.Width = 150
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "概要"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Width = 185
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "お知らせ内容"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn20.Width = 186
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "メモ"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.Width = 185
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "完了日時"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Width = 120
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "担当者"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colEvent2Id
        '
        Me.colEvent2Id.HeaderText = "*****EventId"
        Me.colEvent2Id.Name = "colEvent2Id"
        Me.colEvent2Id.Visible = False
        '
        'colEvent2CustomerId
        '
        Me.colEvent2CustomerId.HeaderText = "*****CustomerId"
        Me.colEvent2CustomerId.Name = "colEvent2CustomerId"
        Me.colEvent2CustomerId.Visible = False
        '
        'colEvent2SDate
        '
        Me.colEvent2SDate.HeaderText = "*****SDate"
        Me.colEvent2SDate.Name = "colEvent2SDate"
        Me.colEvent2SDate.Visible = False
        '
        'colEvent2Status
        '
        Me.colEvent2Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colEvent2Status.HeaderText = "済"
        Me.colEvent2Status.Name = "colEvent2Status"
        Me.colEvent2Status.Width = 30
        '
        'colEvent2Year
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colEvent2Year.DefaultCellStyle = DataGridViewCellStyle3
        Me.colEvent2Year.HeaderText = "年"
        Me.colEvent2Year.Name = "colEvent2Year"
        Me.colEvent2Year.ReadOnly = True
        Me.colEvent2Year.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Year.Width = 55
        '
        'colEvent2Month
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colEvent2Month.DefaultCellStyle = DataGridViewCellStyle18
        Me.colEvent2Month.HeaderText = "月"
        Me.colEvent2Month.Name = "colEvent2Month"
        Me.colEvent2Month.ReadOnly = True
        Me.colEvent2Month.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Month.Width = 45
        '
        'colEvent2Day
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colEvent2Day.DefaultCellStyle = DataGridViewCellStyle6
        Me.colEvent2Day.HeaderText = "日"
        Me.colEvent2Day.Name = "colEvent2Day"
        Me.colEvent2Day.ReadOnly = True
        Me.colEvent2Day.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Day.Width = 45
        '
        'colEvent2CustomerName
        '
        Me.colEvent2CustomerName.HeaderText = "顧客名"
        Me.colEvent2CustomerName.Name = "colEvent2CustomerName"
        Me.colEvent2CustomerName.ReadOnly = True
        Me.colEvent2CustomerName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2CustomerName.Visible = False
        Me.colEvent2CustomerName.Width = 150
        '
        'colEvent2Title
        '
        Me.colEvent2Title.HeaderText = "概要"
        Me.colEvent2Title.Name = "colEvent2Title"
        Me.colEvent2Title.ReadOnly = True
        Me.colEvent2Title.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Title.Width = 145
        '
        'colEvent2Detail
        '
        Me.colEvent2Detail.HeaderText = "お知らせ内容"
        Me.colEvent2Detail.Name = "colEvent2Detail"
        Me.colEvent2Detail.ReadOnly = True
        Me.colEvent2Detail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Detail.Width = 146
        '
        'colEvent2Memo
        '
        Me.colEvent2Memo.HeaderText = "メモ"
        Me.colEvent2Memo.Name = "colEvent2Memo"
        Me.colEvent2Memo.ReadOnly = True
        Me.colEvent2Memo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Memo.Width = 145
        '
        'colEvent2FinishDate
        '
        Me.colEvent2FinishDate.HeaderText = "完了日時"
        Me.colEvent2FinishDate.Name = "colEvent2FinishDate"
        Me.colEvent2FinishDate.ReadOnly = True
        Me.colEvent2FinishDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2FinishDate.Width = 120
        '
        'colTantouName2
        '
        Me.colTantouName2.HeaderText = "担当者"
        Me.colTantouName2.Name = "colTantouName2"
        Me.colTantouName2.ReadOnly = True
        Me.colTantouName2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colEvent2WriterName
        '
        Me.colEvent2WriterName.HeaderText = "完了報告者"
        Me.colEvent2WriterName.Name = "colEvent2WriterName"
        Me.colEvent2WriterName.ReadOnly = True
        Me.colEvent2WriterName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colEvent2ChangeButton
        '
        Me.colEvent2ChangeButton.HeaderText = ""
        Me.colEvent2ChangeButton.Name = "colEvent2ChangeButton"
        Me.colEvent2ChangeButton.Text = "変更"
        Me.colEvent2ChangeButton.UseColumnTextForButtonValue = True
        Me.colEvent2ChangeButton.Width = 50
        '
        'colEvent2Irregular
        '
        Me.colEvent2Irregular.HeaderText = "*****Irregular"
        Me.colEvent2Irregular.Name = "colEvent2Irregular"
        Me.colEvent2Irregular.Visible = False
        '
        'ucCustomerEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkShowAll)
        Me.Controls.Add(Me.dgvEvent2)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.dgvEvent1)
        Me.Controls.Add(Me.Label69)
        Me.Name = "ucCustomerEvent"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(1000, 608)
        CType(Me.dgvEvent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEvent2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents dgvEvent1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents chkShowAll As System.Windows.Forms.CheckBox
    Friend WithEvents colEvent1Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1CustomerId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1RepeatMode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEventNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1SDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1Detail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTantouName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1Repeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1EndRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1Irregular As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvEvent2 As System.Windows.Forms.DataGridView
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
    Friend WithEvents colEvent2Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2CustomerId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2SDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Status As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colEvent2Year As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Month As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Day As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2CustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Detail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Memo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2FinishDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTantouName2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2WriterName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2ChangeButton As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colEvent2Irregular As System.Windows.Forms.DataGridViewCheckBoxColumn

End Class
