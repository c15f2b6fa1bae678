<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditMasterCommon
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

    'メモ: 以下のプロシージャは、Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditMasterCommon))
    Me.tsMenu = New System.Windows.Forms.ToolStrip
    Me.tsbExit = New System.Windows.Forms.ToolStripButton
    Me.tsbDelete = New System.Windows.Forms.ToolStripButton
    Me.tsbSave = New System.Windows.Forms.ToolStripButton
    Me.Label1 = New System.Windows.Forms.Label
    Me.txtCode = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.txtName = New System.Windows.Forms.TextBox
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
    Me.tsMenu.Size = New System.Drawing.Size(304, 32)
    Me.tsMenu.TabIndex = 0
    Me.tsMenu.Text = "ToolStrip1"
    '
    'tsbExit
    '
    Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
    Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbExit.Name = "tsbExit"
    Me.tsbExit.Size = New System.Drawing.Size(70, 29)
    Me.tsbExit.Text = "戻る(&X)"
    Me.tsbExit.ToolTipText = "画面を閉じて一覧画面に戻ります。"
    '
    'tsbDelete
    '
    Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
    Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbDelete.Name = "tsbDelete"
    Me.tsbDelete.Size = New System.Drawing.Size(71, 29)
    Me.tsbDelete.Text = "削除(&D)"
    Me.tsbDelete.Visible = False
    '
    'tsbSave
    '
    Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
    Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbSave.Name = "tsbSave"
    Me.tsbSave.Size = New System.Drawing.Size(70, 29)
    Me.tsbSave.Text = "保存(&S)"
    Me.tsbSave.ToolTipText = "現在のデータを保存して一覧画面に戻ります。"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(33, 72)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(38, 12)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "コード："
    '
    'txtCode
    '
    Me.txtCode.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.txtCode.Location = New System.Drawing.Point(71, 69)
    Me.txtCode.MaxLength = 10
    Me.txtCode.Name = "txtCode"
    Me.txtCode.Size = New System.Drawing.Size(200, 19)
    Me.txtCode.TabIndex = 2
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(36, 118)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(35, 12)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "名称："
    '
    'txtName
    '
    Me.txtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.txtName.Location = New System.Drawing.Point(71, 115)
    Me.txtName.MaxLength = 20
    Me.txtName.Name = "txtName"
    Me.txtName.Size = New System.Drawing.Size(200, 19)
    Me.txtName.TabIndex = 4
    '
    'FormEditMasterCommon
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.CheckChanged = True
    Me.ClientSize = New System.Drawing.Size(304, 202)
    Me.Controls.Add(Me.txtName)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.txtCode)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.tsMenu)
    Me.MaximizeBox = False
    Me.Name = "FormEditMasterCommon"
    Me.Text = "{0}マスター －{1}－"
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
  Friend WithEvents txtCode As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtName As System.Windows.Forms.TextBox
End Class
