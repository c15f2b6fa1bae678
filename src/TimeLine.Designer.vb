<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeLine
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
        Me.timeLabel = New System.Windows.Forms.Label()
        Me.statusLabel = New System.Windows.Forms.Label()
        Me.detailLabel = New System.Windows.Forms.Label()
        Me.dateLabel = New System.Windows.Forms.Label()
        Me.bodyPanel = New TelreLin.DoubleBufferedPanel()
        Me.SuspendLayout()
        '
        'timeLabel
        '
        Me.timeLabel.BackColor = System.Drawing.Color.White
        Me.timeLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.timeLabel.Location = New System.Drawing.Point(1, 21)
        Me.timeLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.timeLabel.Name = "timeLabel"
        Me.timeLabel.Size = New System.Drawing.Size(40, 19)
        Me.timeLabel.TabIndex = 0
        Me.timeLabel.Text = "時刻"
        Me.timeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'statusLabel
        '
        Me.statusLabel.BackColor = System.Drawing.Color.White
        Me.statusLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.statusLabel.Location = New System.Drawing.Point(42, 21)
        Me.statusLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.statusLabel.Name = "statusLabel"
        Me.statusLabel.Size = New System.Drawing.Size(25, 19)
        Me.statusLabel.TabIndex = 0
        Me.statusLabel.Text = "済"
        Me.statusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'detailLabel
        '
        Me.detailLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.detailLabel.BackColor = System.Drawing.Color.White
        Me.detailLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.detailLabel.Location = New System.Drawing.Point(68, 21)
        Me.detailLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.detailLabel.Name = "detailLabel"
        Me.detailLabel.Size = New System.Drawing.Size(231, 19)
        Me.detailLabel.TabIndex = 0
        Me.detailLabel.Text = "内容"
        Me.detailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dateLabel
        '
        Me.dateLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dateLabel.BackColor = System.Drawing.Color.White
        Me.dateLabel.Location = New System.Drawing.Point(1, 1)
        Me.dateLabel.Margin = New System.Windows.Forms.Padding(1)
        Me.dateLabel.Name = "dateLabel"
        Me.dateLabel.Size = New System.Drawing.Size(298, 19)
        Me.dateLabel.TabIndex = 0
        Me.dateLabel.Text = "2013/04/01 のスケジュール"
        Me.dateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bodyPanel
        '
        Me.bodyPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.bodyPanel.AutoScroll = True
        Me.bodyPanel.Location = New System.Drawing.Point(0, 40)
        Me.bodyPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.bodyPanel.Name = "bodyPanel"
        Me.bodyPanel.Size = New System.Drawing.Size(300, 260)
        Me.bodyPanel.TabIndex = 0
        '
        'TimeLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.detailLabel)
        Me.Controls.Add(Me.dateLabel)
        Me.Controls.Add(Me.statusLabel)
        Me.Controls.Add(Me.timeLabel)
        Me.Controls.Add(Me.bodyPanel)
        Me.DoubleBuffered = True
        Me.Name = "TimeLine"
        Me.Size = New System.Drawing.Size(300, 300)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents bodyPanel As DoubleBufferedPanel
    Private WithEvents timeLabel As System.Windows.Forms.Label
    Private WithEvents statusLabel As System.Windows.Forms.Label
    Private WithEvents detailLabel As System.Windows.Forms.Label
    Private WithEvents dateLabel As System.Windows.Forms.Label

End Class
