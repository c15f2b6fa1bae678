<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditMasterUser
    Inherits BaseForm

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
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditMasterUser))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.ltbUserCode = New Fensavex.Controls.LimitedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUserKana = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLoginId = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLoginPassword = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.gbPermission = New System.Windows.Forms.GroupBox
        Me.chkPermission1 = New System.Windows.Forms.CheckBox
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.pMain = New System.Windows.Forms.Panel
        Me.pPermission = New System.Windows.Forms.Panel
        Me.gbPermission.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.pMain.SuspendLayout()
        Me.pPermission.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ユーザーコード："
        '
        'txtUserName
        '
        Me.txtUserName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUserName.Location = New System.Drawing.Point(109, 33)
        Me.txtUserName.MaxLength = 50
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(200, 19)
        Me.txtUserName.TabIndex = 4
        '
        'ltbUserCode
        '
        Me.ltbUserCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbUserCode.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.Integer
        Me.ltbUserCode.Location = New System.Drawing.Point(109, 3)
        Me.ltbUserCode.ManualPattern = "0123456789"
        Me.ltbUserCode.MaxLength = 10
        Me.ltbUserCode.MaxValue = 32767
        Me.ltbUserCode.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbUserCode.MinValue = -32768
        Me.ltbUserCode.Name = "ltbUserCode"
        Me.ltbUserCode.Size = New System.Drawing.Size(100, 19)
        Me.ltbUserCode.TabIndex = 2
        Me.ltbUserCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ユーザー名："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(61, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "ﾌﾘｶﾞﾅ："
        '
        'txtUserKana
        '
        Me.txtUserKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtUserKana.Location = New System.Drawing.Point(109, 63)
        Me.txtUserKana.MaxLength = 50
        Me.txtUserKana.Name = "txtUserKana"
        Me.txtUserKana.Size = New System.Drawing.Size(200, 19)
        Me.txtUserKana.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(45, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "ログインID："
        '
        'txtLoginId
        '
        Me.txtLoginId.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLoginId.Location = New System.Drawing.Point(109, 123)
        Me.txtLoginId.MaxLength = 30
        Me.txtLoginId.Name = "txtLoginId"
        Me.txtLoginId.Size = New System.Drawing.Size(200, 19)
        Me.txtLoginId.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "ログインパスワード："
        '
        'txtLoginPassword
        '
        Me.txtLoginPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLoginPassword.Location = New System.Drawing.Point(109, 153)
        Me.txtLoginPassword.MaxLength = 30
        Me.txtLoginPassword.Name = "txtLoginPassword"
        Me.txtLoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLoginPassword.Size = New System.Drawing.Size(200, 19)
        Me.txtLoginPassword.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "メールアドレス："
        '
        'txtMail
        '
        Me.txtMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMail.Location = New System.Drawing.Point(109, 93)
        Me.txtMail.MaxLength = 100
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(226, 19)
        Me.txtMail.TabIndex = 8
        '
        'gbPermission
        '
        Me.gbPermission.Controls.Add(Me.chkPermission1)
        Me.gbPermission.Location = New System.Drawing.Point(12, 3)
        Me.gbPermission.Name = "gbPermission"
        Me.gbPermission.Size = New System.Drawing.Size(320, 70)
        Me.gbPermission.TabIndex = 13
        Me.gbPermission.TabStop = False
        Me.gbPermission.Text = "権限"
        '
        'chkPermission1
        '
        Me.chkPermission1.AutoSize = True
        Me.chkPermission1.Location = New System.Drawing.Point(20, 30)
        Me.chkPermission1.Name = "chkPermission1"
        Me.chkPermission1.Size = New System.Drawing.Size(140, 16)
        Me.chkPermission1.TabIndex = 0
        Me.chkPermission1.Text = "購買一覧での集計機能"
        Me.chkPermission1.UseVisualStyleBackColor = True
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(361, 32)
        Me.tsMenu.TabIndex = 0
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
        Me.tsbExit.ToolTipText = "画面を閉じて一覧画面に戻ります。"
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
        Me.tsbSave.ToolTipText = "現在のデータを保存して一覧画面に戻ります。"
        '
        'pMain
        '
        Me.pMain.Controls.Add(Me.ltbUserCode)
        Me.pMain.Controls.Add(Me.Label1)
        Me.pMain.Controls.Add(Me.Label2)
        Me.pMain.Controls.Add(Me.txtLoginPassword)
        Me.pMain.Controls.Add(Me.txtUserName)
        Me.pMain.Controls.Add(Me.Label5)
        Me.pMain.Controls.Add(Me.Label3)
        Me.pMain.Controls.Add(Me.txtLoginId)
        Me.pMain.Controls.Add(Me.txtUserKana)
        Me.pMain.Controls.Add(Me.Label4)
        Me.pMain.Controls.Add(Me.Label6)
        Me.pMain.Controls.Add(Me.txtMail)
        Me.pMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pMain.Location = New System.Drawing.Point(0, 32)
        Me.pMain.Name = "pMain"
        Me.pMain.Size = New System.Drawing.Size(361, 179)
        Me.pMain.TabIndex = 14
        '
        'pPermission
        '
        Me.pPermission.Controls.Add(Me.gbPermission)
        Me.pPermission.Dock = System.Windows.Forms.DockStyle.Top
        Me.pPermission.Location = New System.Drawing.Point(0, 211)
        Me.pPermission.Name = "pPermission"
        Me.pPermission.Size = New System.Drawing.Size(361, 79)
        Me.pPermission.TabIndex = 15
        '
        'FormEditMasterUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(378, 222)
        Me.Controls.Add(Me.pPermission)
        Me.Controls.Add(Me.pMain)
        Me.Controls.Add(Me.tsMenu)
        Me.MinimumSize = New System.Drawing.Size(360, 240)
        Me.Name = "FormEditMasterUser"
        Me.Text = "ユーザーマスター編集"
        Me.gbPermission.ResumeLayout(False)
        Me.gbPermission.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.pMain.ResumeLayout(False)
        Me.pMain.PerformLayout()
        Me.pPermission.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents ltbUserCode As Fensavex.Controls.LimitedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUserKana As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLoginId As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents gbPermission As System.Windows.Forms.GroupBox
    Friend WithEvents chkPermission1 As System.Windows.Forms.CheckBox
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents pMain As System.Windows.Forms.Panel
    Friend WithEvents pPermission As System.Windows.Forms.Panel

End Class
