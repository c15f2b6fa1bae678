<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogPrintLabel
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
        Me.lblCount = New System.Windows.Forms.Label
        Me.gbSheet = New System.Windows.Forms.GroupBox
        Me.rdoSheet10 = New System.Windows.Forms.RadioButton
        Me.rdoSheet12 = New System.Windows.Forms.RadioButton
        Me.gbAddress = New System.Windows.Forms.GroupBox
        Me.rdoHome = New System.Windows.Forms.RadioButton
        Me.rdoWorkplace = New System.Windows.Forms.RadioButton
        Me.lblStartPosition = New System.Windows.Forms.Label
        Me.nudStartPosition = New System.Windows.Forms.NumericUpDown
        Me.lblStartPositionUnit = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbSheet.SuspendLayout()
        Me.gbAddress.SuspendLayout()
        CType(Me.nudStartPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(12, 15)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(290, 12)
        Me.lblCount.TabIndex = 0
        Me.lblCount.Text = "選択中の{0:N0}件の宛名を印刷します。"
        '
        'gbSheet
        '
        Me.gbSheet.Controls.Add(Me.rdoSheet10)
        Me.gbSheet.Controls.Add(Me.rdoSheet12)
        Me.gbSheet.Location = New System.Drawing.Point(12, 38)
        Me.gbSheet.Name = "gbSheet"
        Me.gbSheet.Size = New System.Drawing.Size(290, 70)
        Me.gbSheet.TabIndex = 1
        Me.gbSheet.TabStop = False
        Me.gbSheet.Text = "用紙（A4）"
        '
        'rdoSheet10
        '
        Me.rdoSheet10.AutoSize = True
        Me.rdoSheet10.Checked = True
        Me.rdoSheet10.Location = New System.Drawing.Point(16, 20)
        Me.rdoSheet10.Name = "rdoSheet10"
        Me.rdoSheet10.Size = New System.Drawing.Size(130, 16)
        Me.rdoSheet10.TabIndex = 0
        Me.rdoSheet10.TabStop = True
        Me.rdoSheet10.Text = "10面（2列×5段）"
        Me.rdoSheet10.UseVisualStyleBackColor = True
        '
        'rdoSheet12
        '
        Me.rdoSheet12.AutoSize = True
        Me.rdoSheet12.Location = New System.Drawing.Point(16, 44)
        Me.rdoSheet12.Name = "rdoSheet12"
        Me.rdoSheet12.Size = New System.Drawing.Size(130, 16)
        Me.rdoSheet12.TabIndex = 1
        Me.rdoSheet12.Text = "12面（2列×6段）"
        Me.rdoSheet12.UseVisualStyleBackColor = True
        '
        'gbAddress
        '
        Me.gbAddress.Controls.Add(Me.rdoHome)
        Me.gbAddress.Controls.Add(Me.rdoWorkplace)
        Me.gbAddress.Location = New System.Drawing.Point(12, 116)
        Me.gbAddress.Name = "gbAddress"
        Me.gbAddress.Size = New System.Drawing.Size(290, 70)
        Me.gbAddress.TabIndex = 2
        Me.gbAddress.TabStop = False
        Me.gbAddress.Text = "宛先"
        '
        'rdoHome
        '
        Me.rdoHome.AutoSize = True
        Me.rdoHome.Checked = True
        Me.rdoHome.Location = New System.Drawing.Point(16, 20)
        Me.rdoHome.Name = "rdoHome"
        Me.rdoHome.Size = New System.Drawing.Size(90, 16)
        Me.rdoHome.TabIndex = 0
        Me.rdoHome.TabStop = True
        Me.rdoHome.Text = "自宅の住所"
        Me.rdoHome.UseVisualStyleBackColor = True
        '
        'rdoWorkplace
        '
        Me.rdoWorkplace.AutoSize = True
        Me.rdoWorkplace.Location = New System.Drawing.Point(16, 44)
        Me.rdoWorkplace.Name = "rdoWorkplace"
        Me.rdoWorkplace.Size = New System.Drawing.Size(100, 16)
        Me.rdoWorkplace.TabIndex = 1
        Me.rdoWorkplace.Text = "勤務先の住所"
        Me.rdoWorkplace.UseVisualStyleBackColor = True
        '
        'lblStartPosition
        '
        Me.lblStartPosition.AutoSize = True
        Me.lblStartPosition.Location = New System.Drawing.Point(14, 200)
        Me.lblStartPosition.Name = "lblStartPosition"
        Me.lblStartPosition.Size = New System.Drawing.Size(77, 12)
        Me.lblStartPosition.TabIndex = 3
        Me.lblStartPosition.Text = "印刷開始位置"
        '
        'nudStartPosition
        '
        Me.nudStartPosition.Location = New System.Drawing.Point(100, 196)
        Me.nudStartPosition.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudStartPosition.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartPosition.Name = "nudStartPosition"
        Me.nudStartPosition.Size = New System.Drawing.Size(50, 19)
        Me.nudStartPosition.TabIndex = 4
        Me.nudStartPosition.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblStartPositionUnit
        '
        Me.lblStartPositionUnit.AutoSize = True
        Me.lblStartPositionUnit.Location = New System.Drawing.Point(156, 200)
        Me.lblStartPositionUnit.Name = "lblStartPositionUnit"
        Me.lblStartPositionUnit.Size = New System.Drawing.Size(141, 12)
        Me.lblStartPositionUnit.TabIndex = 5
        Me.lblStartPositionUnit.Text = "枚目（左上から右へ数える）"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(146, 232)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 25)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "プレビュー"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(227, 232)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DialogPrintLabel
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(314, 269)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.gbSheet)
        Me.Controls.Add(Me.gbAddress)
        Me.Controls.Add(Me.lblStartPosition)
        Me.Controls.Add(Me.nudStartPosition)
        Me.Controls.Add(Me.lblStartPositionUnit)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "DialogPrintLabel"
        Me.Text = "タックシール印刷"
        Me.gbSheet.ResumeLayout(False)
        Me.gbSheet.PerformLayout()
        Me.gbAddress.ResumeLayout(False)
        Me.gbAddress.PerformLayout()
        CType(Me.nudStartPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents gbSheet As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSheet10 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSheet12 As System.Windows.Forms.RadioButton
    Friend WithEvents gbAddress As System.Windows.Forms.GroupBox
    Friend WithEvents rdoHome As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWorkplace As System.Windows.Forms.RadioButton
    Friend WithEvents lblStartPosition As System.Windows.Forms.Label
    Friend WithEvents nudStartPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStartPositionUnit As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
