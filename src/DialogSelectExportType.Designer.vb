<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSelectExportType
    Inherits TelreLin.BaseForm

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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbExportType = New System.Windows.Forms.GroupBox
        Me.rdoExportTypePrintLabel = New System.Windows.Forms.RadioButton
        Me.rdoExportTypeCSV = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.gbExportType.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(176, 170)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 30)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(262, 170)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 30)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'gbExportType
        '
        Me.gbExportType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbExportType.Controls.Add(Me.rdoExportTypePrintLabel)
        Me.gbExportType.Controls.Add(Me.rdoExportTypeCSV)
        Me.gbExportType.Location = New System.Drawing.Point(17, 43)
        Me.gbExportType.Name = "gbExportType"
        Me.gbExportType.Size = New System.Drawing.Size(294, 94)
        Me.gbExportType.TabIndex = 3
        Me.gbExportType.TabStop = False
        Me.gbExportType.Text = "出力方法"
        '
        'rdoExportTypePrintLabel
        '
        Me.rdoExportTypePrintLabel.AutoSize = True
        Me.rdoExportTypePrintLabel.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdoExportTypePrintLabel.Location = New System.Drawing.Point(107, 39)
        Me.rdoExportTypePrintLabel.Name = "rdoExportTypePrintLabel"
        Me.rdoExportTypePrintLabel.Size = New System.Drawing.Size(164, 16)
        Me.rdoExportTypePrintLabel.TabIndex = 1
        Me.rdoExportTypePrintLabel.Text = "タックシール印刷（ラベル印刷）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rdoExportTypePrintLabel.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdoExportTypePrintLabel.UseVisualStyleBackColor = True
        '
        'rdoExportTypeCSV
        '
        Me.rdoExportTypeCSV.AutoSize = True
        Me.rdoExportTypeCSV.Checked = True
        Me.rdoExportTypeCSV.Location = New System.Drawing.Point(31, 39)
        Me.rdoExportTypeCSV.Name = "rdoExportTypeCSV"
        Me.rdoExportTypeCSV.Size = New System.Drawing.Size(70, 16)
        Me.rdoExportTypeCSV.TabIndex = 0
        Me.rdoExportTypeCSV.TabStop = True
        Me.rdoExportTypeCSV.Text = "CSV出力"
        Me.rdoExportTypeCSV.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(219, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "データ抽出後の出力方法を選択してください。"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gbExportType)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(13, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(329, 151)
        Me.Panel1.TabIndex = 4
        '
        'DialogSelectExportType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(354, 212)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DialogSelectExportType"
        Me.Text = "データ抽出方法選択"
        Me.gbExportType.ResumeLayout(False)
        Me.gbExportType.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbExportType As System.Windows.Forms.GroupBox
    Friend WithEvents rdoExportTypePrintLabel As System.Windows.Forms.RadioButton
    Friend WithEvents rdoExportTypeCSV As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
