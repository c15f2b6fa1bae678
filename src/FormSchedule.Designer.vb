<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSchedule
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSchedule))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.sc = New System.Windows.Forms.SplitContainer
        Me.wsWeek = New TelreLin.WeeklySchedule
        Me.msMonth = New TelreLin.MonthlySchedule
        Me.tlOneDay = New TelreLin.TimeLine
        Me.dgvOther = New System.Windows.Forms.DataGridView
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDetail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton
        Me.tslNow = New System.Windows.Forms.ToolStripLabel
        Me.tsbNext = New System.Windows.Forms.ToolStripButton
        Me.tssTantou = New System.Windows.Forms.ToolStripSeparator
        Me.tsbInsert = New System.Windows.Forms.ToolStripButton
        Me.tsbUpdate = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tssbViewOption = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmiMonthlyView = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiWeeklyView = New System.Windows.Forms.ToolStripMenuItem
        Me.tslTantou = New System.Windows.Forms.ToolStripLabel
        Me.tscbTantou = New System.Windows.Forms.ToolStripComboBox
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tssbSettingMenu = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmiSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHoliday = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton
        Me.tInvalidate = New System.Windows.Forms.Timer(Me.components)
        Me.iconList = New System.Windows.Forms.ImageList(Me.components)
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        CType(Me.dgvOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts.SuspendLayout()
        Me.SuspendLayout()
        '
        'sc
        '
        Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc.Location = New System.Drawing.Point(0, 30)
        Me.sc.Name = "sc"
        '
        'sc.Panel1
        '
        Me.sc.Panel1.Controls.Add(Me.wsWeek)
        Me.sc.Panel1.Controls.Add(Me.msMonth)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.Controls.Add(Me.tlOneDay)
        Me.sc.Panel2.Controls.Add(Me.dgvOther)
        Me.sc.Size = New System.Drawing.Size(1008, 652)
        Me.sc.SplitterDistance = 801
        Me.sc.TabIndex = 1
        '
        'wsWeek
        '
        Me.wsWeek.BackColor = System.Drawing.Color.White
        Me.wsWeek.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.wsWeek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wsWeek.Location = New System.Drawing.Point(0, 0)
        Me.wsWeek.Name = "wsWeek"
        Me.wsWeek.SelectedDay = New Date(0)
        Me.wsWeek.Size = New System.Drawing.Size(801, 652)
        Me.wsWeek.TabIndex = 1
        Me.wsWeek.TargetWeek = New Date(2013, 3, 31, 0, 0, 0, 0)
        Me.wsWeek.Visible = False
        '
        'msMonth
        '
        Me.msMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.msMonth.HolidayList = CType(resources.GetObject("msMonth.HolidayList"), System.Collections.Generic.Dictionary(Of Integer, String))
        Me.msMonth.Location = New System.Drawing.Point(0, 0)
        Me.msMonth.Name = "msMonth"
        Me.msMonth.SelectedCell = Nothing
        Me.msMonth.SelectedDay = New Date(2013, 7, 11, 18, 37, 49, 644)
        Me.msMonth.Size = New System.Drawing.Size(801, 652)
        Me.msMonth.TabIndex = 0
        Me.msMonth.TargetMonth = New Date(2013, 7, 1, 0, 0, 0, 0)
        Me.msMonth.Visible = False
        '
        'tlOneDay
        '
        Me.tlOneDay.BackColor = System.Drawing.Color.Silver
        Me.tlOneDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlOneDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlOneDay.EndTime = 18
        Me.tlOneDay.ItemHeight = 45
        Me.tlOneDay.Location = New System.Drawing.Point(0, 0)
        Me.tlOneDay.Name = "tlOneDay"
        Me.tlOneDay.SelectedRow = Nothing
        Me.tlOneDay.Size = New System.Drawing.Size(203, 455)
        Me.tlOneDay.StartTime = 9
        Me.tlOneDay.TabIndex = 0
        Me.tlOneDay.TargetDate = New Date(0)
        '
        'dgvOther
        '
        Me.dgvOther.AllowUserToAddRows = False
        Me.dgvOther.AllowUserToDeleteRows = False
        Me.dgvOther.AllowUserToResizeColumns = False
        Me.dgvOther.AllowUserToResizeRows = False
        Me.dgvOther.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvOther.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOther.ColumnHeadersVisible = False
        Me.dgvOther.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colType, Me.colDetail})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOther.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvOther.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvOther.Location = New System.Drawing.Point(0, 455)
        Me.dgvOther.MultiSelect = False
        Me.dgvOther.Name = "dgvOther"
        Me.dgvOther.ReadOnly = True
        Me.dgvOther.RowHeadersVisible = False
        Me.dgvOther.RowTemplate.Height = 45
        Me.dgvOther.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOther.Size = New System.Drawing.Size(203, 197)
        Me.dgvOther.TabIndex = 1
        '
        'colType
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.colType.DefaultCellStyle = DataGridViewCellStyle5
        Me.colType.HeaderText = "種類"
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colType.Width = 55
        '
        'colDetail
        '
        Me.colDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDetail.HeaderText = "内容"
        Me.colDetail.Name = "colDetail"
        Me.colDetail.ReadOnly = True
        '
        'ts
        '
        Me.ts.AutoSize = False
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrev, Me.tslNow, Me.tsbNext, Me.tssTantou, Me.tsbInsert, Me.tsbUpdate, Me.tsbDelete, Me.ToolStripSeparator1, Me.tssbViewOption, Me.tslTantou, Me.tscbTantou, Me.tsbExit, Me.tssbSettingMenu, Me.tsbPrint})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(1008, 30)
        Me.ts.TabIndex = 2
        Me.ts.Text = "ToolStrip1"
        '
        'tsbPrev
        '
        Me.tsbPrev.Image = CType(resources.GetObject("tsbPrev.Image"), System.Drawing.Image)
        Me.tsbPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrev.Name = "tsbPrev"
        Me.tsbPrev.Size = New System.Drawing.Size(52, 27)
        Me.tsbPrev.Tag = "-1"
        Me.tsbPrev.Text = "前月"
        '
        'tslNow
        '
        Me.tslNow.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tslNow.Name = "tslNow"
        Me.tslNow.Size = New System.Drawing.Size(65, 27)
        Me.tslNow.Text = "2012年12月"
        '
        'tsbNext
        '
        Me.tsbNext.Image = CType(resources.GetObject("tsbNext.Image"), System.Drawing.Image)
        Me.tsbNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(52, 27)
        Me.tsbNext.Tag = "1"
        Me.tsbNext.Text = "翌月"
        Me.tsbNext.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tssTantou
        '
        Me.tssTantou.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.tssTantou.Name = "tssTantou"
        Me.tssTantou.Size = New System.Drawing.Size(6, 30)
        '
        'tsbInsert
        '
        Me.tsbInsert.Image = CType(resources.GetObject("tsbInsert.Image"), System.Drawing.Image)
        Me.tsbInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInsert.Name = "tsbInsert"
        Me.tsbInsert.Size = New System.Drawing.Size(71, 27)
        Me.tsbInsert.Text = "追加(&N)"
        '
        'tsbUpdate
        '
        Me.tsbUpdate.Enabled = False
        Me.tsbUpdate.Image = CType(resources.GetObject("tsbUpdate.Image"), System.Drawing.Image)
        Me.tsbUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdate.Name = "tsbUpdate"
        Me.tsbUpdate.Size = New System.Drawing.Size(71, 27)
        Me.tsbUpdate.Text = "修正(&E)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Enabled = False
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(71, 27)
        Me.tsbDelete.Text = "削除(&D)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'tssbViewOption
        '
        Me.tssbViewOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMonthlyView, Me.tsmiWeeklyView})
        Me.tssbViewOption.Image = CType(resources.GetObject("tssbViewOption.Image"), System.Drawing.Image)
        Me.tssbViewOption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tssbViewOption.Name = "tssbViewOption"
        Me.tssbViewOption.Size = New System.Drawing.Size(82, 27)
        Me.tssbViewOption.Text = "表示(&V)"
        '
        'tsmiMonthlyView
        '
        Me.tsmiMonthlyView.Name = "tsmiMonthlyView"
        Me.tsmiMonthlyView.Size = New System.Drawing.Size(158, 22)
        Me.tsmiMonthlyView.Text = "一カ月表示(&M)"
        '
        'tsmiWeeklyView
        '
        Me.tsmiWeeklyView.Name = "tsmiWeeklyView"
        Me.tsmiWeeklyView.Size = New System.Drawing.Size(158, 22)
        Me.tsmiWeeklyView.Text = "一週間表示(&W)"
        '
        'tslTantou
        '
        Me.tslTantou.Name = "tslTantou"
        Me.tslTantou.Size = New System.Drawing.Size(49, 27)
        Me.tslTantou.Text = "担当者:"
        '
        'tscbTantou
        '
        Me.tscbTantou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbTantou.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscbTantou.Name = "tscbTantou"
        Me.tscbTantou.Size = New System.Drawing.Size(121, 30)
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(70, 27)
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tssbSettingMenu
        '
        Me.tssbSettingMenu.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tssbSettingMenu.AutoToolTip = False
        Me.tssbSettingMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSetting, Me.tsmiHoliday})
        Me.tssbSettingMenu.Image = CType(resources.GetObject("tssbSettingMenu.Image"), System.Drawing.Image)
        Me.tssbSettingMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tssbSettingMenu.Name = "tssbSettingMenu"
        Me.tssbSettingMenu.Size = New System.Drawing.Size(82, 27)
        Me.tssbSettingMenu.Text = "設定(&S)"
        '
        'tsmiSetting
        '
        Me.tsmiSetting.Name = "tsmiSetting"
        Me.tsmiSetting.Size = New System.Drawing.Size(143, 22)
        Me.tsmiSetting.Text = "環境設定(&S)"
        '
        'tsmiHoliday
        '
        Me.tsmiHoliday.Name = "tsmiHoliday"
        Me.tsmiHoliday.Size = New System.Drawing.Size(143, 22)
        Me.tsmiHoliday.Text = "休日設定(&H)"
        '
        'tsbPrint
        '
        Me.tsbPrint.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(69, 27)
        Me.tsbPrint.Text = "印刷(&P)"
        '
        'tInvalidate
        '
        Me.tInvalidate.Interval = 500
        '
        'iconList
        '
        Me.iconList.ImageStream = CType(resources.GetObject("iconList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iconList.TransparentColor = System.Drawing.Color.Transparent
        Me.iconList.Images.SetKeyName(0, "None")
        Me.iconList.Images.SetKeyName(1, "Event")
        Me.iconList.Images.SetKeyName(2, "Contact")
        Me.iconList.Images.SetKeyName(3, "Project")
        Me.iconList.Images.SetKeyName(4, "Schedule")
        '
        'FormSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.sc)
        Me.Controls.Add(Me.ts)
        Me.HideOwner = True
        Me.MinimizeBox = True
        Me.Name = "FormSchedule"
        Me.ShowInTaskbar = True
        Me.Text = "スケジュール一覧"
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel2.ResumeLayout(False)
        Me.sc.ResumeLayout(False)
        CType(Me.dgvOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents dgvOther As System.Windows.Forms.DataGridView
    Private WithEvents msMonth As TelreLin.MonthlySchedule
    Private WithEvents tlOneDay As TelreLin.TimeLine
    Private WithEvents sc As System.Windows.Forms.SplitContainer
    Private WithEvents ts As System.Windows.Forms.ToolStrip
    Private WithEvents wsWeek As TelreLin.WeeklySchedule
    Private WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Private WithEvents tslNow As System.Windows.Forms.ToolStripLabel
    Private WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbInsert As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbUpdate As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tssTantou As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tssbViewOption As System.Windows.Forms.ToolStripSplitButton
    Private WithEvents tsmiMonthlyView As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmiWeeklyView As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tslTantou As System.Windows.Forms.ToolStripLabel
    Private WithEvents tscbTantou As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssbSettingMenu As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmiSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHoliday As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Private WithEvents tInvalidate As System.Windows.Forms.Timer
    Private WithEvents iconList As System.Windows.Forms.ImageList
End Class
