<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBulkEditCustomer
    Inherits BaseForm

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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lstCustomer = New System.Windows.Forms.ListBox()
        Me.gbItems = New System.Windows.Forms.GroupBox()
        Me.chkCustomerType = New System.Windows.Forms.CheckBox()
        Me.rdoCustomerType0 = New System.Windows.Forms.RadioButton()
        Me.rdoCustomerType1 = New System.Windows.Forms.RadioButton()
        Me.chkGroup = New System.Windows.Forms.CheckBox()
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.chkJob = New System.Windows.Forms.CheckBox()
        Me.cmbJob = New System.Windows.Forms.ComboBox()
        Me.chkTantou = New System.Windows.Forms.CheckBox()
        Me.txtTantouNames = New System.Windows.Forms.TextBox()
        Me.btnSelectTantou = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.gbItems.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(464, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(70, 22)
        Me.tsbExit.Text = "閉じる(&X)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 22)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(70, 22)
        Me.tsbSave.Text = "保存(&S)"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = False
        Me.lblCount.Location = New System.Drawing.Point(12, 34)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(440, 12)
        Me.lblCount.TabIndex = 1
        Me.lblCount.Text = "選択された顧客"
        '
        'lstCustomer
        '
        Me.lstCustomer.FormattingEnabled = True
        Me.lstCustomer.ItemHeight = 12
        Me.lstCustomer.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstCustomer.Location = New System.Drawing.Point(12, 52)
        Me.lstCustomer.Name = "lstCustomer"
        Me.lstCustomer.Size = New System.Drawing.Size(440, 112)
        Me.lstCustomer.TabIndex = 2
        '
        'gbItems
        '
        Me.gbItems.Controls.Add(Me.chkCustomerType)
        Me.gbItems.Controls.Add(Me.rdoCustomerType0)
        Me.gbItems.Controls.Add(Me.rdoCustomerType1)
        Me.gbItems.Controls.Add(Me.chkGroup)
        Me.gbItems.Controls.Add(Me.cmbGroup)
        Me.gbItems.Controls.Add(Me.chkJob)
        Me.gbItems.Controls.Add(Me.cmbJob)
        Me.gbItems.Controls.Add(Me.chkTantou)
        Me.gbItems.Controls.Add(Me.txtTantouNames)
        Me.gbItems.Controls.Add(Me.btnSelectTantou)
        Me.gbItems.Location = New System.Drawing.Point(12, 172)
        Me.gbItems.Name = "gbItems"
        Me.gbItems.Size = New System.Drawing.Size(440, 136)
        Me.gbItems.TabIndex = 3
        Me.gbItems.TabStop = False
        Me.gbItems.Text = "変更する項目（チェックした項目を全顧客に設定します）"
        '
        'chkCustomerType
        '
        Me.chkCustomerType.AutoSize = True
        Me.chkCustomerType.UseVisualStyleBackColor = True
        Me.chkCustomerType.Location = New System.Drawing.Point(12, 24)
        Me.chkCustomerType.Name = "chkCustomerType"
        Me.chkCustomerType.Size = New System.Drawing.Size(100, 16)
        Me.chkCustomerType.TabIndex = 0
        Me.chkCustomerType.Text = "顧客種別："
        '
        'rdoCustomerType0
        '
        Me.rdoCustomerType0.AutoSize = True
        Me.rdoCustomerType0.UseVisualStyleBackColor = True
        Me.rdoCustomerType0.Checked = True
        Me.rdoCustomerType0.Location = New System.Drawing.Point(130, 24)
        Me.rdoCustomerType0.Name = "rdoCustomerType0"
        Me.rdoCustomerType0.Size = New System.Drawing.Size(47, 16)
        Me.rdoCustomerType0.TabIndex = 1
        Me.rdoCustomerType0.Text = "個人"
        '
        'rdoCustomerType1
        '
        Me.rdoCustomerType1.AutoSize = True
        Me.rdoCustomerType1.UseVisualStyleBackColor = True
        Me.rdoCustomerType1.Location = New System.Drawing.Point(190, 24)
        Me.rdoCustomerType1.Name = "rdoCustomerType1"
        Me.rdoCustomerType1.Size = New System.Drawing.Size(47, 16)
        Me.rdoCustomerType1.TabIndex = 2
        Me.rdoCustomerType1.Text = "法人"
        '
        'chkGroup
        '
        Me.chkGroup.AutoSize = True
        Me.chkGroup.UseVisualStyleBackColor = True
        Me.chkGroup.Location = New System.Drawing.Point(12, 52)
        Me.chkGroup.Name = "chkGroup"
        Me.chkGroup.Size = New System.Drawing.Size(110, 16)
        Me.chkGroup.TabIndex = 3
        Me.chkGroup.Text = "グループ："
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(130, 50)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(290, 20)
        Me.cmbGroup.TabIndex = 4
        '
        'chkJob
        '
        Me.chkJob.AutoSize = True
        Me.chkJob.UseVisualStyleBackColor = True
        Me.chkJob.Location = New System.Drawing.Point(12, 80)
        Me.chkJob.Name = "chkJob"
        Me.chkJob.Size = New System.Drawing.Size(110, 16)
        Me.chkJob.TabIndex = 5
        Me.chkJob.Text = "職種："
        '
        'cmbJob
        '
        Me.cmbJob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJob.FormattingEnabled = True
        Me.cmbJob.Location = New System.Drawing.Point(130, 78)
        Me.cmbJob.Name = "cmbJob"
        Me.cmbJob.Size = New System.Drawing.Size(290, 20)
        Me.cmbJob.TabIndex = 6
        '
        'chkTantou
        '
        Me.chkTantou.AutoSize = True
        Me.chkTantou.UseVisualStyleBackColor = True
        Me.chkTantou.Location = New System.Drawing.Point(12, 108)
        Me.chkTantou.Name = "chkTantou"
        Me.chkTantou.Size = New System.Drawing.Size(110, 16)
        Me.chkTantou.TabIndex = 7
        Me.chkTantou.Text = "担当者："
        '
        'txtTantouNames
        '
        Me.txtTantouNames.ReadOnly = True
        Me.txtTantouNames.Location = New System.Drawing.Point(130, 106)
        Me.txtTantouNames.Name = "txtTantouNames"
        Me.txtTantouNames.Size = New System.Drawing.Size(220, 19)
        Me.txtTantouNames.TabIndex = 8
        '
        'btnSelectTantou
        '
        Me.btnSelectTantou.UseVisualStyleBackColor = True
        Me.btnSelectTantou.Location = New System.Drawing.Point(356, 104)
        Me.btnSelectTantou.Name = "btnSelectTantou"
        Me.btnSelectTantou.Size = New System.Drawing.Size(64, 23)
        Me.btnSelectTantou.TabIndex = 9
        Me.btnSelectTantou.Text = "選択"
        '
        'FormBulkEditCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 320)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lstCustomer)
        Me.Controls.Add(Me.gbItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormBulkEditCustomer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客一括編集"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbItems.ResumeLayout(False)
        Me.gbItems.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Private WithEvents lblCount As System.Windows.Forms.Label
    Private WithEvents lstCustomer As System.Windows.Forms.ListBox
    Private WithEvents gbItems As System.Windows.Forms.GroupBox
    Private WithEvents chkCustomerType As System.Windows.Forms.CheckBox
    Private WithEvents rdoCustomerType0 As System.Windows.Forms.RadioButton
    Private WithEvents rdoCustomerType1 As System.Windows.Forms.RadioButton
    Private WithEvents chkGroup As System.Windows.Forms.CheckBox
    Private WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Private WithEvents chkJob As System.Windows.Forms.CheckBox
    Private WithEvents cmbJob As System.Windows.Forms.ComboBox
    Private WithEvents chkTantou As System.Windows.Forms.CheckBox
    Private WithEvents txtTantouNames As System.Windows.Forms.TextBox
    Private WithEvents btnSelectTantou As System.Windows.Forms.Button

End Class
