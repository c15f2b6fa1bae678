<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAttachment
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
        Me.components = New System.ComponentModel.Container
        Me.lv = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRename = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiViewList = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.lblDragAndDrop = New System.Windows.Forms.Label
        Me.ill = New System.Windows.Forms.ImageList(Me.components)
        Me.ils = New System.Windows.Forms.ImageList(Me.components)
        Me.lv.SuspendLayout()
        Me.cmsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lv
        '
        Me.lv.AllowDrop = True
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lv.ContextMenuStrip = Me.cmsMenu
        Me.lv.Controls.Add(Me.lblDragAndDrop)
        Me.lv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv.LargeImageList = Me.ill
        Me.lv.Location = New System.Drawing.Point(0, 0)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(410, 94)
        Me.lv.SmallImageList = Me.ils
        Me.lv.TabIndex = 20
        Me.lv.UseCompatibleStateImageBehavior = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ファイル名"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ファイルパス"
        '
        'cmsMenu
        '
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOpen, Me.tsmiRemove, Me.tsmiRename, Me.ToolStripSeparator1, Me.tsmiViewList, Me.tsmiViewIcon})
        Me.cmsMenu.Name = "ContextMenuStrip1"
        Me.cmsMenu.Size = New System.Drawing.Size(167, 120)
        '
        'tsmiOpen
        '
        Me.tsmiOpen.Name = "tsmiOpen"
        Me.tsmiOpen.Size = New System.Drawing.Size(166, 22)
        Me.tsmiOpen.Text = "開く(&O)"
        '
        'tsmiRemove
        '
        Me.tsmiRemove.Name = "tsmiRemove"
        Me.tsmiRemove.Size = New System.Drawing.Size(166, 22)
        Me.tsmiRemove.Text = "一覧から消去(&R)"
        '
        'tsmiRename
        '
        Me.tsmiRename.Name = "tsmiRename"
        Me.tsmiRename.Size = New System.Drawing.Size(166, 22)
        Me.tsmiRename.Text = "名前の変更(&M)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(163, 6)
        '
        'tsmiViewList
        '
        Me.tsmiViewList.Name = "tsmiViewList"
        Me.tsmiViewList.Size = New System.Drawing.Size(166, 22)
        Me.tsmiViewList.Tag = "0"
        Me.tsmiViewList.Text = "リスト表示(&L)"
        '
        'tsmiViewIcon
        '
        Me.tsmiViewIcon.Checked = True
        Me.tsmiViewIcon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiViewIcon.Name = "tsmiViewIcon"
        Me.tsmiViewIcon.Size = New System.Drawing.Size(166, 22)
        Me.tsmiViewIcon.Tag = "1"
        Me.tsmiViewIcon.Text = "アイコン表示(&I)"
        '
        'lblDragAndDrop
        '
        Me.lblDragAndDrop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDragAndDrop.AutoSize = True
        Me.lblDragAndDrop.BackColor = System.Drawing.Color.Transparent
        Me.lblDragAndDrop.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDragAndDrop.Location = New System.Drawing.Point(77, 39)
        Me.lblDragAndDrop.Name = "lblDragAndDrop"
        Me.lblDragAndDrop.Size = New System.Drawing.Size(252, 12)
        Me.lblDragAndDrop.TabIndex = 40
        Me.lblDragAndDrop.Text = "ドラッグ＆ドロップでファイルやフォルダを追加できます。"
        '
        'ill
        '
        Me.ill.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ill.ImageSize = New System.Drawing.Size(32, 32)
        Me.ill.TransparentColor = System.Drawing.Color.Transparent
        '
        'ils
        '
        Me.ils.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ils.ImageSize = New System.Drawing.Size(16, 16)
        Me.ils.TransparentColor = System.Drawing.Color.Transparent
        '
        'ucAttachment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lv)
        Me.Name = "ucAttachment"
        Me.Size = New System.Drawing.Size(410, 94)
        Me.lv.ResumeLayout(False)
        Me.lv.PerformLayout()
        Me.cmsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lblDragAndDrop As System.Windows.Forms.Label
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiViewList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ils As System.Windows.Forms.ImageList
    Friend WithEvents ill As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader

End Class
