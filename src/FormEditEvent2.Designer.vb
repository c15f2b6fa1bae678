<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditEvent2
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
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.lblSDate = New System.Windows.Forms.Label()
        Me.txtSDate = New System.Windows.Forms.TextBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.txtDetail = New System.Windows.Forms.TextBox()
        Me.chkStatus = New System.Windows.Forms.CheckBox()
        Me.dtpFinishDate = New System.Windows.Forms.DateTimePicker()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(480, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Text = "保存(&S)"
        '
        'lblSDate
        '
        Me.lblSDate.AutoSize = True
        Me.lblSDate.Location = New System.Drawing.Point(12, 37)
        Me.lblSDate.Name = "lblSDate"
        Me.lblSDate.Text = "予定日："
        '
        'txtSDate
        '
        Me.txtSDate.Location = New System.Drawing.Point(90, 34)
        Me.txtSDate.Name = "txtSDate"
        Me.txtSDate.ReadOnly = True
        Me.txtSDate.Size = New System.Drawing.Size(120, 19)
        Me.txtSDate.TabIndex = 1
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(12, 64)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Text = "顧客名："
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Location = New System.Drawing.Point(90, 61)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(376, 19)
        Me.txtCustomerName.TabIndex = 2
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(12, 91)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = "タイトル："
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(90, 88)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        Me.txtTitle.Size = New System.Drawing.Size(376, 19)
        Me.txtTitle.TabIndex = 3
        '
        'lblDetail
        '
        Me.lblDetail.AutoSize = True
        Me.lblDetail.Location = New System.Drawing.Point(12, 118)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Text = "内容："
        '
        'txtDetail
        '
        Me.txtDetail.Location = New System.Drawing.Point(90, 115)
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ReadOnly = True
        Me.txtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetail.Size = New System.Drawing.Size(376, 80)
        Me.txtDetail.TabIndex = 4
        '
        'chkStatus
        '
        Me.chkStatus.AutoSize = True
        Me.chkStatus.Location = New System.Drawing.Point(14, 206)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.TabIndex = 5
        Me.chkStatus.Text = "完了"
        Me.chkStatus.UseVisualStyleBackColor = True
        '
        'dtpFinishDate
        '
        Me.dtpFinishDate.CustomFormat = "yyyy/MM/dd HH:mm"
        Me.dtpFinishDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFinishDate.Location = New System.Drawing.Point(90, 204)
        Me.dtpFinishDate.Name = "dtpFinishDate"
        Me.dtpFinishDate.Size = New System.Drawing.Size(140, 19)
        Me.dtpFinishDate.TabIndex = 6
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(12, 235)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Text = "メモ："
        '
        'txtMemo
        '
        Me.txtMemo.AcceptsReturn = True
        Me.txtMemo.Location = New System.Drawing.Point(90, 232)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(376, 100)
        Me.txtMemo.TabIndex = 7
        '
        'FormEditEvent2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(480, 346)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.dtpFinishDate)
        Me.Controls.Add(Me.chkStatus)
        Me.Controls.Add(Me.txtDetail)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.txtSDate)
        Me.Controls.Add(Me.lblSDate)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormEditEvent2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "お知らせ－予定日の変更－"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Private WithEvents lblSDate As System.Windows.Forms.Label
    Private WithEvents txtSDate As System.Windows.Forms.TextBox
    Private WithEvents lblCustomer As System.Windows.Forms.Label
    Private WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Private WithEvents lblTitle As System.Windows.Forms.Label
    Private WithEvents txtTitle As System.Windows.Forms.TextBox
    Private WithEvents lblDetail As System.Windows.Forms.Label
    Private WithEvents txtDetail As System.Windows.Forms.TextBox
    Private WithEvents chkStatus As System.Windows.Forms.CheckBox
    Private WithEvents dtpFinishDate As System.Windows.Forms.DateTimePicker
    Private WithEvents lblMemo As System.Windows.Forms.Label
    Private WithEvents txtMemo As System.Windows.Forms.TextBox

End Class
