<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeRow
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.statusCheckBox = New System.Windows.Forms.CheckBox
        Me.timeLabel = New NoCopyLabel
        Me.customerNameLabel = New NoCopyLabel
        Me.titleLabel = New NoCopyLabel
        Me.detailLabel = New NoCopyLabel
        Me.detailPanel = New System.Windows.Forms.Panel
        Me.statusPanel = New System.Windows.Forms.Panel
        Me.ttHint = New System.Windows.Forms.ToolTip(Me.components)
        Me.detailPanel.SuspendLayout()
        Me.statusPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'statusCheckBox
        '
        Me.statusCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.statusCheckBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.statusCheckBox.Location = New System.Drawing.Point(0, 0)
        Me.statusCheckBox.Margin = New System.Windows.Forms.Padding(0)
        Me.statusCheckBox.Name = "statusCheckBox"
        Me.statusCheckBox.Size = New System.Drawing.Size(25, 45)
        Me.statusCheckBox.TabIndex = 0
        Me.statusCheckBox.UseVisualStyleBackColor = False
        '
        'timeLabel
        '
        Me.timeLabel.AutoSize = True
        Me.timeLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.timeLabel.Location = New System.Drawing.Point(0, 3)
        Me.timeLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.timeLabel.Name = "timeLabel"
        Me.timeLabel.Size = New System.Drawing.Size(35, 12)
        Me.timeLabel.TabIndex = 1
        Me.timeLabel.Text = "99:99"
        '
        'customerNameLabel
        '
        Me.customerNameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.customerNameLabel.AutoEllipsis = True
        Me.customerNameLabel.Location = New System.Drawing.Point(39, 3)
        Me.customerNameLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.customerNameLabel.Name = "customerNameLabel"
        Me.customerNameLabel.Size = New System.Drawing.Size(185, 12)
        Me.customerNameLabel.TabIndex = 1
        Me.customerNameLabel.Text = "サンプル商事"
        '
        'titleLabel
        '
        Me.titleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.titleLabel.AutoEllipsis = True
        Me.titleLabel.Location = New System.Drawing.Point(0, 17)
        Me.titleLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.titleLabel.Name = "titleLabel"
        Me.titleLabel.Size = New System.Drawing.Size(224, 12)
        Me.titleLabel.TabIndex = 1
        Me.titleLabel.Text = "[全員] 先月の顧客マネージャー２BUSINESSの見積もりについて" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'detailLabel
        '
        Me.detailLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.detailLabel.AutoEllipsis = True
        Me.detailLabel.Location = New System.Drawing.Point(0, 31)
        Me.detailLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.detailLabel.Name = "detailLabel"
        Me.detailLabel.Size = New System.Drawing.Size(224, 12)
        Me.detailLabel.TabIndex = 1
        Me.detailLabel.Text = "株式会社×××××の○○○様へ、先月の顧客マネージャー２BUSINESSの見積の件についてご連絡をする。" & _
            ""
        '
        'detailPanel
        '
        Me.detailPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.detailPanel.BackColor = System.Drawing.Color.White
        Me.detailPanel.Controls.Add(Me.timeLabel)
        Me.detailPanel.Controls.Add(Me.titleLabel)
        Me.detailPanel.Controls.Add(Me.detailLabel)
        Me.detailPanel.Controls.Add(Me.customerNameLabel)
        Me.detailPanel.Location = New System.Drawing.Point(26, 0)
        Me.detailPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.detailPanel.Name = "detailPanel"
        Me.detailPanel.Size = New System.Drawing.Size(224, 45)
        Me.detailPanel.TabIndex = 2
        '
        'statusPanel
        '
        Me.statusPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.statusPanel.BackColor = System.Drawing.Color.White
        Me.statusPanel.Controls.Add(Me.statusCheckBox)
        Me.statusPanel.Location = New System.Drawing.Point(0, 0)
        Me.statusPanel.Name = "statusPanel"
        Me.statusPanel.Size = New System.Drawing.Size(25, 45)
        Me.statusPanel.TabIndex = 2
        '
        'ttHint
        '
        '
        'TimeRow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.detailPanel)
        Me.Controls.Add(Me.statusPanel)
        Me.DoubleBuffered = True
        Me.Name = "TimeRow"
        Me.Size = New System.Drawing.Size(250, 45)
        Me.detailPanel.ResumeLayout(False)
        Me.detailPanel.PerformLayout()
        Me.statusPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents statusCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents timeLabel As NoCopyLabel
    Private WithEvents customerNameLabel As NoCopyLabel
    Private WithEvents titleLabel As NoCopyLabel
    Private WithEvents detailLabel As NoCopyLabel
    Private WithEvents detailPanel As System.Windows.Forms.Panel
    Private WithEvents statusPanel As System.Windows.Forms.Panel
    Friend WithEvents ttHint As System.Windows.Forms.ToolTip

End Class
