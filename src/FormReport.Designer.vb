<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReport
    Inherits TelreLin.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbWrite = New System.Windows.Forms.ToolStripButton()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbComment = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.pTop = New System.Windows.Forms.Panel()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.colReportId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTantouId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTantouName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.pTop.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbWrite, Me.tsbOpen, Me.tsbComment, Me.tsbExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsbWrite
        '
        Me.tsbWrite.Name = "tsbWrite"
        Me.tsbWrite.Text = "日報記入(&N)"
        '
        'tsbOpen
        '
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Text = "表示(&E)"
        '
        'tsbComment
        '
        Me.tsbComment.Name = "tsbComment"
        Me.tsbComment.Text = "コメント(&C)"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Text = "戻る(&X)"
        '
        'pTop
        '
        Me.pTop.Controls.Add(Me.lblCount)
        Me.pTop.Controls.Add(Me.dtpDate)
        Me.pTop.Controls.Add(Me.lblDate)
        Me.pTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pTop.Name = "pTop"
        Me.pTop.Size = New System.Drawing.Size(784, 32)
        Me.pTop.TabIndex = 1
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 10)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Text = "日付："
        '
        'dtpDate
        '
        Me.dtpDate.Location = New System.Drawing.Point(60, 6)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(150, 19)
        Me.dtpDate.TabIndex = 0
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(230, 10)
        Me.lblCount.Name = "lblCount"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colReportId, Me.colTantouId, Me.colTantouName, Me.colDetail})
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.TabIndex = 2
        '
        'colReportId
        '
        Me.colReportId.Name = "colReportId"
        Me.colReportId.Visible = False
        '
        'colTantouId
        '
        Me.colTantouId.Name = "colTantouId"
        Me.colTantouId.Visible = False
        '
        'colTantouName
        '
        Me.colTantouName.HeaderText = "担当者"
        Me.colTantouName.Name = "colTantouName"
        Me.colTantouName.Width = 120
        '
        'colDetail
        '
        Me.colDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDetail.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDetail.HeaderText = "日報"
        Me.colDetail.Name = "colDetail"
        '
        'FormReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.pTop)
        Me.Controls.Add(Me.ToolStrip1)
        Me.HideOwner = True
        Me.KeyPreview = True
        Me.Name = "FormReport"
        Me.Text = "日報一覧"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pTop.ResumeLayout(False)
        Me.pTop.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbWrite As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbComment As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Private WithEvents pTop As System.Windows.Forms.Panel
    Private WithEvents lblDate As System.Windows.Forms.Label
    Private WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Private WithEvents lblCount As System.Windows.Forms.Label
    Private WithEvents dgv As System.Windows.Forms.DataGridView
    Private WithEvents colReportId As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colTantouId As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colTantouName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colDetail As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
