<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogPrint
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
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton
        Me.tssSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrev = New System.Windows.Forms.ToolStripButton
        Me.tslPage = New System.Windows.Forms.ToolStripLabel
        Me.tsbNext = New System.Windows.Forms.ToolStripButton
        Me.tssSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbZoomIn = New System.Windows.Forms.ToolStripButton
        Me.tsbZoomOut = New System.Windows.Forms.ToolStripButton
        Me.tsbClose = New System.Windows.Forms.ToolStripButton
        Me.pnlPreview = New System.Windows.Forms.Panel
        Me.pbPage = New System.Windows.Forms.PictureBox
        Me.pdReport = New System.Drawing.Printing.PrintDocument
        Me.tsMenu.SuspendLayout()
        Me.pnlPreview.SuspendLayout()
        CType(Me.pbPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenu
        '
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrint, Me.tssSeparator1, Me.tsbPrev, Me.tslPage, Me.tsbNext, Me.tssSeparator2, Me.tsbZoomIn, Me.tsbZoomOut, Me.tsbClose})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(784, 25)
        Me.tsMenu.TabIndex = 0
        '
        'tsbPrint
        '
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Text = "印刷(&P)"
        '
        'tssSeparator1
        '
        Me.tssSeparator1.Name = "tssSeparator1"
        '
        'tsbPrev
        '
        Me.tsbPrev.Name = "tsbPrev"
        Me.tsbPrev.Text = "前のページ"
        '
        'tslPage
        '
        Me.tslPage.Name = "tslPage"
        Me.tslPage.Text = "0 / 0 ページ"
        '
        'tsbNext
        '
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Text = "次のページ"
        '
        'tssSeparator2
        '
        Me.tssSeparator2.Name = "tssSeparator2"
        '
        'tsbZoomIn
        '
        Me.tsbZoomIn.Name = "tsbZoomIn"
        Me.tsbZoomIn.Text = "拡大"
        '
        'tsbZoomOut
        '
        Me.tsbZoomOut.Name = "tsbZoomOut"
        Me.tsbZoomOut.Text = "縮小"
        '
        'tsbClose
        '
        Me.tsbClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Text = "閉じる(&C)"
        '
        'pnlPreview
        '
        Me.pnlPreview.AutoScroll = True
        Me.pnlPreview.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.pnlPreview.Controls.Add(Me.pbPage)
        Me.pnlPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPreview.Location = New System.Drawing.Point(0, 25)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Size = New System.Drawing.Size(784, 637)
        Me.pnlPreview.TabIndex = 1
        '
        'pbPage
        '
        Me.pbPage.BackColor = System.Drawing.Color.White
        Me.pbPage.Location = New System.Drawing.Point(10, 10)
        Me.pbPage.Name = "pbPage"
        Me.pbPage.Size = New System.Drawing.Size(794, 1123)
        Me.pbPage.TabIndex = 0
        Me.pbPage.TabStop = False
        '
        'DialogPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(784, 662)
        Me.Controls.Add(Me.pnlPreview)
        Me.Controls.Add(Me.tsMenu)
        Me.MinimizeBox = False
        Me.Name = "DialogPrint"
        Me.Text = "印刷プレビュー"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.pnlPreview.ResumeLayout(False)
        CType(Me.pbPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlPreview As System.Windows.Forms.Panel
    Friend WithEvents pbPage As System.Windows.Forms.PictureBox
    Friend WithEvents pdReport As System.Drawing.Printing.PrintDocument
End Class
