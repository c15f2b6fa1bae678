<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormContact
    Inherits TelreLin.BaseForm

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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormContact))
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpCustomer = New TelreLin.TabPageEx
        Me.usc = New TelreLin.ucSelectCustomer
        Me.pnlCustomer = New TelreLin.PanelEx
        Me.pnlMain = New TelreLin.PanelEx
        Me.pnlDetail = New TelreLin.PanelEx
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.wb = New SafeWebBrowser()
        Me.ucAttachment = New TelreLin.ucAttachment
        Me.Label9 = New System.Windows.Forms.Label
        Me.dgv = New TelreLin.DataGridViewMouseDownEx
        Me.lblCount = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.tpSearch = New TelreLin.TabPageEx
        Me.pnlSearch = New TelreLin.PanelEx
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkLimit = New System.Windows.Forms.CheckBox
        Me.Panel1 = New TelreLin.PanelEx
        Me.rdoSearchType1 = New System.Windows.Forms.RadioButton
        Me.rdoSearchType2 = New System.Windows.Forms.RadioButton
        Me.gbSearchType3 = New System.Windows.Forms.GroupBox
        Me.cmbTantou = New System.Windows.Forms.ComboBox
        Me.lblTantouName = New System.Windows.Forms.Label
        Me.chkStatus1 = New System.Windows.Forms.CheckBox
        Me.chkStatus0 = New System.Windows.Forms.CheckBox
        Me.gbKeyword = New System.Windows.Forms.GroupBox
        Me.txtsDetail = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtsTitle = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtsOfficialName = New System.Windows.Forms.TextBox
        Me.cmbWriter = New System.Windows.Forms.ComboBox
        Me.cmbContactFolder = New System.Windows.Forms.ComboBox
        Me.dttLimitDate2E = New Fensavex.Controls.DateTimeTextBox
        Me.dttSDate2E = New Fensavex.Controls.DateTimeTextBox
        Me.lblOfficialName2 = New System.Windows.Forms.Label
        Me.lblOfficialName1 = New System.Windows.Forms.Label
        Me.lblWriter = New System.Windows.Forms.Label
        Me.dttLimitDate2S = New Fensavex.Controls.DateTimeTextBox
        Me.dttSDate2S = New Fensavex.Controls.DateTimeTextBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblLimitDate1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblLimitDate2 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.rdoSearchType3 = New System.Windows.Forms.RadioButton
        Me.pnlSearchType2 = New System.Windows.Forms.Panel
        Me.dttSDate1E = New Fensavex.Controls.DateTimeTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.dttSDate1S = New Fensavex.Controls.DateTimeTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.pnlSearchType1 = New System.Windows.Forms.Panel
        Me.dttLimitDate1E = New Fensavex.Controls.DateTimeTextBox
        Me.dttLimitDate1S = New Fensavex.Controls.DateTimeTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.tpFolder = New TelreLin.TabPageEx
        Me.chkLimitFolder = New System.Windows.Forms.CheckBox
        Me.pnlFolder = New TelreLin.PanelEx
        Me.btnFolderMaster = New System.Windows.Forms.Button
        Me.Label68 = New System.Windows.Forms.Label
        Me.tvFolder = New System.Windows.Forms.TreeView
        Me.ilIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbInsert = New System.Windows.Forms.ToolStripButton
        Me.tsbUpdate = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbMove = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbImport = New System.Windows.Forms.ToolStripButton
        Me.tsbExport = New System.Windows.Forms.ToolStripButton
        Me.tslProgress = New System.Windows.Forms.ToolStripLabel
        Me.tspbProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbSetting = New System.Windows.Forms.ToolStripButton
        Me.tsbChangeCustomer = New System.Windows.Forms.ToolStripButton
        Me.colContactId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCustomerId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStatus = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colSDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCustomerCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colOfficialName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colContactType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDetail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFilePath = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLimitDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTantouName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colWriterName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tc.SuspendLayout()
        Me.tpCustomer.SuspendLayout()
        Me.pnlCustomer.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpSearch.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbSearchType3.SuspendLayout()
        Me.gbKeyword.SuspendLayout()
        Me.pnlSearchType2.SuspendLayout()
        Me.pnlSearchType1.SuspendLayout()
        Me.tpFolder.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpCustomer)
        Me.tc.Controls.Add(Me.tpSearch)
        Me.tc.Controls.Add(Me.tpFolder)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.ItemSize = New System.Drawing.Size(100, 30)
        Me.tc.Location = New System.Drawing.Point(0, 36)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(1008, 646)
        Me.tc.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tc.TabIndex = 1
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
        Me.tpCustomer.Text = "顧客別表示"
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
        Me.pnlCustomer.Controls.Add(Me.pnlMain)
        Me.pnlCustomer.Location = New System.Drawing.Point(412, 6)
        Me.pnlCustomer.Name = "pnlCustomer"
        Me.pnlCustomer.Size = New System.Drawing.Size(582, 596)
        Me.pnlCustomer.TabIndex = 2
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlDetail)
        Me.pnlMain.Controls.Add(Me.dgv)
        Me.pnlMain.Controls.Add(Me.lblCount)
        Me.pnlMain.Controls.Add(Me.Label8)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(582, 596)
        Me.pnlMain.TabIndex = 1
        '
        'pnlDetail
        '
        Me.pnlDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDetail.AutoScroll = True
        Me.pnlDetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDetail.Controls.Add(Me.Panel2)
        Me.pnlDetail.Controls.Add(Me.ucAttachment)
        Me.pnlDetail.Controls.Add(Me.Label9)
        Me.pnlDetail.Location = New System.Drawing.Point(3, 283)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(576, 310)
        Me.pnlDetail.TabIndex = 13
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.wb)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(568, 223)
        Me.Panel2.TabIndex = 19
        '
        'wb
        '
        Me.wb.AllowWebBrowserDrop = False
        Me.wb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb.Location = New System.Drawing.Point(0, 0)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Name = "wb"
        Me.wb.Size = New System.Drawing.Size(566, 221)
        Me.wb.TabIndex = 18
        Me.wb.WebBrowserShortcutsEnabled = False
        '
        'ucAttachment
        '
        Me.ucAttachment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucAttachment.IconSize = New System.Drawing.Size(32, 32)
        Me.ucAttachment.Location = New System.Drawing.Point(72, 232)
        Me.ucAttachment.Name = "ucAttachment"
        Me.ucAttachment.ReadOnly = True
        Me.ucAttachment.Size = New System.Drawing.Size(499, 73)
        Me.ucAttachment.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 12)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "関連ファイル："
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Honeydew
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.ColumnHeadersHeight = 25
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colContactId, Me.colCustomerId, Me.colStatus, Me.colSDate, Me.colCustomerCode, Me.colCustomerName, Me.colOfficialName, Me.colContactType, Me.colTitle, Me.colDetail, Me.colFilePath, Me.colLimitDate, Me.colTantouName, Me.colWriterName})
        Me.dgv.Location = New System.Drawing.Point(3, 18)
        Me.dgv.MouseDownCancel = False
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 21
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(576, 259)
        Me.dgv.TabIndex = 2
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Location = New System.Drawing.Point(460, 3)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(119, 12)
        Me.lblCount.TabIndex = 1
        Me.lblCount.Text = "表示件数 0 件"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 3)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(381, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "対応履歴 (Ctrl や Shift を押しながらクリックすることで、複数選択が可能です。)"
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
        Me.pnlSearch.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkLimit)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Controls.Add(Me.btnReset)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 596)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "対応履歴　抽出"
        '
        'chkLimit
        '
        Me.chkLimit.AutoSize = True
        Me.chkLimit.Checked = True
        Me.chkLimit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLimit.Location = New System.Drawing.Point(37, 568)
        Me.chkLimit.Name = "chkLimit"
        Me.chkLimit.Size = New System.Drawing.Size(185, 16)
        Me.chkLimit.TabIndex = 21
        Me.chkLimit.Text = "表示件数を制限する（100件まで）"
        Me.chkLimit.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.rdoSearchType1)
        Me.Panel1.Controls.Add(Me.rdoSearchType2)
        Me.Panel1.Controls.Add(Me.gbSearchType3)
        Me.Panel1.Controls.Add(Me.rdoSearchType3)
        Me.Panel1.Controls.Add(Me.pnlSearchType2)
        Me.Panel1.Controls.Add(Me.pnlSearchType1)
        Me.Panel1.Location = New System.Drawing.Point(3, 15)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 539)
        Me.Panel1.TabIndex = 1
        '
        'rdoSearchType1
        '
        Me.rdoSearchType1.Checked = True
        Me.rdoSearchType1.Location = New System.Drawing.Point(3, 3)
        Me.rdoSearchType1.Name = "rdoSearchType1"
        Me.rdoSearchType1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.rdoSearchType1.Size = New System.Drawing.Size(340, 30)
        Me.rdoSearchType1.TabIndex = 0
        Me.rdoSearchType1.TabStop = True
        Me.rdoSearchType1.Text = "未完了データを抽出する"
        Me.rdoSearchType1.UseVisualStyleBackColor = True
        '
        'rdoSearchType2
        '
        Me.rdoSearchType2.Location = New System.Drawing.Point(3, 75)
        Me.rdoSearchType2.Name = "rdoSearchType2"
        Me.rdoSearchType2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.rdoSearchType2.Size = New System.Drawing.Size(340, 30)
        Me.rdoSearchType2.TabIndex = 2
        Me.rdoSearchType2.Text = "直近データを抽出する"
        Me.rdoSearchType2.UseVisualStyleBackColor = True
        '
        'gbSearchType3
        '
        Me.gbSearchType3.Controls.Add(Me.cmbTantou)
        Me.gbSearchType3.Controls.Add(Me.lblTantouName)
        Me.gbSearchType3.Controls.Add(Me.chkStatus1)
        Me.gbSearchType3.Controls.Add(Me.chkStatus0)
        Me.gbSearchType3.Controls.Add(Me.gbKeyword)
        Me.gbSearchType3.Controls.Add(Me.txtsOfficialName)
        Me.gbSearchType3.Controls.Add(Me.cmbWriter)
        Me.gbSearchType3.Controls.Add(Me.cmbContactFolder)
        Me.gbSearchType3.Controls.Add(Me.dttLimitDate2E)
        Me.gbSearchType3.Controls.Add(Me.dttSDate2E)
        Me.gbSearchType3.Controls.Add(Me.lblOfficialName2)
        Me.gbSearchType3.Controls.Add(Me.lblOfficialName1)
        Me.gbSearchType3.Controls.Add(Me.lblWriter)
        Me.gbSearchType3.Controls.Add(Me.dttLimitDate2S)
        Me.gbSearchType3.Controls.Add(Me.dttSDate2S)
        Me.gbSearchType3.Controls.Add(Me.lblStatus)
        Me.gbSearchType3.Controls.Add(Me.lblLimitDate1)
        Me.gbSearchType3.Controls.Add(Me.Label16)
        Me.gbSearchType3.Controls.Add(Me.lblLimitDate2)
        Me.gbSearchType3.Controls.Add(Me.Label15)
        Me.gbSearchType3.Controls.Add(Me.Label14)
        Me.gbSearchType3.Location = New System.Drawing.Point(3, 183)
        Me.gbSearchType3.Name = "gbSearchType3"
        Me.gbSearchType3.Size = New System.Drawing.Size(340, 329)
        Me.gbSearchType3.TabIndex = 5
        Me.gbSearchType3.TabStop = False
        Me.gbSearchType3.Text = "条件"
        '
        'cmbTantou
        '
        Me.cmbTantou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTantou.FormattingEnabled = True
        Me.cmbTantou.Location = New System.Drawing.Point(89, 74)
        Me.cmbTantou.Name = "cmbTantou"
        Me.cmbTantou.Size = New System.Drawing.Size(120, 20)
        Me.cmbTantou.TabIndex = 7
        '
        'lblTantouName
        '
        Me.lblTantouName.AutoSize = True
        Me.lblTantouName.Location = New System.Drawing.Point(36, 78)
        Me.lblTantouName.Name = "lblTantouName"
        Me.lblTantouName.Size = New System.Drawing.Size(47, 12)
        Me.lblTantouName.TabIndex = 6
        Me.lblTantouName.Text = "担当者："
        '
        'chkStatus1
        '
        Me.chkStatus1.AutoSize = True
        Me.chkStatus1.Checked = True
        Me.chkStatus1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatus1.Location = New System.Drawing.Point(131, 299)
        Me.chkStatus1.Name = "chkStatus1"
        Me.chkStatus1.Size = New System.Drawing.Size(36, 16)
        Me.chkStatus1.TabIndex = 19
        Me.chkStatus1.Text = "済"
        Me.chkStatus1.UseVisualStyleBackColor = True
        '
        'chkStatus0
        '
        Me.chkStatus0.AutoSize = True
        Me.chkStatus0.Checked = True
        Me.chkStatus0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatus0.Location = New System.Drawing.Point(89, 299)
        Me.chkStatus0.Name = "chkStatus0"
        Me.chkStatus0.Size = New System.Drawing.Size(36, 16)
        Me.chkStatus0.TabIndex = 18
        Me.chkStatus0.Text = "未"
        Me.chkStatus0.UseVisualStyleBackColor = True
        '
        'gbKeyword
        '
        Me.gbKeyword.Controls.Add(Me.txtsDetail)
        Me.gbKeyword.Controls.Add(Me.Label2)
        Me.gbKeyword.Controls.Add(Me.txtsTitle)
        Me.gbKeyword.Controls.Add(Me.Label1)
        Me.gbKeyword.Controls.Add(Me.Label20)
        Me.gbKeyword.Controls.Add(Me.Label21)
        Me.gbKeyword.Location = New System.Drawing.Point(6, 155)
        Me.gbKeyword.Name = "gbKeyword"
        Me.gbKeyword.Size = New System.Drawing.Size(320, 105)
        Me.gbKeyword.TabIndex = 12
        Me.gbKeyword.TabStop = False
        Me.gbKeyword.Text = "キーワード検索"
        '
        'txtsDetail
        '
        Me.txtsDetail.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtsDetail.Location = New System.Drawing.Point(83, 47)
        Me.txtsDetail.Multiline = True
        Me.txtsDetail.Name = "txtsDetail"
        Me.txtsDetail.Size = New System.Drawing.Size(180, 40)
        Me.txtsDetail.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "内容："
        '
        'txtsTitle
        '
        Me.txtsTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtsTitle.Location = New System.Drawing.Point(83, 22)
        Me.txtsTitle.Name = "txtsTitle"
        Me.txtsTitle.Size = New System.Drawing.Size(180, 19)
        Me.txtsTitle.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(269, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "を含む"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(42, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 12)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "概要："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(269, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "を含む"
        '
        'txtsOfficialName
        '
        Me.txtsOfficialName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtsOfficialName.Location = New System.Drawing.Point(89, 128)
        Me.txtsOfficialName.Name = "txtsOfficialName"
        Me.txtsOfficialName.Size = New System.Drawing.Size(160, 19)
        Me.txtsOfficialName.TabIndex = 11
        '
        'cmbWriter
        '
        Me.cmbWriter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWriter.FormattingEnabled = True
        Me.cmbWriter.Location = New System.Drawing.Point(89, 100)
        Me.cmbWriter.Name = "cmbWriter"
        Me.cmbWriter.Size = New System.Drawing.Size(120, 20)
        Me.cmbWriter.TabIndex = 9
        '
        'cmbContactFolder
        '
        Me.cmbContactFolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContactFolder.FormattingEnabled = True
        Me.cmbContactFolder.Location = New System.Drawing.Point(89, 48)
        Me.cmbContactFolder.Name = "cmbContactFolder"
        Me.cmbContactFolder.Size = New System.Drawing.Size(120, 20)
        Me.cmbContactFolder.TabIndex = 5
        '
        'dttLimitDate2E
        '
        Me.dttLimitDate2E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttLimitDate2E.Location = New System.Drawing.Point(216, 271)
        Me.dttLimitDate2E.MaskedFormat = "yyyy/MM/dd"
        Me.dttLimitDate2E.Name = "dttLimitDate2E"
        Me.dttLimitDate2E.ReadOnly = False
        Me.dttLimitDate2E.Size = New System.Drawing.Size(110, 23)
        Me.dttLimitDate2E.TabIndex = 16
        '
        'dttSDate2E
        '
        Me.dttSDate2E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSDate2E.Location = New System.Drawing.Point(216, 19)
        Me.dttSDate2E.MaskedFormat = "yyyy/MM/dd"
        Me.dttSDate2E.Name = "dttSDate2E"
        Me.dttSDate2E.ReadOnly = False
        Me.dttSDate2E.Size = New System.Drawing.Size(110, 23)
        Me.dttSDate2E.TabIndex = 3
        '
        'lblOfficialName2
        '
        Me.lblOfficialName2.AutoSize = True
        Me.lblOfficialName2.Location = New System.Drawing.Point(255, 131)
        Me.lblOfficialName2.Name = "lblOfficialName2"
        Me.lblOfficialName2.Size = New System.Drawing.Size(36, 12)
        Me.lblOfficialName2.TabIndex = 10
        Me.lblOfficialName2.Text = "を含む"
        '
        'lblOfficialName1
        '
        Me.lblOfficialName1.AutoSize = True
        Me.lblOfficialName1.Location = New System.Drawing.Point(36, 131)
        Me.lblOfficialName1.Name = "lblOfficialName1"
        Me.lblOfficialName1.Size = New System.Drawing.Size(44, 12)
        Me.lblOfficialName1.TabIndex = 10
        Me.lblOfficialName1.Text = "ご担当："
        '
        'lblWriter
        '
        Me.lblWriter.AutoSize = True
        Me.lblWriter.Location = New System.Drawing.Point(36, 104)
        Me.lblWriter.Name = "lblWriter"
        Me.lblWriter.Size = New System.Drawing.Size(47, 12)
        Me.lblWriter.TabIndex = 8
        Me.lblWriter.Text = "記録者："
        '
        'dttLimitDate2S
        '
        Me.dttLimitDate2S.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttLimitDate2S.Location = New System.Drawing.Point(89, 271)
        Me.dttLimitDate2S.MaskedFormat = "yyyy/MM/dd"
        Me.dttLimitDate2S.Name = "dttLimitDate2S"
        Me.dttLimitDate2S.ReadOnly = False
        Me.dttLimitDate2S.Size = New System.Drawing.Size(110, 23)
        Me.dttLimitDate2S.TabIndex = 14
        '
        'dttSDate2S
        '
        Me.dttSDate2S.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSDate2S.Location = New System.Drawing.Point(89, 19)
        Me.dttSDate2S.MaskedFormat = "yyyy/MM/dd"
        Me.dttSDate2S.Name = "dttSDate2S"
        Me.dttSDate2S.ReadOnly = False
        Me.dttSDate2S.Size = New System.Drawing.Size(110, 23)
        Me.dttSDate2S.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(24, 301)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(59, 12)
        Me.lblStatus.TabIndex = 17
        Me.lblStatus.Text = "完了状態："
        '
        'lblLimitDate1
        '
        Me.lblLimitDate1.AutoSize = True
        Me.lblLimitDate1.Location = New System.Drawing.Point(24, 277)
        Me.lblLimitDate1.Name = "lblLimitDate1"
        Me.lblLimitDate1.Size = New System.Drawing.Size(59, 12)
        Me.lblLimitDate1.TabIndex = 13
        Me.lblLimitDate1.Text = "対応期限："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(24, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "対応分類："
        '
        'lblLimitDate2
        '
        Me.lblLimitDate2.AutoSize = True
        Me.lblLimitDate2.Location = New System.Drawing.Point(199, 277)
        Me.lblLimitDate2.Name = "lblLimitDate2"
        Me.lblLimitDate2.Size = New System.Drawing.Size(17, 12)
        Me.lblLimitDate2.TabIndex = 15
        Me.lblLimitDate2.Text = "～"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(24, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "対応日時："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(199, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "～"
        '
        'rdoSearchType3
        '
        Me.rdoSearchType3.Location = New System.Drawing.Point(3, 147)
        Me.rdoSearchType3.Name = "rdoSearchType3"
        Me.rdoSearchType3.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.rdoSearchType3.Size = New System.Drawing.Size(340, 30)
        Me.rdoSearchType3.TabIndex = 4
        Me.rdoSearchType3.Text = "条件を指定して抽出する"
        Me.rdoSearchType3.UseVisualStyleBackColor = True
        '
        'pnlSearchType2
        '
        Me.pnlSearchType2.Controls.Add(Me.dttSDate1E)
        Me.pnlSearchType2.Controls.Add(Me.Label12)
        Me.pnlSearchType2.Controls.Add(Me.dttSDate1S)
        Me.pnlSearchType2.Controls.Add(Me.Label13)
        Me.pnlSearchType2.Location = New System.Drawing.Point(3, 111)
        Me.pnlSearchType2.Name = "pnlSearchType2"
        Me.pnlSearchType2.Size = New System.Drawing.Size(340, 30)
        Me.pnlSearchType2.TabIndex = 3
        '
        'dttSDate1E
        '
        Me.dttSDate1E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSDate1E.Location = New System.Drawing.Point(216, 4)
        Me.dttSDate1E.MaskedFormat = "yyyy/MM/dd"
        Me.dttSDate1E.Name = "dttSDate1E"
        Me.dttSDate1E.ReadOnly = False
        Me.dttSDate1E.Size = New System.Drawing.Size(110, 23)
        Me.dttSDate1E.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "対応日時："
        '
        'dttSDate1S
        '
        Me.dttSDate1S.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSDate1S.Location = New System.Drawing.Point(89, 4)
        Me.dttSDate1S.MaskedFormat = "yyyy/MM/dd"
        Me.dttSDate1S.Name = "dttSDate1S"
        Me.dttSDate1S.ReadOnly = False
        Me.dttSDate1S.Size = New System.Drawing.Size(110, 23)
        Me.dttSDate1S.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(199, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "～"
        '
        'pnlSearchType1
        '
        Me.pnlSearchType1.Controls.Add(Me.dttLimitDate1E)
        Me.pnlSearchType1.Controls.Add(Me.dttLimitDate1S)
        Me.pnlSearchType1.Controls.Add(Me.Label11)
        Me.pnlSearchType1.Controls.Add(Me.Label10)
        Me.pnlSearchType1.Location = New System.Drawing.Point(3, 39)
        Me.pnlSearchType1.Name = "pnlSearchType1"
        Me.pnlSearchType1.Size = New System.Drawing.Size(340, 30)
        Me.pnlSearchType1.TabIndex = 1
        '
        'dttLimitDate1E
        '
        Me.dttLimitDate1E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttLimitDate1E.Location = New System.Drawing.Point(216, 4)
        Me.dttLimitDate1E.MaskedFormat = "yyyy/MM/dd"
        Me.dttLimitDate1E.Name = "dttLimitDate1E"
        Me.dttLimitDate1E.ReadOnly = False
        Me.dttLimitDate1E.Size = New System.Drawing.Size(110, 23)
        Me.dttLimitDate1E.TabIndex = 3
        '
        'dttLimitDate1S
        '
        Me.dttLimitDate1S.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttLimitDate1S.Location = New System.Drawing.Point(89, 4)
        Me.dttLimitDate1S.MaskedFormat = "yyyy/MM/dd"
        Me.dttLimitDate1S.Name = "dttLimitDate1S"
        Me.dttLimitDate1S.ReadOnly = False
        Me.dttLimitDate1S.Size = New System.Drawing.Size(110, 23)
        Me.dttLimitDate1S.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(199, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "～"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "対応期限："
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Location = New System.Drawing.Point(228, 560)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 30)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(314, 560)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(80, 30)
        Me.btnReset.TabIndex = 6
        Me.btnReset.Text = "リセット"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'tpFolder
        '
        Me.tpFolder.Controls.Add(Me.chkLimitFolder)
        Me.tpFolder.Controls.Add(Me.pnlFolder)
        Me.tpFolder.Controls.Add(Me.btnFolderMaster)
        Me.tpFolder.Controls.Add(Me.Label68)
        Me.tpFolder.Controls.Add(Me.tvFolder)
        Me.tpFolder.Location = New System.Drawing.Point(4, 34)
        Me.tpFolder.Name = "tpFolder"
        Me.tpFolder.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFolder.Size = New System.Drawing.Size(1000, 608)
        Me.tpFolder.TabIndex = 2
        Me.tpFolder.Text = "フォルダ表示"
        Me.tpFolder.UseVisualStyleBackColor = True
        '
        'chkLimitFolder
        '
        Me.chkLimitFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLimitFolder.Checked = True
        Me.chkLimitFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLimitFolder.Location = New System.Drawing.Point(6, 546)
        Me.chkLimitFolder.Name = "chkLimitFolder"
        Me.chkLimitFolder.Size = New System.Drawing.Size(255, 16)
        Me.chkLimitFolder.TabIndex = 11
        Me.chkLimitFolder.Text = "表示件数を制限する（100件まで）"
        Me.chkLimitFolder.UseVisualStyleBackColor = True
        '
        'pnlFolder
        '
        Me.pnlFolder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFolder.Location = New System.Drawing.Point(267, 6)
        Me.pnlFolder.Name = "pnlFolder"
        Me.pnlFolder.Size = New System.Drawing.Size(727, 596)
        Me.pnlFolder.TabIndex = 10
        '
        'btnFolderMaster
        '
        Me.btnFolderMaster.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFolderMaster.Location = New System.Drawing.Point(6, 568)
        Me.btnFolderMaster.Name = "btnFolderMaster"
        Me.btnFolderMaster.Size = New System.Drawing.Size(255, 34)
        Me.btnFolderMaster.TabIndex = 9
        Me.btnFolderMaster.Text = "共通　フォルダの管理"
        Me.btnFolderMaster.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label68.Location = New System.Drawing.Point(6, 6)
        Me.Label68.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(70, 12)
        Me.Label68.TabIndex = 8
        Me.Label68.Text = "フォルダ一覧："
        '
        'tvFolder
        '
        Me.tvFolder.AllowDrop = True
        Me.tvFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvFolder.FullRowSelect = True
        Me.tvFolder.HideSelection = False
        Me.tvFolder.HotTracking = True
        Me.tvFolder.ImageIndex = 0
        Me.tvFolder.ImageList = Me.ilIcon
        Me.tvFolder.Location = New System.Drawing.Point(6, 21)
        Me.tvFolder.Name = "tvFolder"
        Me.tvFolder.SelectedImageIndex = 0
        Me.tvFolder.ShowLines = False
        Me.tvFolder.ShowPlusMinus = False
        Me.tvFolder.ShowRootLines = False
        Me.tvFolder.Size = New System.Drawing.Size(255, 519)
        Me.tvFolder.TabIndex = 7
        '
        'ilIcon
        '
        Me.ilIcon.ImageStream = CType(resources.GetObject("ilIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.ilIcon.Images.SetKeyName(0, "Folder_stuffed.ico")
        Me.ilIcon.Images.SetKeyName(1, "Favorites.ico")
        Me.ilIcon.Images.SetKeyName(2, "Folder_Closed.png")
        Me.ilIcon.Images.SetKeyName(3, "Folder_Open.png")
        Me.ilIcon.Images.SetKeyName(4, "Users.ico")
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbInsert, Me.tsbUpdate, Me.tsbDelete, Me.tsbMove, Me.ToolStripSeparator1, Me.tsbImport, Me.tsbExport, Me.tslProgress, Me.tspbProgress, Me.tsbPrint, Me.tsbExit, Me.tsbSetting, Me.tsbChangeCustomer})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(1008, 36)
        Me.tsMenu.TabIndex = 0
        Me.tsMenu.Text = "ToolStrip1"
        '
        'tsbInsert
        '
        Me.tsbInsert.Image = CType(resources.GetObject("tsbInsert.Image"), System.Drawing.Image)
        Me.tsbInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInsert.Name = "tsbInsert"
        Me.tsbInsert.Size = New System.Drawing.Size(70, 33)
        Me.tsbInsert.Text = "追加(&N)"
        Me.tsbInsert.ToolTipText = "対応履歴を追加します。"
        '
        'tsbUpdate
        '
        Me.tsbUpdate.Enabled = False
        Me.tsbUpdate.Image = CType(resources.GetObject("tsbUpdate.Image"), System.Drawing.Image)
        Me.tsbUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdate.Name = "tsbUpdate"
        Me.tsbUpdate.Size = New System.Drawing.Size(68, 33)
        Me.tsbUpdate.Text = "修正(&E)"
        Me.tsbUpdate.ToolTipText = "選択された対応履歴を修正します。"
        '
        'tsbDelete
        '
        Me.tsbDelete.Enabled = False
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 33)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.ToolTipText = "選択された対応履歴を削除します。"
        '
        'tsbMove
        '
        Me.tsbMove.Enabled = False
        Me.tsbMove.Image = CType(resources.GetObject("tsbMove.Image"), System.Drawing.Image)
        Me.tsbMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMove.Name = "tsbMove"
        Me.tsbMove.Size = New System.Drawing.Size(97, 33)
        Me.tsbMove.Text = "顧客データ(&C)"
        Me.tsbMove.ToolTipText = "選択された対応履歴に紐付く顧客の修正画面へ遷移します。"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'tsbImport
        '
        Me.tsbImport.Image = CType(resources.GetObject("tsbImport.Image"), System.Drawing.Image)
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(88, 33)
        Me.tsbImport.Text = "インポート(&I)"
        Me.tsbImport.ToolTipText = "CSV形式のファイルから対応履歴を取り込みます"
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
        Me.tslProgress.Size = New System.Drawing.Size(146, 33)
        Me.tslProgress.Text = "CSV出力中 0件 / 0件中："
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
        'tsbSetting
        '
        Me.tsbSetting.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSetting.Image = CType(resources.GetObject("tsbSetting.Image"), System.Drawing.Image)
        Me.tsbSetting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSetting.Name = "tsbSetting"
        Me.tsbSetting.Size = New System.Drawing.Size(69, 33)
        Me.tsbSetting.Text = "設定(&S)"
        '
        'tsbChangeCustomer
        '
        Me.tsbChangeCustomer.Image = CType(resources.GetObject("tsbChangeCustomer.Image"), System.Drawing.Image)
        Me.tsbChangeCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChangeCustomer.Name = "tsbChangeCustomer"
        Me.tsbChangeCustomer.Size = New System.Drawing.Size(93, 33)
        Me.tsbChangeCustomer.Text = "顧客変更(&R)"
        '
        'colContactId
        '
        Me.colContactId.HeaderText = "*****ContactId"
        Me.colContactId.Name = "colContactId"
        Me.colContactId.Visible = False
        '
        'colCustomerId
        '
        Me.colCustomerId.HeaderText = "*****CustomerId"
        Me.colCustomerId.Name = "colCustomerId"
        Me.colCustomerId.Visible = False
        '
        'colStatus
        '
        Me.colStatus.HeaderText = "済"
        Me.colStatus.MinimumWidth = 30
        Me.colStatus.Name = "colStatus"
        Me.colStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colStatus.Width = 30
        '
        'colSDate
        '
        Me.colSDate.HeaderText = "対応日時"
        Me.colSDate.Name = "colSDate"
        Me.colSDate.ReadOnly = True
        Me.colSDate.Width = 120
        '
        'colCustomerCode
        '
        Me.colCustomerCode.HeaderText = "顧客番号"
        Me.colCustomerCode.Name = "colCustomerCode"
        Me.colCustomerCode.ReadOnly = True
        Me.colCustomerCode.Visible = False
        Me.colCustomerCode.Width = 60
        '
        'colCustomerName
        '
        Me.colCustomerName.HeaderText = "顧客名"
        Me.colCustomerName.Name = "colCustomerName"
        Me.colCustomerName.ReadOnly = True
        '
        'colOfficialName
        '
        Me.colOfficialName.HeaderText = "関係者"
        Me.colOfficialName.Name = "colOfficialName"
        Me.colOfficialName.ReadOnly = True
        Me.colOfficialName.Visible = False
        '
        'colContactType
        '
        Me.colContactType.HeaderText = "対応分類"
        Me.colContactType.Name = "colContactType"
        Me.colContactType.ReadOnly = True
        Me.colContactType.Width = 80
        '
        'colTitle
        '
        Me.colTitle.HeaderText = "概要"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.ReadOnly = True
        Me.colTitle.Width = 200
        '
        'colDetail
        '
        Me.colDetail.HeaderText = "内容"
        Me.colDetail.Name = "colDetail"
        Me.colDetail.ReadOnly = True
        Me.colDetail.Visible = False
        '
        'colFilePath
        '
        Me.colFilePath.HeaderText = "ファイルパス"
        Me.colFilePath.Name = "colFilePath"
        Me.colFilePath.ReadOnly = True
        Me.colFilePath.Visible = False
        '
        'colLimitDate
        '
        Me.colLimitDate.HeaderText = "対応期限"
        Me.colLimitDate.Name = "colLimitDate"
        Me.colLimitDate.ReadOnly = True
        '
        'colTantouName
        '
        Me.colTantouName.HeaderText = "担当者"
        Me.colTantouName.Name = "colTantouName"
        Me.colTantouName.ReadOnly = True
        '
        'colWriterName
        '
        Me.colWriterName.HeaderText = "記録者"
        Me.colWriterName.Name = "colWriterName"
        Me.colWriterName.ReadOnly = True
        '
        'FormContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.tsMenu)
        Me.HideOwner = True
        Me.MinimizeBox = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FormContact"
        Me.ShowInTaskbar = True
        Me.Text = "対応一覧"
        Me.tc.ResumeLayout(False)
        Me.tpCustomer.ResumeLayout(False)
        Me.pnlCustomer.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlDetail.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpSearch.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.gbSearchType3.ResumeLayout(False)
        Me.gbSearchType3.PerformLayout()
        Me.gbKeyword.ResumeLayout(False)
        Me.gbKeyword.PerformLayout()
        Me.pnlSearchType2.ResumeLayout(False)
        Me.pnlSearchType2.PerformLayout()
        Me.pnlSearchType1.ResumeLayout(False)
        Me.pnlSearchType1.PerformLayout()
        Me.tpFolder.ResumeLayout(False)
        Me.tpFolder.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpCustomer As TabPageEx
    Friend WithEvents tpSearch As TabPageEx
    Friend WithEvents tpFolder As TabPageEx
    Friend WithEvents usc As ucSelectCustomer
    Friend WithEvents pnlMain As PanelEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlDetail As PanelEx
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSearchType3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSearchType2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSearchType1 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlSearchType2 As System.Windows.Forms.Panel
    Friend WithEvents pnlSearchType1 As System.Windows.Forms.Panel
    Friend WithEvents gbSearchType3 As System.Windows.Forms.GroupBox
    Friend WithEvents dttLimitDate1S As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dttLimitDate1E As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dttSDate1E As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dttSDate1S As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents dttSDate2E As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents dttSDate2S As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbContactFolder As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbWriter As System.Windows.Forms.ComboBox
    Friend WithEvents lblWriter As System.Windows.Forms.Label
    Friend WithEvents txtsOfficialName As System.Windows.Forms.TextBox
    Friend WithEvents lblOfficialName2 As System.Windows.Forms.Label
    Friend WithEvents lblOfficialName1 As System.Windows.Forms.Label
    Friend WithEvents gbKeyword As System.Windows.Forms.GroupBox
    Friend WithEvents txtsTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dttLimitDate2E As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents dttLimitDate2S As Fensavex.Controls.DateTimeTextBox
    Friend WithEvents lblLimitDate1 As System.Windows.Forms.Label
    Friend WithEvents lblLimitDate2 As System.Windows.Forms.Label
    Friend WithEvents chkStatus1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatus0 As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMove As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspbProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents btnFolderMaster As System.Windows.Forms.Button
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents tvFolder As System.Windows.Forms.TreeView
    Friend WithEvents ucAttachment As TelreLin.ucAttachment
    Friend WithEvents dgv As TelreLin.DataGridViewMouseDownEx
    Friend WithEvents ilIcon As System.Windows.Forms.ImageList
    Friend WithEvents tslProgress As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As TelreLin.PanelEx
    Friend WithEvents pnlCustomer As TelreLin.PanelEx
    Friend WithEvents pnlSearch As TelreLin.PanelEx
    Friend WithEvents pnlFolder As TelreLin.PanelEx
    Friend WithEvents cmbTantou As System.Windows.Forms.ComboBox
    Friend WithEvents lblTantouName As System.Windows.Forms.Label
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tsbSetting As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtsDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkLimitFolder As System.Windows.Forms.CheckBox
    Friend WithEvents tsbChangeCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkLimit As System.Windows.Forms.CheckBox
    Friend WithEvents colContactId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colSDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFilePath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLimitDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTantouName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWriterName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
