<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditSchedule
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditSchedule))
        Me.chkAllDaySettingMulti = New System.Windows.Forms.CheckBox
        Me.cmbTargetMinuteMulti = New System.Windows.Forms.ComboBox
        Me.cmbTargetHourMulti = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblTargetHour = New System.Windows.Forms.Label
        Me.lblTargetMinute = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.sc = New System.Windows.Forms.SplitContainer
        Me.pDetail = New System.Windows.Forms.Panel
        Me.txtDetail = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.pTantou = New System.Windows.Forms.Panel
        Me.chkSplit = New System.Windows.Forms.CheckBox
        Me.txtTantouNames = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.btnSelectTantou = New System.Windows.Forms.Button
        Me.pPlace = New System.Windows.Forms.Panel
        Me.cmbPlace = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.pCustomer = New System.Windows.Forms.Panel
        Me.txtCustomerName = New System.Windows.Forms.TextBox
        Me.btnSelectCustomer = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.pTargetDate = New System.Windows.Forms.Panel
        Me.btnMultiDate = New System.Windows.Forms.Button
        Me.ctbTargetDate = New Dsr.Controls.CalendarTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbTargetHour = New System.Windows.Forms.ComboBox
        Me.chkAllDaySetting = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbTargetMinute = New System.Windows.Forms.ComboBox
        Me.pTitle = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.pShare = New System.Windows.Forms.Panel
        Me.rdoShareType1 = New System.Windows.Forms.RadioButton
        Me.rdoShareType0 = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.pStatus = New System.Windows.Forms.Panel
        Me.rdoIncompleted = New System.Windows.Forms.RadioButton
        Me.rdoCompleted = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.msc = New MultiSelectableCalendar
        Me.btnSingleDate = New System.Windows.Forms.Button
        Me.ToolStrip1.SuspendLayout()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        Me.pDetail.SuspendLayout()
        Me.pTantou.SuspendLayout()
        Me.pPlace.SuspendLayout()
        Me.pCustomer.SuspendLayout()
        Me.pTargetDate.SuspendLayout()
        Me.pTitle.SuspendLayout()
        Me.pShare.SuspendLayout()
        Me.pStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAllDaySettingMulti
        '
        Me.chkAllDaySettingMulti.AutoSize = True
        Me.chkAllDaySettingMulti.Location = New System.Drawing.Point(145, 230)
        Me.chkAllDaySettingMulti.Name = "chkAllDaySettingMulti"
        Me.chkAllDaySettingMulti.Size = New System.Drawing.Size(48, 16)
        Me.chkAllDaySettingMulti.TabIndex = 6
        Me.chkAllDaySettingMulti.Text = "終日"
        Me.chkAllDaySettingMulti.UseVisualStyleBackColor = True
        '
        'cmbTargetMinuteMulti
        '
        Me.cmbTargetMinuteMulti.FormattingEnabled = True
        Me.cmbTargetMinuteMulti.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.cmbTargetMinuteMulti.Location = New System.Drawing.Point(76, 228)
        Me.cmbTargetMinuteMulti.Name = "cmbTargetMinuteMulti"
        Me.cmbTargetMinuteMulti.Size = New System.Drawing.Size(40, 20)
        Me.cmbTargetMinuteMulti.TabIndex = 4
        '
        'cmbTargetHourMulti
        '
        Me.cmbTargetHourMulti.FormattingEnabled = True
        Me.cmbTargetHourMulti.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbTargetHourMulti.Location = New System.Drawing.Point(7, 228)
        Me.cmbTargetHourMulti.Name = "cmbTargetHourMulti"
        Me.cmbTargetHourMulti.Size = New System.Drawing.Size(40, 20)
        Me.cmbTargetHourMulti.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 15)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "予定日時："
        '
        'lblTargetHour
        '
        Me.lblTargetHour.AutoSize = True
        Me.lblTargetHour.Location = New System.Drawing.Point(53, 232)
        Me.lblTargetHour.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTargetHour.Name = "lblTargetHour"
        Me.lblTargetHour.Size = New System.Drawing.Size(17, 12)
        Me.lblTargetHour.TabIndex = 3
        Me.lblTargetHour.Text = "時"
        '
        'lblTargetMinute
        '
        Me.lblTargetMinute.AutoSize = True
        Me.lblTargetMinute.Location = New System.Drawing.Point(122, 232)
        Me.lblTargetMinute.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTargetMinute.Name = "lblTargetMinute"
        Me.lblTargetMinute.Size = New System.Drawing.Size(17, 12)
        Me.lblTargetMinute.TabIndex = 5
        Me.lblTargetMinute.Text = "分"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(70, 22)
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(71, 22)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(70, 22)
        Me.tsbSave.Text = "保存(&S)"
        '
        'sc
        '
        Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.sc.IsSplitterFixed = True
        Me.sc.Location = New System.Drawing.Point(0, 25)
        Me.sc.Name = "sc"
        '
        'sc.Panel1
        '
        Me.sc.Panel1.Controls.Add(Me.pDetail)
        Me.sc.Panel1.Controls.Add(Me.pTantou)
        Me.sc.Panel1.Controls.Add(Me.pPlace)
        Me.sc.Panel1.Controls.Add(Me.pCustomer)
        Me.sc.Panel1.Controls.Add(Me.pTargetDate)
        Me.sc.Panel1.Controls.Add(Me.pTitle)
        Me.sc.Panel1.Controls.Add(Me.pShare)
        Me.sc.Panel1.Controls.Add(Me.pStatus)
        Me.sc.Panel1.Padding = New System.Windows.Forms.Padding(0, 9, 0, 3)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.Controls.Add(Me.msc)
        Me.sc.Panel2.Controls.Add(Me.btnSingleDate)
        Me.sc.Panel2.Controls.Add(Me.Label10)
        Me.sc.Panel2.Controls.Add(Me.lblTargetMinute)
        Me.sc.Panel2.Controls.Add(Me.cmbTargetMinuteMulti)
        Me.sc.Panel2.Controls.Add(Me.cmbTargetHourMulti)
        Me.sc.Panel2.Controls.Add(Me.lblTargetHour)
        Me.sc.Panel2.Controls.Add(Me.chkAllDaySettingMulti)
        Me.sc.Panel2.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.sc.Size = New System.Drawing.Size(784, 537)
        Me.sc.SplitterDistance = 546
        Me.sc.TabIndex = 1
        '
        'pDetail
        '
        Me.pDetail.Controls.Add(Me.txtDetail)
        Me.pDetail.Controls.Add(Me.Label13)
        Me.pDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pDetail.Location = New System.Drawing.Point(0, 127)
        Me.pDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.pDetail.Name = "pDetail"
        Me.pDetail.Size = New System.Drawing.Size(546, 337)
        Me.pDetail.TabIndex = 4
        '
        'txtDetail
        '
        Me.txtDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetail.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDetail.Location = New System.Drawing.Point(69, 3)
        Me.txtDetail.MaxLength = 15000
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetail.Size = New System.Drawing.Size(467, 331)
        Me.txtDetail.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 6)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 12)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "内容："
        '
        'pTantou
        '
        Me.pTantou.Controls.Add(Me.chkSplit)
        Me.pTantou.Controls.Add(Me.txtTantouNames)
        Me.pTantou.Controls.Add(Me.Label17)
        Me.pTantou.Controls.Add(Me.btnSelectTantou)
        Me.pTantou.Dock = System.Windows.Forms.DockStyle.Top
        Me.pTantou.Location = New System.Drawing.Point(0, 96)
        Me.pTantou.Margin = New System.Windows.Forms.Padding(0)
        Me.pTantou.Name = "pTantou"
        Me.pTantou.Size = New System.Drawing.Size(546, 31)
        Me.pTantou.TabIndex = 3
        '
        'chkSplit
        '
        Me.chkSplit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSplit.AutoSize = True
        Me.chkSplit.Location = New System.Drawing.Point(429, 7)
        Me.chkSplit.Name = "chkSplit"
        Me.chkSplit.Size = New System.Drawing.Size(105, 16)
        Me.chkSplit.TabIndex = 3
        Me.chkSplit.TabStop = False
        Me.chkSplit.Text = "担当者毎に作成"
        Me.chkSplit.UseVisualStyleBackColor = True
        '
        'txtTantouNames
        '
        Me.txtTantouNames.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTantouNames.Location = New System.Drawing.Point(69, 6)
        Me.txtTantouNames.Name = "txtTantouNames"
        Me.txtTantouNames.ReadOnly = True
        Me.txtTantouNames.Size = New System.Drawing.Size(290, 19)
        Me.txtTantouNames.TabIndex = 1
        Me.txtTantouNames.Text = "全員"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 9)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 12)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "担当者："
        '
        'btnSelectTantou
        '
        Me.btnSelectTantou.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectTantou.Location = New System.Drawing.Point(363, 3)
        Me.btnSelectTantou.Name = "btnSelectTantou"
        Me.btnSelectTantou.Size = New System.Drawing.Size(60, 25)
        Me.btnSelectTantou.TabIndex = 2
        Me.btnSelectTantou.TabStop = False
        Me.btnSelectTantou.Text = "選択"
        Me.btnSelectTantou.UseVisualStyleBackColor = True
        '
        'pPlace
        '
        Me.pPlace.Controls.Add(Me.cmbPlace)
        Me.pPlace.Controls.Add(Me.Label14)
        Me.pPlace.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pPlace.Location = New System.Drawing.Point(0, 464)
        Me.pPlace.Margin = New System.Windows.Forms.Padding(0)
        Me.pPlace.Name = "pPlace"
        Me.pPlace.Size = New System.Drawing.Size(546, 26)
        Me.pPlace.TabIndex = 5
        '
        'cmbPlace
        '
        Me.cmbPlace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlace.FormattingEnabled = True
        Me.cmbPlace.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbPlace.Location = New System.Drawing.Point(69, 3)
        Me.cmbPlace.MaxLength = 255
        Me.cmbPlace.Name = "cmbPlace"
        Me.cmbPlace.Size = New System.Drawing.Size(467, 20)
        Me.cmbPlace.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(28, 7)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "場所："
        '
        'pCustomer
        '
        Me.pCustomer.Controls.Add(Me.txtCustomerName)
        Me.pCustomer.Controls.Add(Me.btnSelectCustomer)
        Me.pCustomer.Controls.Add(Me.Label12)
        Me.pCustomer.Dock = System.Windows.Forms.DockStyle.Top
        Me.pCustomer.Location = New System.Drawing.Point(0, 65)
        Me.pCustomer.Margin = New System.Windows.Forms.Padding(0)
        Me.pCustomer.Name = "pCustomer"
        Me.pCustomer.Size = New System.Drawing.Size(546, 31)
        Me.pCustomer.TabIndex = 2
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerName.Location = New System.Drawing.Point(69, 6)
        Me.txtCustomerName.MaxLength = 100
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(290, 19)
        Me.txtCustomerName.TabIndex = 1
        '
        'btnSelectCustomer
        '
        Me.btnSelectCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectCustomer.Location = New System.Drawing.Point(363, 3)
        Me.btnSelectCustomer.Name = "btnSelectCustomer"
        Me.btnSelectCustomer.Size = New System.Drawing.Size(60, 25)
        Me.btnSelectCustomer.TabIndex = 2
        Me.btnSelectCustomer.Text = "選択"
        Me.btnSelectCustomer.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 9)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "お客様："
        '
        'pTargetDate
        '
        Me.pTargetDate.Controls.Add(Me.btnMultiDate)
        Me.pTargetDate.Controls.Add(Me.ctbTargetDate)
        Me.pTargetDate.Controls.Add(Me.Label1)
        Me.pTargetDate.Controls.Add(Me.Label2)
        Me.pTargetDate.Controls.Add(Me.cmbTargetHour)
        Me.pTargetDate.Controls.Add(Me.chkAllDaySetting)
        Me.pTargetDate.Controls.Add(Me.Label3)
        Me.pTargetDate.Controls.Add(Me.cmbTargetMinute)
        Me.pTargetDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.pTargetDate.Location = New System.Drawing.Point(0, 34)
        Me.pTargetDate.Margin = New System.Windows.Forms.Padding(0)
        Me.pTargetDate.Name = "pTargetDate"
        Me.pTargetDate.Size = New System.Drawing.Size(546, 31)
        Me.pTargetDate.TabIndex = 1
        '
        'btnMultiDate
        '
        Me.btnMultiDate.Location = New System.Drawing.Point(390, 3)
        Me.btnMultiDate.Name = "btnMultiDate"
        Me.btnMultiDate.Size = New System.Drawing.Size(111, 25)
        Me.btnMultiDate.TabIndex = 7
        Me.btnMultiDate.Text = "複数予定日へ変更"
        Me.btnMultiDate.UseVisualStyleBackColor = True
        Me.btnMultiDate.Visible = False
        '
        'ctbTargetDate
        '
        Me.ctbTargetDate.CultureType = Dsr.Controls.CalendarTextBox.CultureTypes.Japanese
        Me.ctbTargetDate.DateFormat = "yyyy年MM月dd日"
        Me.ctbTargetDate.Location = New System.Drawing.Point(69, 4)
        Me.ctbTargetDate.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbTargetDate.Name = "ctbTargetDate"
        Me.ctbTargetDate.Size = New System.Drawing.Size(130, 23)
        Me.ctbTargetDate.TabIndex = 1
        Me.ctbTargetDate.Value = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "予定日時："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(310, 9)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "分"
        '
        'cmbTargetHour
        '
        Me.cmbTargetHour.FormattingEnabled = True
        Me.cmbTargetHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbTargetHour.Location = New System.Drawing.Point(205, 5)
        Me.cmbTargetHour.Name = "cmbTargetHour"
        Me.cmbTargetHour.Size = New System.Drawing.Size(35, 20)
        Me.cmbTargetHour.TabIndex = 2
        '
        'chkAllDaySetting
        '
        Me.chkAllDaySetting.AutoSize = True
        Me.chkAllDaySetting.Location = New System.Drawing.Point(333, 7)
        Me.chkAllDaySetting.Name = "chkAllDaySetting"
        Me.chkAllDaySetting.Size = New System.Drawing.Size(48, 16)
        Me.chkAllDaySetting.TabIndex = 6
        Me.chkAllDaySetting.Text = "終日"
        Me.chkAllDaySetting.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(246, 9)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "時"
        '
        'cmbTargetMinute
        '
        Me.cmbTargetMinute.FormattingEnabled = True
        Me.cmbTargetMinute.Items.AddRange(New Object() {"00", "05", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.cmbTargetMinute.Location = New System.Drawing.Point(269, 5)
        Me.cmbTargetMinute.Name = "cmbTargetMinute"
        Me.cmbTargetMinute.Size = New System.Drawing.Size(35, 20)
        Me.cmbTargetMinute.TabIndex = 4
        '
        'pTitle
        '
        Me.pTitle.Controls.Add(Me.Label7)
        Me.pTitle.Controls.Add(Me.txtTitle)
        Me.pTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pTitle.Location = New System.Drawing.Point(0, 9)
        Me.pTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(546, 25)
        Me.pTitle.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "タイトル："
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTitle.Location = New System.Drawing.Point(69, 3)
        Me.txtTitle.MaxLength = 200
        Me.txtTitle.MinimumSize = New System.Drawing.Size(310, 4)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(470, 19)
        Me.txtTitle.TabIndex = 1
        '
        'pShare
        '
        Me.pShare.Controls.Add(Me.rdoShareType1)
        Me.pShare.Controls.Add(Me.rdoShareType0)
        Me.pShare.Controls.Add(Me.Label4)
        Me.pShare.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pShare.Location = New System.Drawing.Point(0, 490)
        Me.pShare.Margin = New System.Windows.Forms.Padding(0)
        Me.pShare.Name = "pShare"
        Me.pShare.Size = New System.Drawing.Size(546, 22)
        Me.pShare.TabIndex = 7
        '
        'rdoShareType1
        '
        Me.rdoShareType1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoShareType1.AutoSize = True
        Me.rdoShareType1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoShareType1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.rdoShareType1.Location = New System.Drawing.Point(128, 3)
        Me.rdoShareType1.Name = "rdoShareType1"
        Me.rdoShareType1.Size = New System.Drawing.Size(65, 16)
        Me.rdoShareType1.TabIndex = 2
        Me.rdoShareType1.Text = "非公開："
        Me.rdoShareType1.UseVisualStyleBackColor = True
        '
        'rdoShareType0
        '
        Me.rdoShareType0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoShareType0.AutoSize = True
        Me.rdoShareType0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoShareType0.Checked = True
        Me.rdoShareType0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.rdoShareType0.Location = New System.Drawing.Point(69, 3)
        Me.rdoShareType0.Name = "rdoShareType0"
        Me.rdoShareType0.Size = New System.Drawing.Size(53, 16)
        Me.rdoShareType0.TabIndex = 1
        Me.rdoShareType0.TabStop = True
        Me.rdoShareType0.Text = "公開："
        Me.rdoShareType0.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "公開設定："
        '
        'pStatus
        '
        Me.pStatus.Controls.Add(Me.rdoIncompleted)
        Me.pStatus.Controls.Add(Me.rdoCompleted)
        Me.pStatus.Controls.Add(Me.Label15)
        Me.pStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pStatus.Location = New System.Drawing.Point(0, 512)
        Me.pStatus.Margin = New System.Windows.Forms.Padding(0)
        Me.pStatus.Name = "pStatus"
        Me.pStatus.Size = New System.Drawing.Size(546, 22)
        Me.pStatus.TabIndex = 6
        '
        'rdoIncompleted
        '
        Me.rdoIncompleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoIncompleted.AutoSize = True
        Me.rdoIncompleted.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoIncompleted.Checked = True
        Me.rdoIncompleted.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.rdoIncompleted.Location = New System.Drawing.Point(116, 3)
        Me.rdoIncompleted.Name = "rdoIncompleted"
        Me.rdoIncompleted.Size = New System.Drawing.Size(41, 16)
        Me.rdoIncompleted.TabIndex = 2
        Me.rdoIncompleted.TabStop = True
        Me.rdoIncompleted.Text = "未："
        Me.rdoIncompleted.UseVisualStyleBackColor = True
        '
        'rdoCompleted
        '
        Me.rdoCompleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoCompleted.AutoSize = True
        Me.rdoCompleted.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdoCompleted.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.rdoCompleted.Location = New System.Drawing.Point(69, 3)
        Me.rdoCompleted.Name = "rdoCompleted"
        Me.rdoCompleted.Size = New System.Drawing.Size(41, 16)
        Me.rdoCompleted.TabIndex = 1
        Me.rdoCompleted.Text = "済："
        Me.rdoCompleted.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(4, 5)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "完了状態："
        '
        'msc
        '
        Me.msc.BackColor = System.Drawing.Color.White
        Me.msc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.msc.Location = New System.Drawing.Point(7, 33)
        Me.msc.MaximumSize = New System.Drawing.Size(220, 189)
        Me.msc.MinimumSize = New System.Drawing.Size(220, 189)
        Me.msc.Name = "msc"
        Me.msc.SelectionMode = MultiSelectableCalendar.SelectMode.Multi
        Me.msc.Size = New System.Drawing.Size(220, 189)
        Me.msc.TabIndex = 1
        Me.msc.TargetMonth = New Date(CType(0, Long))
        '
        'btnSingleDate
        '
        Me.btnSingleDate.Location = New System.Drawing.Point(7, 256)
        Me.btnSingleDate.Name = "btnSingleDate"
        Me.btnSingleDate.Size = New System.Drawing.Size(111, 25)
        Me.btnSingleDate.TabIndex = 7
        Me.btnSingleDate.Text = "単一予定日へ変更"
        Me.btnSingleDate.UseVisualStyleBackColor = True
        '
        'FormEditSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.sc)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "FormEditSchedule"
        Me.Text = "スケジュール－{0}－"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel2.ResumeLayout(False)
        Me.sc.Panel2.PerformLayout()
        Me.sc.ResumeLayout(False)
        Me.pDetail.ResumeLayout(False)
        Me.pDetail.PerformLayout()
        Me.pTantou.ResumeLayout(False)
        Me.pTantou.PerformLayout()
        Me.pPlace.ResumeLayout(False)
        Me.pPlace.PerformLayout()
        Me.pCustomer.ResumeLayout(False)
        Me.pCustomer.PerformLayout()
        Me.pTargetDate.ResumeLayout(False)
        Me.pTargetDate.PerformLayout()
        Me.pTitle.ResumeLayout(False)
        Me.pTitle.PerformLayout()
        Me.pShare.ResumeLayout(False)
        Me.pShare.PerformLayout()
        Me.pStatus.ResumeLayout(False)
        Me.pStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents chkAllDaySettingMulti As System.Windows.Forms.CheckBox
    Private WithEvents cmbTargetMinuteMulti As System.Windows.Forms.ComboBox
    Private WithEvents cmbTargetHourMulti As System.Windows.Forms.ComboBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents lblTargetHour As System.Windows.Forms.Label
    Private WithEvents lblTargetMinute As System.Windows.Forms.Label
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Private WithEvents sc As System.Windows.Forms.SplitContainer
    Private WithEvents pDetail As System.Windows.Forms.Panel
    Private WithEvents txtDetail As System.Windows.Forms.TextBox
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents pPlace As System.Windows.Forms.Panel
    Private WithEvents cmbPlace As System.Windows.Forms.ComboBox
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents pTantou As System.Windows.Forms.Panel
    Private WithEvents chkSplit As System.Windows.Forms.CheckBox
    Private WithEvents txtTantouNames As System.Windows.Forms.TextBox
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents btnSelectTantou As System.Windows.Forms.Button
    Private WithEvents pCustomer As System.Windows.Forms.Panel
    Private WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Private WithEvents btnSelectCustomer As System.Windows.Forms.Button
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents pStatus As System.Windows.Forms.Panel
    Private WithEvents rdoIncompleted As System.Windows.Forms.RadioButton
    Private WithEvents rdoCompleted As System.Windows.Forms.RadioButton
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents pTargetDate As System.Windows.Forms.Panel
    Private WithEvents ctbTargetDate As Dsr.Controls.CalendarTextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents cmbTargetHour As System.Windows.Forms.ComboBox
    Private WithEvents chkAllDaySetting As System.Windows.Forms.CheckBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cmbTargetMinute As System.Windows.Forms.ComboBox
    Private WithEvents pTitle As System.Windows.Forms.Panel
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents txtTitle As System.Windows.Forms.TextBox
    Private WithEvents btnMultiDate As System.Windows.Forms.Button
    Private WithEvents btnSingleDate As System.Windows.Forms.Button
    Private WithEvents msc As MultiSelectableCalendar
    Private WithEvents pShare As System.Windows.Forms.Panel
    Private WithEvents rdoShareType1 As System.Windows.Forms.RadioButton
    Private WithEvents rdoShareType0 As System.Windows.Forms.RadioButton
    Private WithEvents Label4 As System.Windows.Forms.Label

End Class
