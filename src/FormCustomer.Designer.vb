<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCustomer
    Inherits TelreLin.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCustomer))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.msMenu = New System.Windows.Forms.MenuStrip
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDatabaseSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBackupDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBackup = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRestore = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiImport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintList = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMaster = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUser = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTantou = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSpecialItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiJob = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOfficialType = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiHoliday = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiContactFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.tssSales = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiProduct = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiProductGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTax = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOption = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSelectColumn = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiLicense = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBuyLicense = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRegistLicense = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiReleaseLicense = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiGetManual = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiLogout = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.usccCondition = New TelreLin.ucSearchCustomerCondition
        Me.fcb = New TelreLin.FuriganaConditionBox
        Me.navi = New TelreLin.ucNavigation
        Me.tsbContact = New System.Windows.Forms.ToolStripButton
        Me.tsbEvent = New System.Windows.Forms.ToolStripButton
        Me.tsbReport = New System.Windows.Forms.ToolStripButton
        Me.tsbSchedule = New System.Windows.Forms.ToolStripButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.cmsRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCreateClone = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOutputCSV = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintLabel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPrintListRC = New System.Windows.Forms.ToolStripMenuItem
        Me.bn = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tslMessage = New System.Windows.Forms.ToolStripLabel
        Me.tslLoginUser = New System.Windows.Forms.ToolStripLabel
        Me.tspbProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbInsert = New System.Windows.Forms.ToolStripButton
        Me.tsbUpdate = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSales = New System.Windows.Forms.ToolStripButton
        Me.tsbExport = New System.Windows.Forms.ToolStripButton
        Me.bwUpdate = New System.ComponentModel.BackgroundWorker
        Me.msMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsRightClick.SuspendLayout()
        CType(Me.bn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bn.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'msMenu
        '
        Me.msMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiMaster, Me.tsmiSetting, Me.tsmiHelp, Me.tsmiLogout})
        Me.msMenu.Location = New System.Drawing.Point(0, 0)
        Me.msMenu.Name = "msMenu"
        Me.msMenu.Size = New System.Drawing.Size(1008, 26)
        Me.msMenu.TabIndex = 0
        Me.msMenu.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiDatabaseSetting, Me.tsmiHistory, Me.tsmiBackupDatabase, Me.ToolStripSeparator5, Me.tsmiImport, Me.tsmiPrintList, Me.ToolStripSeparator1, Me.tsmiExit})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(85, 22)
        Me.tsmiFile.Text = "ファイル(&F)"
        '
        'tsmiDatabaseSetting
        '
        Me.tsmiDatabaseSetting.Name = "tsmiDatabaseSetting"
        Me.tsmiDatabaseSetting.Size = New System.Drawing.Size(227, 22)
        Me.tsmiDatabaseSetting.Text = "データベース操作(&M)"
        '
        'tsmiHistory
        '
        Me.tsmiHistory.Name = "tsmiHistory"
        Me.tsmiHistory.Size = New System.Drawing.Size(227, 22)
        Me.tsmiHistory.Text = "最近使ったデータベース(&D)"
        '
        'tsmiBackupDatabase
        '
        Me.tsmiBackupDatabase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiBackup, Me.tsmiRestore})
        Me.tsmiBackupDatabase.Name = "tsmiBackupDatabase"
        Me.tsmiBackupDatabase.Size = New System.Drawing.Size(227, 22)
        Me.tsmiBackupDatabase.Text = "バックアップメニュー(&B)"
        '
        'tsmiBackup
        '
        Me.tsmiBackup.Name = "tsmiBackup"
        Me.tsmiBackup.Size = New System.Drawing.Size(166, 22)
        Me.tsmiBackup.Text = "バックアップ(&B)"
        '
        'tsmiRestore
        '
        Me.tsmiRestore.Name = "tsmiRestore"
        Me.tsmiRestore.Size = New System.Drawing.Size(166, 22)
        Me.tsmiRestore.Text = "復元(&R)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(224, 6)
        '
        'tsmiImport
        '
        Me.tsmiImport.Name = "tsmiImport"
        Me.tsmiImport.Size = New System.Drawing.Size(227, 22)
        Me.tsmiImport.Text = "インポート(&I)"
        '
        'tsmiPrintList
        '
        Me.tsmiPrintList.Name = "tsmiPrintList"
        Me.tsmiPrintList.Size = New System.Drawing.Size(227, 22)
        Me.tsmiPrintList.Text = "顧客一覧印刷(&P)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(224, 6)
        '
        'tsmiExit
        '
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.tsmiExit.Size = New System.Drawing.Size(227, 22)
        Me.tsmiExit.Text = "終了(&X)"
        '
        'tsmiMaster
        '
        Me.tsmiMaster.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiUser, Me.tsmiTantou, Me.tsmiSpecialItem, Me.ToolStripSeparator3, Me.tsmiGroup, Me.tsmiJob, Me.tsmiOfficialType, Me.ToolStripSeparator4, Me.tsmiHoliday, Me.tsmiContactFolder, Me.tssSales, Me.tsmiProduct, Me.tsmiProductGroup, Me.tsmiTax})
        Me.tsmiMaster.Name = "tsmiMaster"
        Me.tsmiMaster.Size = New System.Drawing.Size(124, 22)
        Me.tsmiMaster.Text = "マスターデータ(&M)"
        '
        'tsmiUser
        '
        Me.tsmiUser.Name = "tsmiUser"
        Me.tsmiUser.Size = New System.Drawing.Size(194, 22)
        Me.tsmiUser.Text = "ユーザー(&U)"
        '
        'tsmiTantou
        '
        Me.tsmiTantou.Name = "tsmiTantou"
        Me.tsmiTantou.Size = New System.Drawing.Size(194, 22)
        Me.tsmiTantou.Text = "担当者(&W)"
        '
        'tsmiSpecialItem
        '
        Me.tsmiSpecialItem.Name = "tsmiSpecialItem"
        Me.tsmiSpecialItem.Size = New System.Drawing.Size(194, 22)
        Me.tsmiSpecialItem.Text = "顧客情報 名称変更(&S)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(191, 6)
        '
        'tsmiGroup
        '
        Me.tsmiGroup.Name = "tsmiGroup"
        Me.tsmiGroup.Size = New System.Drawing.Size(194, 22)
        Me.tsmiGroup.Text = "マスター１(&M)"
        '
        'tsmiJob
        '
        Me.tsmiJob.Name = "tsmiJob"
        Me.tsmiJob.Size = New System.Drawing.Size(194, 22)
        Me.tsmiJob.Text = "マスター２(&M)"
        '
        'tsmiOfficialType
        '
        Me.tsmiOfficialType.Name = "tsmiOfficialType"
        Me.tsmiOfficialType.Size = New System.Drawing.Size(194, 22)
        Me.tsmiOfficialType.Text = "関係者区分(&O)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(191, 6)
        '
        'tsmiHoliday
        '
        Me.tsmiHoliday.Name = "tsmiHoliday"
        Me.tsmiHoliday.Size = New System.Drawing.Size(194, 22)
        Me.tsmiHoliday.Text = "公休日(&H)"
        '
        'tsmiContactFolder
        '
        Me.tsmiContactFolder.Name = "tsmiContactFolder"
        Me.tsmiContactFolder.Size = New System.Drawing.Size(194, 22)
        Me.tsmiContactFolder.Text = "対応分類(&F)"
        '
        'tssSales
        '
        Me.tssSales.Name = "tssSales"
        Me.tssSales.Size = New System.Drawing.Size(191, 6)
        '
        'tsmiProduct
        '
        Me.tsmiProduct.Name = "tsmiProduct"
        Me.tsmiProduct.Size = New System.Drawing.Size(194, 22)
        Me.tsmiProduct.Text = "商品(&P)"
        '
        'tsmiProductGroup
        '
        Me.tsmiProductGroup.Name = "tsmiProductGroup"
        Me.tsmiProductGroup.Size = New System.Drawing.Size(194, 22)
        Me.tsmiProductGroup.Text = "商品グループ(&C)"
        '
        'tsmiTax
        '
        Me.tsmiTax.Name = "tsmiTax"
        Me.tsmiTax.Size = New System.Drawing.Size(194, 22)
        Me.tsmiTax.Text = "消費税(&T)"
        '
        'tsmiSetting
        '
        Me.tsmiSetting.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOption, Me.tsmiSelectColumn, Me.tsmiVersion, Me.tsmiLicense})
        Me.tsmiSetting.Name = "tsmiSetting"
        Me.tsmiSetting.Size = New System.Drawing.Size(62, 22)
        Me.tsmiSetting.Text = "設定(&S)"
        '
        'tsmiOption
        '
        Me.tsmiOption.Name = "tsmiOption"
        Me.tsmiOption.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmiOption.Size = New System.Drawing.Size(218, 22)
        Me.tsmiOption.Text = "環境設定(&O)"
        '
        'tsmiSelectColumn
        '
        Me.tsmiSelectColumn.Name = "tsmiSelectColumn"
        Me.tsmiSelectColumn.Size = New System.Drawing.Size(218, 22)
        Me.tsmiSelectColumn.Text = "顧客一覧 表示項目選択(&S)"
        '
        'tsmiVersion
        '
        Me.tsmiVersion.Name = "tsmiVersion"
        Me.tsmiVersion.Size = New System.Drawing.Size(218, 22)
        Me.tsmiVersion.Text = "バージョン情報(&A)..."
        '
        'tsmiLicense
        '
        Me.tsmiLicense.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiBuyLicense, Me.tsmiRegistLicense, Me.tsmiReleaseLicense})
        Me.tsmiLicense.Name = "tsmiLicense"
        Me.tsmiLicense.Size = New System.Drawing.Size(218, 22)
        Me.tsmiLicense.Text = "ライセンス(&L)"
        '
        'tsmiBuyLicense
        '
        Me.tsmiBuyLicense.Name = "tsmiBuyLicense"
        Me.tsmiBuyLicense.Size = New System.Drawing.Size(184, 22)
        Me.tsmiBuyLicense.Text = "ご購入はこちら"
        '
        'tsmiRegistLicense
        '
        Me.tsmiRegistLicense.Name = "tsmiRegistLicense"
        Me.tsmiRegistLicense.Size = New System.Drawing.Size(184, 22)
        Me.tsmiRegistLicense.Text = "ライセンスキー登録"
        '
        'tsmiReleaseLicense
        '
        Me.tsmiReleaseLicense.Name = "tsmiReleaseLicense"
        Me.tsmiReleaseLicense.Size = New System.Drawing.Size(184, 22)
        Me.tsmiReleaseLicense.Text = "ライセンス解除"
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiGetManual})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(75, 22)
        Me.tsmiHelp.Text = "ヘルプ(&H)"
        '
        'tsmiGetManual
        '
        Me.tsmiGetManual.Name = "tsmiGetManual"
        Me.tsmiGetManual.Size = New System.Drawing.Size(223, 22)
        Me.tsmiGetManual.Text = "マニュアルページ（WEB）"
        '
        'tsmiLogout
        '
        Me.tsmiLogout.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsmiLogout.Name = "tsmiLogout"
        Me.tsmiLogout.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tsmiLogout.ShowShortcutKeys = False
        Me.tsmiLogout.Size = New System.Drawing.Size(97, 22)
        Me.tsmiLogout.Text = "ログアウト(&L)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.navi)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 182)
        Me.Panel1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(697, 176)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "絞り込み条件"
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.usccCondition)
        Me.Panel3.Controls.Add(Me.fcb)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 15)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(691, 158)
        Me.Panel3.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(131, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "（顧客名カナに前方一致検索をかけます）"
        '
        'usccCondition
        '
        Me.usccCondition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.usccCondition.CustomerKana = ""
        Me.usccCondition.CustomerName = ""
        Me.usccCondition.CustomerType0 = True
        Me.usccCondition.CustomerType1 = True
        Me.usccCondition.GroupId = CType(0, Long)
        Me.usccCondition.LimitterVisible = True
        Me.usccCondition.Location = New System.Drawing.Point(346, 3)
        Me.usccCondition.Name = "usccCondition"
        Me.usccCondition.ShowAll = False
        Me.usccCondition.Size = New System.Drawing.Size(342, 152)
        Me.usccCondition.TabIndex = 1
        Me.usccCondition.Tel = ""
        '
        'fcb
        '
        Me.fcb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcb.Location = New System.Drawing.Point(3, 3)
        Me.fcb.Name = "fcb"
        Me.fcb.Size = New System.Drawing.Size(337, 152)
        Me.fcb.TabIndex = 3
        '
        'navi
        '
        Me.navi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.navi.CheckProject = False
        Me.navi.ContactButton = Me.tsbContact
        Me.navi.CustomerId = CType(-1, Long)
        Me.navi.EventButton = Me.tsbEvent
        Me.navi.Location = New System.Drawing.Point(715, 3)
        Me.navi.Name = "navi"
        Me.navi.NeedDailyReport = False
        Me.navi.ProjectButton = Nothing
        Me.navi.ReportButton = Me.tsbReport
        Me.navi.ScheduleButton = Me.tsbSchedule
        Me.navi.ShowContact = False
        Me.navi.ShowEvent = False
        Me.navi.ShowProject = False
        Me.navi.ShowSchedule = False
        Me.navi.Size = New System.Drawing.Size(281, 176)
        Me.navi.TabIndex = 3
        '
        'tsbContact
        '
        Me.tsbContact.Image = CType(resources.GetObject("tsbContact.Image"), System.Drawing.Image)
        Me.tsbContact.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbContact.Name = "tsbContact"
        Me.tsbContact.Size = New System.Drawing.Size(84, 33)
        Me.tsbContact.Text = "対応一覧"
        '
        'tsbEvent
        '
        Me.tsbEvent.Image = CType(resources.GetObject("tsbEvent.Image"), System.Drawing.Image)
        Me.tsbEvent.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbEvent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEvent.Name = "tsbEvent"
        Me.tsbEvent.Size = New System.Drawing.Size(84, 33)
        Me.tsbEvent.Text = "お知らせ"
        '
        'tsbReport
        '
        Me.tsbReport.Image = CType(resources.GetObject("tsbReport.Image"), System.Drawing.Image)
        Me.tsbReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReport.Name = "tsbReport"
        Me.tsbReport.Size = New System.Drawing.Size(60, 33)
        Me.tsbReport.Text = "日報"
        Me.tsbReport.ToolTipText = "本日の作業内容の確認と、手入力欄の記述ができます。"
        '
        'tsbSchedule
        '
        Me.tsbSchedule.Image = CType(resources.GetObject("tsbSchedule.Image"), System.Drawing.Image)
        Me.tsbSchedule.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSchedule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSchedule.Name = "tsbSchedule"
        Me.tsbSchedule.Size = New System.Drawing.Size(108, 33)
        Me.tsbSchedule.Text = "スケジュール"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgv)
        Me.Panel2.Controls.Add(Me.bn)
        Me.Panel2.Controls.Add(Me.tsMenu)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 208)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1008, 474)
        Me.Panel2.TabIndex = 2
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Honeydew
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.ColumnHeadersHeight = 25
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.ContextMenuStrip = Me.cmsRightClick
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(0, 36)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 25
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(1008, 413)
        Me.dgv.TabIndex = 1
        '
        'cmsRightClick
        '
        Me.cmsRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSelectAll, Me.tsmiCreateClone, Me.tsmiUpdate, Me.tsmiDelete, Me.tsmiOutputCSV, Me.tsmiPrintLabel, Me.tsmiPrintListRC})
        Me.cmsRightClick.Name = "cmsRightClick"
        Me.cmsRightClick.Size = New System.Drawing.Size(203, 158)
        '
        'tsmiSelectAll
        '
        Me.tsmiSelectAll.Name = "tsmiSelectAll"
        Me.tsmiSelectAll.Size = New System.Drawing.Size(202, 22)
        Me.tsmiSelectAll.Text = "全て選択(&A)"
        '
        'tsmiCreateClone
        '
        Me.tsmiCreateClone.Image = CType(resources.GetObject("tsmiCreateClone.Image"), System.Drawing.Image)
        Me.tsmiCreateClone.Name = "tsmiCreateClone"
        Me.tsmiCreateClone.Size = New System.Drawing.Size(202, 22)
        Me.tsmiCreateClone.Text = "コピーして新規作成(&C)"
        '
        'tsmiUpdate
        '
        Me.tsmiUpdate.Image = CType(resources.GetObject("tsmiUpdate.Image"), System.Drawing.Image)
        Me.tsmiUpdate.Name = "tsmiUpdate"
        Me.tsmiUpdate.Size = New System.Drawing.Size(202, 22)
        Me.tsmiUpdate.Text = "編集(&E)"
        '
        'tsmiDelete
        '
        Me.tsmiDelete.Image = CType(resources.GetObject("tsmiDelete.Image"), System.Drawing.Image)
        Me.tsmiDelete.Name = "tsmiDelete"
        Me.tsmiDelete.Size = New System.Drawing.Size(202, 22)
        Me.tsmiDelete.Text = "削除(&D)"
        '
        'tsmiOutputCSV
        '
        Me.tsmiOutputCSV.Image = CType(resources.GetObject("tsmiOutputCSV.Image"), System.Drawing.Image)
        Me.tsmiOutputCSV.Name = "tsmiOutputCSV"
        Me.tsmiOutputCSV.Size = New System.Drawing.Size(202, 22)
        Me.tsmiOutputCSV.Text = "CSV出力(&O)"
        '
        'tsmiPrintLabel
        '
        Me.tsmiPrintLabel.Image = CType(resources.GetObject("tsmiPrintLabel.Image"), System.Drawing.Image)
        Me.tsmiPrintLabel.Name = "tsmiPrintLabel"
        Me.tsmiPrintLabel.Size = New System.Drawing.Size(202, 22)
        Me.tsmiPrintLabel.Text = "タックシール印刷(&P)"
        '
        'tsmiPrintListRC
        '
        Me.tsmiPrintListRC.Image = CType(resources.GetObject("tsmiPrintListRC.Image"), System.Drawing.Image)
        Me.tsmiPrintListRC.Name = "tsmiPrintListRC"
        Me.tsmiPrintListRC.Size = New System.Drawing.Size(202, 22)
        Me.tsmiPrintListRC.Text = "顧客一覧(&L)"
        '
        'bn
        '
        Me.bn.AddNewItem = Nothing
        Me.bn.CountItem = Me.BindingNavigatorCountItem
        Me.bn.DeleteItem = Nothing
        Me.bn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bn.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.bn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.tslMessage, Me.tslLoginUser, Me.tspbProgress})
        Me.bn.Location = New System.Drawing.Point(0, 449)
        Me.bn.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.bn.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.bn.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.bn.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.bn.Name = "bn"
        Me.bn.PositionItem = Me.BindingNavigatorPositionItem
        Me.bn.Size = New System.Drawing.Size(1008, 25)
        Me.bn.TabIndex = 2
        Me.bn.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(38, 22)
        Me.BindingNavigatorCountItem.Text = "/ {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "項目の総数"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "最初に移動"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "前に戻る"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "位置"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 25)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "現在の場所"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "次に移動"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "最後に移動"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tslMessage
        '
        Me.tslMessage.Name = "tslMessage"
        Me.tslMessage.Size = New System.Drawing.Size(200, 22)
        Me.tslMessage.Text = "顧客マネージャーを起動しました。"
        '
        'tslLoginUser
        '
        Me.tslLoginUser.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslLoginUser.Name = "tslLoginUser"
        Me.tslLoginUser.Size = New System.Drawing.Size(137, 22)
        Me.tslLoginUser.Text = "ログインユーザー：{0}"
        '
        'tspbProgress
        '
        Me.tspbProgress.AutoSize = False
        Me.tspbProgress.Name = "tspbProgress"
        Me.tspbProgress.Size = New System.Drawing.Size(100, 20)
        Me.tspbProgress.Visible = False
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbInsert, Me.tsbUpdate, Me.tsbDelete, Me.ToolStripSeparator2, Me.tsbContact, Me.tsbSales, Me.tsbSchedule, Me.tsbEvent, Me.tsbExport, Me.tsbReport})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(1008, 36)
        Me.tsMenu.TabIndex = 0
        Me.tsMenu.Text = "ToolStrip2"
        '
        'tsbInsert
        '
        Me.tsbInsert.Image = CType(resources.GetObject("tsbInsert.Image"), System.Drawing.Image)
        Me.tsbInsert.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInsert.Name = "tsbInsert"
        Me.tsbInsert.Size = New System.Drawing.Size(103, 33)
        Me.tsbInsert.Text = "顧客追加(&N)"
        Me.tsbInsert.ToolTipText = "顧客データを追加します。"
        '
        'tsbUpdate
        '
        Me.tsbUpdate.Image = CType(resources.GetObject("tsbUpdate.Image"), System.Drawing.Image)
        Me.tsbUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdate.Name = "tsbUpdate"
        Me.tsbUpdate.Size = New System.Drawing.Size(84, 33)
        Me.tsbUpdate.Text = "顧客編集"
        Me.tsbUpdate.ToolTipText = "顧客情報を閲覧・編集します。"
        '
        'tsbDelete
        '
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(76, 33)
        Me.tsbDelete.Text = "顧客削除"
        Me.tsbDelete.ToolTipText = "現在選択中の顧客情報を削除します。"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'tsbSales
        '
        Me.tsbSales.Image = CType(resources.GetObject("tsbSales.Image"), System.Drawing.Image)
        Me.tsbSales.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSales.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSales.Name = "tsbSales"
        Me.tsbSales.Size = New System.Drawing.Size(84, 33)
        Me.tsbSales.Text = "購買一覧"
        '
        'tsbExport
        '
        Me.tsbExport.Image = CType(resources.GetObject("tsbExport.Image"), System.Drawing.Image)
        Me.tsbExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Size = New System.Drawing.Size(96, 33)
        Me.tsbExport.Text = "データ抽出"
        Me.tsbExport.ToolTipText = "顧客情報をCSV形式で出力、もしくはタックシールへ印刷します。"
        '
        'FormCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.msMenu)
        Me.IsMainForm = True
        Me.MainMenuStrip = Me.msMenu
        Me.MinimizeBox = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FormCustomer"
        Me.ShowInTaskbar = True
        Me.Text = "顧客マネージャーBusiness"
        Me.msMenu.ResumeLayout(False)
        Me.msMenu.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsRightClick.ResumeLayout(False)
        CType(Me.bn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bn.ResumeLayout(False)
        Me.bn.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents tsmiFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiImport As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiPrintList As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiMaster As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiSetting As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiOption As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiSelectColumn As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiVersion As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiGroup As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiJob As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiTantou As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiOfficialType As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiHoliday As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiSpecialItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiProduct As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiProductGroup As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiTax As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiLicense As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiBuyLicense As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiRegistLicense As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiReleaseLicense As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Private WithEvents tsbInsert As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbUpdate As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbContact As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSales As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSchedule As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbEvent As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbReport As System.Windows.Forms.ToolStripButton
    Private WithEvents bn As System.Windows.Forms.BindingNavigator
    Private WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Private WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Private WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Private WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Private WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Private WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Private WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents dgv As System.Windows.Forms.DataGridView
    Private WithEvents usccCondition As ucSearchCustomerCondition
    Private WithEvents cmsRightClick As System.Windows.Forms.ContextMenuStrip
    Private WithEvents tsmiSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiUpdate As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiOutputCSV As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiPrintLabel As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiPrintListRC As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tslMessage As System.Windows.Forms.ToolStripLabel
    Private WithEvents Panel3 As System.Windows.Forms.Panel
    Private WithEvents tsmiUser As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tslLoginUser As System.Windows.Forms.ToolStripLabel
    Private WithEvents tsmiCreateClone As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tspbProgress As System.Windows.Forms.ToolStripProgressBar
    Private WithEvents bwUpdate As System.ComponentModel.BackgroundWorker
    Private WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiGetManual As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents msMenu As System.Windows.Forms.MenuStrip
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tssSales As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsmiContactFolder As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents navi As TelreLin.ucNavigation
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents fcb As TelreLin.FuriganaConditionBox
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsmiLogout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDatabaseSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBackupDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHistory As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
