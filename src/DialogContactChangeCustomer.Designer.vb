<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogContactChangeCustomer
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
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.colStatus = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colSDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactFolder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLimitDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTantouName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWriterName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.btnSelectCustomer = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Text = "以下の対応履歴の顧客を変更します。"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colStatus, Me.colSDate, Me.colCustomerName, Me.colTitle, Me.colContactFolder, Me.colLimitDate, Me.colTantouName, Me.colWriterName})
        Me.dgv.Location = New System.Drawing.Point(12, 32)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 21
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(696, 250)
        Me.dgv.TabIndex = 0
        '
        'colStatus
        '
        Me.colStatus.HeaderText = "済"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.Width = 30
        '
        'colSDate
        '
        Me.colSDate.HeaderText = "対応日時"
        Me.colSDate.Name = "colSDate"
        Me.colSDate.Width = 130
        '
        'colCustomerName
        '
        Me.colCustomerName.HeaderText = "顧客名"
        Me.colCustomerName.Name = "colCustomerName"
        '
        'colTitle
        '
        Me.colTitle.HeaderText = "概要"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.Width = 130
        '
        'colContactFolder
        '
        Me.colContactFolder.HeaderText = "対応分類"
        Me.colContactFolder.Name = "colContactFolder"
        Me.colContactFolder.Width = 80
        '
        'colLimitDate
        '
        Me.colLimitDate.HeaderText = "対応期限"
        Me.colLimitDate.Name = "colLimitDate"
        Me.colLimitDate.Width = 80
        '
        'colTantouName
        '
        Me.colTantouName.HeaderText = "担当者"
        Me.colTantouName.Name = "colTantouName"
        Me.colTantouName.Width = 80
        '
        'colWriterName
        '
        Me.colWriterName.HeaderText = "記録者"
        Me.colWriterName.Name = "colWriterName"
        Me.colWriterName.Width = 80
        '
        'lblCustomer
        '
        Me.lblCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(12, 297)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Text = "変更先の顧客："
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCustomerName.Location = New System.Drawing.Point(100, 294)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(300, 19)
        Me.txtCustomerName.TabIndex = 1
        '
        'btnSelectCustomer
        '
        Me.btnSelectCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelectCustomer.Location = New System.Drawing.Point(406, 292)
        Me.btnSelectCustomer.Name = "btnSelectCustomer"
        Me.btnSelectCustomer.Size = New System.Drawing.Size(60, 23)
        Me.btnSelectCustomer.TabIndex = 2
        Me.btnSelectCustomer.Text = "選択"
        Me.btnSelectCustomer.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(552, 327)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "変更"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(633, 327)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DialogContactChangeCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 362)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnSelectCustomer)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.lblMessage)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "DialogContactChangeCustomer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客変更"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblMessage As System.Windows.Forms.Label
    Private WithEvents dgv As System.Windows.Forms.DataGridView
    Private WithEvents colStatus As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents colSDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colContactFolder As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colLimitDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colTantouName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents colWriterName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents lblCustomer As System.Windows.Forms.Label
    Private WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Private WithEvents btnSelectCustomer As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button

End Class
