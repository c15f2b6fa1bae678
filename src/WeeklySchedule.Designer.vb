<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeeklySchedule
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
        Me.invalidateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain = New TelreLin.DoubleBufferedPanel()
        Me.dbtlp = New TelreLin.DoubleBufferedTableLayoutPanel()
        Me.pnlHeader = New TelreLin.DoubleBufferedPanel()
        Me.dbtlpHeader = New TelreLin.DoubleBufferedTableLayoutPanel()
        Me.dayLabel6 = New System.Windows.Forms.Label()
        Me.dayLabel5 = New System.Windows.Forms.Label()
        Me.dayLabel4 = New System.Windows.Forms.Label()
        Me.dayLabel3 = New System.Windows.Forms.Label()
        Me.dayLabel2 = New System.Windows.Forms.Label()
        Me.dayLabel1 = New System.Windows.Forms.Label()
        Me.dayLabel0 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlMain.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.dbtlpHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'invalidateTimer
        '
        Me.invalidateTimer.Interval = 250
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Controls.Add(Me.dbtlp)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 22)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(798, 276)
        Me.pnlMain.TabIndex = 1
        '
        'dbtlp
        '
        Me.dbtlp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dbtlp.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.dbtlp.ColumnCount = 8
        Me.dbtlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.dbtlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlp.DoubleBuffered = True
        Me.dbtlp.Location = New System.Drawing.Point(0, 0)
        Me.dbtlp.Name = "dbtlp"
        Me.dbtlp.RowCount = 1
        Me.dbtlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
        Me.dbtlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
        Me.dbtlp.Size = New System.Drawing.Size(798, 62)
        Me.dbtlp.TabIndex = 0
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.dbtlpHeader)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(798, 22)
        Me.pnlHeader.TabIndex = 0
        '
        'dbtlpHeader
        '
        Me.dbtlpHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dbtlpHeader.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.dbtlpHeader.ColumnCount = 8
        Me.dbtlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.dbtlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.dbtlpHeader.Controls.Add(Me.dayLabel6, 7, 0)
        Me.dbtlpHeader.Controls.Add(Me.dayLabel5, 6, 0)
        Me.dbtlpHeader.Controls.Add(Me.dayLabel4, 5, 0)
        Me.dbtlpHeader.Controls.Add(Me.dayLabel3, 4, 0)
        Me.dbtlpHeader.Controls.Add(Me.dayLabel2, 3, 0)
        Me.dbtlpHeader.Controls.Add(Me.dayLabel1, 2, 0)
        Me.dbtlpHeader.Controls.Add(Me.dayLabel0, 1, 0)
        Me.dbtlpHeader.Controls.Add(Me.Label16, 0, 0)
        Me.dbtlpHeader.DoubleBuffered = True
        Me.dbtlpHeader.Location = New System.Drawing.Point(0, 0)
        Me.dbtlpHeader.Name = "dbtlpHeader"
        Me.dbtlpHeader.RowCount = 2
        Me.dbtlpHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.dbtlpHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.dbtlpHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.dbtlpHeader.Size = New System.Drawing.Size(798, 22)
        Me.dbtlpHeader.TabIndex = 0
        '
        'dayLabel6
        '
        Me.dayLabel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dayLabel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dayLabel6.Location = New System.Drawing.Point(696, 1)
        Me.dayLabel6.Margin = New System.Windows.Forms.Padding(0)
        Me.dayLabel6.Name = "dayLabel6"
        Me.dayLabel6.Size = New System.Drawing.Size(101, 20)
        Me.dayLabel6.TabIndex = 7
        Me.dayLabel6.Text = "99/99(日)"
        Me.dayLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dayLabel5
        '
        Me.dayLabel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dayLabel5.Location = New System.Drawing.Point(597, 1)
        Me.dayLabel5.Margin = New System.Windows.Forms.Padding(0)
        Me.dayLabel5.Name = "dayLabel5"
        Me.dayLabel5.Size = New System.Drawing.Size(98, 20)
        Me.dayLabel5.TabIndex = 6
        Me.dayLabel5.Text = "99/99(日)"
        Me.dayLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dayLabel4
        '
        Me.dayLabel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dayLabel4.Location = New System.Drawing.Point(498, 1)
        Me.dayLabel4.Margin = New System.Windows.Forms.Padding(0)
        Me.dayLabel4.Name = "dayLabel4"
        Me.dayLabel4.Size = New System.Drawing.Size(98, 20)
        Me.dayLabel4.TabIndex = 5
        Me.dayLabel4.Text = "99/99(日)"
        Me.dayLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dayLabel3
        '
        Me.dayLabel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dayLabel3.Location = New System.Drawing.Point(399, 1)
        Me.dayLabel3.Margin = New System.Windows.Forms.Padding(0)
        Me.dayLabel3.Name = "dayLabel3"
        Me.dayLabel3.Size = New System.Drawing.Size(98, 20)
        Me.dayLabel3.TabIndex = 4
        Me.dayLabel3.Text = "99/99(日)"
        Me.dayLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dayLabel2
        '
        Me.dayLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dayLabel2.Location = New System.Drawing.Point(300, 1)
        Me.dayLabel2.Margin = New System.Windows.Forms.Padding(0)
        Me.dayLabel2.Name = "dayLabel2"
        Me.dayLabel2.Size = New System.Drawing.Size(98, 20)
        Me.dayLabel2.TabIndex = 3
        Me.dayLabel2.Text = "99/99(日)"
        Me.dayLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dayLabel1
        '
        Me.dayLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dayLabel1.Location = New System.Drawing.Point(201, 1)
        Me.dayLabel1.Margin = New System.Windows.Forms.Padding(0)
        Me.dayLabel1.Name = "dayLabel1"
        Me.dayLabel1.Size = New System.Drawing.Size(98, 20)
        Me.dayLabel1.TabIndex = 2
        Me.dayLabel1.Text = "99/99(日)"
        Me.dayLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dayLabel0
        '
        Me.dayLabel0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dayLabel0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dayLabel0.Location = New System.Drawing.Point(102, 1)
        Me.dayLabel0.Margin = New System.Windows.Forms.Padding(0)
        Me.dayLabel0.Name = "dayLabel0"
        Me.dayLabel0.Size = New System.Drawing.Size(98, 20)
        Me.dayLabel0.TabIndex = 1
        Me.dayLabel0.Text = "99/99(日)"
        Me.dayLabel0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(1, 1)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 20)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "担当者"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WeeklySchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlHeader)
        Me.DoubleBuffered = True
        Me.Name = "WeeklySchedule"
        Me.Size = New System.Drawing.Size(798, 298)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.dbtlpHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dbtlp As DoubleBufferedTableLayoutPanel
    Friend WithEvents dbtlpHeader As DoubleBufferedTableLayoutPanel
    Friend WithEvents dayLabel6 As System.Windows.Forms.Label
    Friend WithEvents dayLabel5 As System.Windows.Forms.Label
    Friend WithEvents dayLabel4 As System.Windows.Forms.Label
    Friend WithEvents dayLabel3 As System.Windows.Forms.Label
    Friend WithEvents dayLabel2 As System.Windows.Forms.Label
    Friend WithEvents dayLabel1 As System.Windows.Forms.Label
    Friend WithEvents dayLabel0 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pnlMain As DoubleBufferedPanel
    Friend WithEvents pnlHeader As DoubleBufferedPanel
    Friend WithEvents invalidateTimer As System.Windows.Forms.Timer

End Class
