<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditMasterContactFolder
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
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditMasterContactFolder))
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdoShareType2 = New System.Windows.Forms.RadioButton
        Me.lblShareType = New System.Windows.Forms.Label
        Me.rdoShareType1 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ltbCode = New Fensavex.Controls.LimitedTextBox
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(344, 32)
        Me.tsMenu.TabIndex = 1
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
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "コード："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoShareType2
        '
        Me.rdoShareType2.AutoSize = True
        Me.rdoShareType2.Location = New System.Drawing.Point(109, 62)
        Me.rdoShareType2.Name = "rdoShareType2"
        Me.rdoShareType2.Size = New System.Drawing.Size(47, 16)
        Me.rdoShareType2.TabIndex = 8
        Me.rdoShareType2.Text = "専用"
        Me.rdoShareType2.UseVisualStyleBackColor = True
        '
        'lblShareType
        '
        Me.lblShareType.AutoSize = True
        Me.lblShareType.Location = New System.Drawing.Point(68, 94)
        Me.lblShareType.Name = "lblShareType"
        Me.lblShareType.Size = New System.Drawing.Size(12, 12)
        Me.lblShareType.TabIndex = 9
        Me.lblShareType.Text = "S"
        '
        'rdoShareType1
        '
        Me.rdoShareType1.AutoSize = True
        Me.rdoShareType1.Location = New System.Drawing.Point(62, 62)
        Me.rdoShareType1.Name = "rdoShareType1"
        Me.rdoShareType1.Size = New System.Drawing.Size(47, 16)
        Me.rdoShareType1.TabIndex = 4
        Me.rdoShareType1.Text = "共通"
        Me.rdoShareType1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "名称："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtName.Location = New System.Drawing.Point(68, 121)
        Me.txtName.MaxLength = 20
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(239, 19)
        Me.txtName.TabIndex = 12
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(156, 64)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(164, 12)
        Me.lblMessage.TabIndex = 10
        Me.lblMessage.Text = "種類は変更することができません。"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "種類："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ltbCode
        '
        Me.ltbCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbCode.InputTextType = Fensavex.Controls.LimitedTextBox.TextType.整数
        Me.ltbCode.Location = New System.Drawing.Point(86, 91)
        Me.ltbCode.ManualPattern = "0123456789"
        Me.ltbCode.MaxLength = 6
        Me.ltbCode.MaxValue = 999999
        Me.ltbCode.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbCode.MinValue = 0
        Me.ltbCode.Name = "ltbCode"
        Me.ltbCode.Size = New System.Drawing.Size(101, 19)
        Me.ltbCode.TabIndex = 11
        '
        'FormEditMasterContactFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(344, 202)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rdoShareType2)
        Me.Controls.Add(Me.lblShareType)
        Me.Controls.Add(Me.rdoShareType1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ltbCode)
        Me.Controls.Add(Me.tsMenu)
        Me.MaximizeBox = False
        Me.Name = "FormEditMasterContactFolder"
        Me.Text = "対応履歴－フォルダ編集"
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoShareType2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblShareType As System.Windows.Forms.Label
    Friend WithEvents rdoShareType1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ltbCode As Fensavex.Controls.LimitedTextBox
End Class
