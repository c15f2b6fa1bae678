<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogBaseImportData
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlInput = New System.Windows.Forms.Panel
        Me.lblTemplate = New System.Windows.Forms.Label
        Me.btnTemplate = New System.Windows.Forms.Button
        Me.lblFile = New System.Windows.Forms.Label
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.btnReference = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pb = New System.Windows.Forms.ProgressBar
        Me.lblStatus = New System.Windows.Forms.Label
        Me.bwImport = New System.ComponentModel.BackgroundWorker
        Me.pnlInput.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlInput
        '
        Me.pnlInput.Controls.Add(Me.lblTemplate)
        Me.pnlInput.Controls.Add(Me.btnTemplate)
        Me.pnlInput.Controls.Add(Me.lblFile)
        Me.pnlInput.Controls.Add(Me.txtFile)
        Me.pnlInput.Controls.Add(Me.btnReference)
        Me.pnlInput.Controls.Add(Me.btnImport)
        Me.pnlInput.Location = New System.Drawing.Point(0, 0)
        Me.pnlInput.Name = "pnlInput"
        Me.pnlInput.Size = New System.Drawing.Size(464, 130)
        Me.pnlInput.TabIndex = 0
        '
        'lblTemplate
        '
        Me.lblTemplate.Location = New System.Drawing.Point(12, 12)
        Me.lblTemplate.Name = "lblTemplate"
        Me.lblTemplate.Size = New System.Drawing.Size(300, 36)
        Me.lblTemplate.Text = "{0}データ取込用のテンプレート（CSV形式）を出力します。"
        '
        'btnTemplate
        '
        Me.btnTemplate.Location = New System.Drawing.Point(322, 12)
        Me.btnTemplate.Name = "btnTemplate"
        Me.btnTemplate.Size = New System.Drawing.Size(130, 28)
        Me.btnTemplate.TabIndex = 0
        Me.btnTemplate.Text = "テンプレート出力(&T)"
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(12, 62)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Text = "取込ファイル"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(12, 80)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(360, 19)
        Me.txtFile.TabIndex = 1
        '
        'btnReference
        '
        Me.btnReference.Location = New System.Drawing.Point(378, 78)
        Me.btnReference.Name = "btnReference"
        Me.btnReference.Size = New System.Drawing.Size(74, 23)
        Me.btnReference.TabIndex = 2
        Me.btnReference.Text = "参照(&R)..."
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(322, 102)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(130, 26)
        Me.btnImport.TabIndex = 3
        Me.btnImport.Text = "取込実行(&I)"
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(12, 156)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(440, 18)
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(12, 136)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(440, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(362, 184)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "閉じる(&X)"
        '
        'bwImport
        '
        Me.bwImport.WorkerReportsProgress = True
        '
        'DialogBaseImportData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(464, 220)
        Me.Controls.Add(Me.pnlInput)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pb)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogBaseImportData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "{0}データ取込"
        Me.pnlInput.ResumeLayout(False)
        Me.pnlInput.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlInput As System.Windows.Forms.Panel
    Friend WithEvents lblTemplate As System.Windows.Forms.Label
    Friend WithEvents btnTemplate As System.Windows.Forms.Button
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnReference As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Protected WithEvents bwImport As System.ComponentModel.BackgroundWorker
End Class
