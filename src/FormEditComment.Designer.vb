<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditComment
    Inherits TelreLin.BaseForm

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditComment))
        Me.lblFromTo = New System.Windows.Forms.Label()
        Me.chkStatus = New System.Windows.Forms.CheckBox()
        Me.txtDetail = New System.Windows.Forms.TextBox()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.txtCheckDate = New System.Windows.Forms.TextBox()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFromTo
        '
        Me.lblFromTo.AutoSize = True
        Me.lblFromTo.Location = New System.Drawing.Point(10, 36)
        Me.lblFromTo.Name = "lblFromTo"
        Me.lblFromTo.Size = New System.Drawing.Size(152, 12)
        Me.lblFromTo.TabIndex = 0
        Me.lblFromTo.Text = "ユーザー：{0}からのコメントです。"
        '
        'chkStatus
        '
        Me.chkStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkStatus.AutoSize = True
        Me.chkStatus.Location = New System.Drawing.Point(12, 413)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Size = New System.Drawing.Size(66, 16)
        Me.chkStatus.TabIndex = 1
        Me.chkStatus.Text = "確認済："
        Me.chkStatus.UseVisualStyleBackColor = True
        '
        'txtDetail
        '
        Me.txtDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetail.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDetail.Location = New System.Drawing.Point(12, 57)
        Me.txtDetail.MaxLength = 15000
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.Size = New System.Drawing.Size(600, 348)
        Me.txtDetail.TabIndex = 2
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(624, 32)
        Me.tsMenu.TabIndex = 4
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
        'txtCheckDate
        '
        Me.txtCheckDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCheckDate.Location = New System.Drawing.Point(78, 410)
        Me.txtCheckDate.Name = "txtCheckDate"
        Me.txtCheckDate.ReadOnly = True
        Me.txtCheckDate.Size = New System.Drawing.Size(120, 19)
        Me.txtCheckDate.TabIndex = 5
        Me.txtCheckDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FormEditComment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(624, 442)
        Me.Controls.Add(Me.txtCheckDate)
        Me.Controls.Add(Me.tsMenu)
        Me.Controls.Add(Me.txtDetail)
        Me.Controls.Add(Me.chkStatus)
        Me.Controls.Add(Me.lblFromTo)
        Me.MinimumSize = New System.Drawing.Size(480, 360)
        Me.Name = "FormEditComment"
        Me.Text = "コメント"
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFromTo As System.Windows.Forms.Label
    Friend WithEvents chkStatus As System.Windows.Forms.CheckBox
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCheckDate As System.Windows.Forms.TextBox
End Class
