<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogInsertCustomerFromSales
    Inherits BaseForm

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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbGender3 = New System.Windows.Forms.RadioButton()
        Me.rbGender2 = New System.Windows.Forms.RadioButton()
        Me.rbGender1 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbCustomerType2 = New System.Windows.Forms.RadioButton()
        Me.rbCustomerType1 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.txtCustomerKana = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSpecialMaster1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbGender3)
        Me.Panel2.Controls.Add(Me.rbGender2)
        Me.Panel2.Controls.Add(Me.rbGender1)
        Me.Panel2.Location = New System.Drawing.Point(89, 141)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(172, 16)
        Me.Panel2.TabIndex = 22
        '
        'rbGender3
        '
        Me.rbGender3.AutoSize = True
        Me.rbGender3.Location = New System.Drawing.Point(106, 0)
        Me.rbGender3.Name = "rbGender3"
        Me.rbGender3.Size = New System.Drawing.Size(54, 16)
        Me.rbGender3.TabIndex = 2
        Me.rbGender3.TabStop = True
        Me.rbGender3.Text = "その他"
        Me.rbGender3.UseVisualStyleBackColor = True
        '
        'rbGender2
        '
        Me.rbGender2.AutoSize = True
        Me.rbGender2.Location = New System.Drawing.Point(53, 0)
        Me.rbGender2.Name = "rbGender2"
        Me.rbGender2.Size = New System.Drawing.Size(47, 16)
        Me.rbGender2.TabIndex = 1
        Me.rbGender2.TabStop = True
        Me.rbGender2.Text = "女性"
        Me.rbGender2.UseVisualStyleBackColor = True
        '
        'rbGender1
        '
        Me.rbGender1.AutoSize = True
        Me.rbGender1.Location = New System.Drawing.Point(0, 0)
        Me.rbGender1.Name = "rbGender1"
        Me.rbGender1.Size = New System.Drawing.Size(47, 16)
        Me.rbGender1.TabIndex = 0
        Me.rbGender1.TabStop = True
        Me.rbGender1.Text = "男性"
        Me.rbGender1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbCustomerType2)
        Me.Panel1.Controls.Add(Me.rbCustomerType1)
        Me.Panel1.Location = New System.Drawing.Point(89, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(172, 16)
        Me.Panel1.TabIndex = 14
        '
        'rbCustomerType2
        '
        Me.rbCustomerType2.AutoSize = True
        Me.rbCustomerType2.Location = New System.Drawing.Point(53, 0)
        Me.rbCustomerType2.Name = "rbCustomerType2"
        Me.rbCustomerType2.Size = New System.Drawing.Size(47, 16)
        Me.rbCustomerType2.TabIndex = 1
        Me.rbCustomerType2.TabStop = True
        Me.rbCustomerType2.Text = "法人"
        Me.rbCustomerType2.UseVisualStyleBackColor = True
        '
        'rbCustomerType1
        '
        Me.rbCustomerType1.AutoSize = True
        Me.rbCustomerType1.Checked = True
        Me.rbCustomerType1.Location = New System.Drawing.Point(0, 0)
        Me.rbCustomerType1.Name = "rbCustomerType1"
        Me.rbCustomerType1.Size = New System.Drawing.Size(47, 16)
        Me.rbCustomerType1.TabIndex = 0
        Me.rbCustomerType1.TabStop = True
        Me.rbCustomerType1.Text = "個人"
        Me.rbCustomerType1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(19, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(256, 36)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "顧客番号は自動的に振られます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その他の情報は顧客閲覧画面から修正が可能です。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "顧客種別："
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(89, 109)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(172, 20)
        Me.cmbGroup.TabIndex = 20
        '
        'txtCustomerName
        '
        Me.txtCustomerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerName.Location = New System.Drawing.Point(89, 50)
        Me.txtCustomerName.MaxLength = 30
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(172, 19)
        Me.txtCustomerName.TabIndex = 16
        '
        'txtCustomerKana
        '
        Me.txtCustomerKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtCustomerKana.Location = New System.Drawing.Point(89, 80)
        Me.txtCustomerKana.MaxLength = 30
        Me.txtCustomerKana.Name = "txtCustomerKana"
        Me.txtCustomerKana.Size = New System.Drawing.Size(172, 19)
        Me.txtCustomerKana.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(54, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "性別："
        '
        'lblSpecialMaster1
        '
        Me.lblSpecialMaster1.Location = New System.Drawing.Point(12, 112)
        Me.lblSpecialMaster1.Name = "lblSpecialMaster1"
        Me.lblSpecialMaster1.Size = New System.Drawing.Size(77, 15)
        Me.lblSpecialMaster1.TabIndex = 19
        Me.lblSpecialMaster1.Text = "マスター１："
        Me.lblSpecialMaster1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "顧客名カナ："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "顧客名："
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(202, 230)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 30)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.UseWaitCursor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(116, 230)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 30)
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'DialogInsertCustomerFromSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(294, 272)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbGroup)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.txtCustomerKana)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblSpecialMaster1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DialogInsertCustomerFromSales"
        Me.Text = "顧客情報簡易登録"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbGender3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbGender2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbGender1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbCustomerType2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCustomerType1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomerKana As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSpecialMaster1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
