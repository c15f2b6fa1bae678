<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DayCell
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
        Me.components = New System.ComponentModel.Container()
        Me.detailToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.bodyPanel = New TelreLin.DoubleBufferedPanel()
        Me.headPanel = New TelreLin.DoubleBufferedPanel()
        Me.infoLabel = New System.Windows.Forms.Label()
        Me.dayLabel = New System.Windows.Forms.Label()
        Me.headPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'detailToolTip
        '
        Me.detailToolTip.AutoPopDelay = 10000
        Me.detailToolTip.InitialDelay = 500
        Me.detailToolTip.ReshowDelay = 100
        '
        'bodyPanel
        '
        Me.bodyPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bodyPanel.Location = New System.Drawing.Point(0, 21)
        Me.bodyPanel.Name = "bodyPanel"
        Me.bodyPanel.Size = New System.Drawing.Size(150, 129)
        Me.bodyPanel.TabIndex = 0
        '
        'headPanel
        '
        Me.headPanel.Controls.Add(Me.infoLabel)
        Me.headPanel.Controls.Add(Me.dayLabel)
        Me.headPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.headPanel.Location = New System.Drawing.Point(0, 0)
        Me.headPanel.Name = "headPanel"
        Me.headPanel.Size = New System.Drawing.Size(150, 21)
        Me.headPanel.TabIndex = 0
        '
        'infoLabel
        '
        Me.infoLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.infoLabel.AutoEllipsis = True
        Me.infoLabel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.infoLabel.Location = New System.Drawing.Point(24, 1)
        Me.infoLabel.Margin = New System.Windows.Forms.Padding(3)
        Me.infoLabel.Name = "infoLabel"
        Me.infoLabel.Size = New System.Drawing.Size(123, 19)
        Me.infoLabel.TabIndex = 0
        Me.infoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dayLabel
        '
        Me.dayLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dayLabel.Location = New System.Drawing.Point(3, 1)
        Me.dayLabel.Margin = New System.Windows.Forms.Padding(3)
        Me.dayLabel.Name = "dayLabel"
        Me.dayLabel.Size = New System.Drawing.Size(18, 19)
        Me.dayLabel.TabIndex = 0
        Me.dayLabel.Text = "01"
        Me.dayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DayCell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.bodyPanel)
        Me.Controls.Add(Me.headPanel)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DayCell"
        Me.headPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents dayLabel As System.Windows.Forms.Label
    Private WithEvents infoLabel As System.Windows.Forms.Label
    Private WithEvents bodyPanel As DoubleBufferedPanel
    Private WithEvents headPanel As DoubleBufferedPanel
    Friend WithEvents detailToolTip As System.Windows.Forms.ToolTip

End Class
