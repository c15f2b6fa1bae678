<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogNewDataBase
    Inherits BaseForm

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCurrent = New System.Windows.Forms.Label
        Me.txtCurrent = New System.Windows.Forms.TextBox
        Me.rdoNew = New System.Windows.Forms.RadioButton
        Me.rdoOpen = New System.Windows.Forms.RadioButton
        Me.lblPath = New System.Windows.Forms.Label
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.btnReference = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblCurrent
        '
        Me.lblCurrent.Location = New System.Drawing.Point(12, 12)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.AutoSize = True
        Me.lblCurrent.Text = "現在のデータベース"
        Me.Controls.Add(Me.lblCurrent)
        '
        'txtCurrent
        '
        Me.txtCurrent.Location = New System.Drawing.Point(12, 30)
        Me.txtCurrent.Name = "txtCurrent"
        Me.txtCurrent.Size = New System.Drawing.Size(440, 19)
        Me.txtCurrent.TabIndex = 0
        Me.txtCurrent.ReadOnly = True
        Me.Controls.Add(Me.txtCurrent)
        '
        'rdoNew
        '
        Me.rdoNew.Location = New System.Drawing.Point(12, 62)
        Me.rdoNew.Name = "rdoNew"
        Me.rdoNew.AutoSize = True
        Me.rdoNew.TabIndex = 1
        Me.rdoNew.Text = "新しいデータベースを作成する(&N)"
        Me.rdoNew.Checked = True
        Me.Controls.Add(Me.rdoNew)
        '
        'rdoOpen
        '
        Me.rdoOpen.Location = New System.Drawing.Point(12, 86)
        Me.rdoOpen.Name = "rdoOpen"
        Me.rdoOpen.AutoSize = True
        Me.rdoOpen.TabIndex = 2
        Me.rdoOpen.Text = "既存のデータベースを開く(&O)"
        Me.Controls.Add(Me.rdoOpen)
        '
        'lblPath
        '
        Me.lblPath.Location = New System.Drawing.Point(12, 116)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.AutoSize = True
        Me.lblPath.Text = "ファイル名"
        Me.Controls.Add(Me.lblPath)
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(12, 134)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(360, 19)
        Me.txtPath.TabIndex = 3
        Me.Controls.Add(Me.txtPath)
        '
        'btnReference
        '
        Me.btnReference.Location = New System.Drawing.Point(378, 132)
        Me.btnReference.Name = "btnReference"
        Me.btnReference.Size = New System.Drawing.Size(74, 23)
        Me.btnReference.TabIndex = 4
        Me.btnReference.Text = "参照(&R)..."
        Me.Controls.Add(Me.btnReference)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(286, 170)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.Controls.Add(Me.btnOK)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(372, 170)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "キャンセル"
        Me.Controls.Add(Me.btnCancel)
        '
        'DialogNewDataBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(464, 206)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogNewDataBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "データベース操作"
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents txtCurrent As System.Windows.Forms.TextBox
    Friend WithEvents rdoNew As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOpen As System.Windows.Forms.RadioButton
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnReference As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
