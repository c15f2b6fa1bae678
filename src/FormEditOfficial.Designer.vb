<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditOfficial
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtOfficialKana = New System.Windows.Forms.TextBox
        Me.txtOfficialMail = New System.Windows.Forms.TextBox
        Me.txtOfficialMemo = New System.Windows.Forms.TextBox
        Me.txtOfficialPost = New System.Windows.Forms.TextBox
        Me.txtOfficialUnit = New System.Windows.Forms.TextBox
        Me.txtOfficialCompany = New System.Windows.Forms.TextBox
        Me.txtOfficialName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbOfficialType = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ltbOfficialTel = New Dsr.Controls.LimitedTextBox
        Me.ltbOfficialCode = New Dsr.Controls.LimitedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(288, 441)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 30)
        Me.btnCancel.TabIndex = 43
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(202, 441)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 30)
        Me.btnOK.TabIndex = 42
        Me.btnOK.Text = "保存"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(17, 357)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 19)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "備考："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(17, 302)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 19)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "役職："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(17, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 19)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "部署："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOfficialKana
        '
        Me.txtOfficialKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtOfficialKana.Location = New System.Drawing.Point(113, 101)
        Me.txtOfficialKana.MaxLength = 50
        Me.txtOfficialKana.Name = "txtOfficialKana"
        Me.txtOfficialKana.Size = New System.Drawing.Size(200, 19)
        Me.txtOfficialKana.TabIndex = 7
        '
        'txtOfficialMail
        '
        Me.txtOfficialMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOfficialMail.Location = New System.Drawing.Point(113, 161)
        Me.txtOfficialMail.MaxLength = 100
        Me.txtOfficialMail.Name = "txtOfficialMail"
        Me.txtOfficialMail.Size = New System.Drawing.Size(255, 19)
        Me.txtOfficialMail.TabIndex = 11
        '
        'txtOfficialMemo
        '
        Me.txtOfficialMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtOfficialMemo.Location = New System.Drawing.Point(113, 357)
        Me.txtOfficialMemo.MaxLength = 200
        Me.txtOfficialMemo.Multiline = True
        Me.txtOfficialMemo.Name = "txtOfficialMemo"
        Me.txtOfficialMemo.Size = New System.Drawing.Size(255, 78)
        Me.txtOfficialMemo.TabIndex = 19
        '
        'txtOfficialPost
        '
        Me.txtOfficialPost.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtOfficialPost.Location = New System.Drawing.Point(113, 302)
        Me.txtOfficialPost.MaxLength = 200
        Me.txtOfficialPost.Multiline = True
        Me.txtOfficialPost.Name = "txtOfficialPost"
        Me.txtOfficialPost.Size = New System.Drawing.Size(255, 44)
        Me.txtOfficialPost.TabIndex = 17
        '
        'txtOfficialUnit
        '
        Me.txtOfficialUnit.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtOfficialUnit.Location = New System.Drawing.Point(113, 221)
        Me.txtOfficialUnit.MaxLength = 200
        Me.txtOfficialUnit.Multiline = True
        Me.txtOfficialUnit.Name = "txtOfficialUnit"
        Me.txtOfficialUnit.Size = New System.Drawing.Size(255, 70)
        Me.txtOfficialUnit.TabIndex = 15
        '
        'txtOfficialCompany
        '
        Me.txtOfficialCompany.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtOfficialCompany.Location = New System.Drawing.Point(113, 191)
        Me.txtOfficialCompany.MaxLength = 50
        Me.txtOfficialCompany.Name = "txtOfficialCompany"
        Me.txtOfficialCompany.Size = New System.Drawing.Size(200, 19)
        Me.txtOfficialCompany.TabIndex = 13
        '
        'txtOfficialName
        '
        Me.txtOfficialName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtOfficialName.Location = New System.Drawing.Point(113, 71)
        Me.txtOfficialName.MaxLength = 50
        Me.txtOfficialName.Name = "txtOfficialName"
        Me.txtOfficialName.Size = New System.Drawing.Size(200, 19)
        Me.txtOfficialName.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(17, 191)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 19)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "会社名："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(17, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 19)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "メールアドレス："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(17, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 19)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "電話番号："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(17, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 19)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "関係者名カナ："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbOfficialType
        '
        Me.cmbOfficialType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOfficialType.FormattingEnabled = True
        Me.cmbOfficialType.Location = New System.Drawing.Point(113, 40)
        Me.cmbOfficialType.Name = "cmbOfficialType"
        Me.cmbOfficialType.Size = New System.Drawing.Size(150, 20)
        Me.cmbOfficialType.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(17, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 19)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "関係者名："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(17, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "関係者区分："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ltbOfficialTel
        '
        Me.ltbOfficialTel.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbOfficialTel.InputTextType = Dsr.Controls.LimitedTextBox.TextType.MANUAL_PATTERN
        Me.ltbOfficialTel.Location = New System.Drawing.Point(113, 131)
        Me.ltbOfficialTel.ManualPattern = "0123456789-()"
        Me.ltbOfficialTel.MaxLength = 15
        Me.ltbOfficialTel.MaxValue = 32767.0R
        Me.ltbOfficialTel.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbOfficialTel.MinValue = -32768.0R
        Me.ltbOfficialTel.Name = "ltbOfficialTel"
        Me.ltbOfficialTel.Size = New System.Drawing.Size(100, 19)
        Me.ltbOfficialTel.TabIndex = 9
        '
        'ltbOfficialCode
        '
        Me.ltbOfficialCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbOfficialCode.InputTextType = Dsr.Controls.LimitedTextBox.TextType.MANUAL_PATTERN
        Me.ltbOfficialCode.Location = New System.Drawing.Point(113, 11)
        Me.ltbOfficialCode.ManualPattern = "0123456789"
        Me.ltbOfficialCode.MaxLength = 10
        Me.ltbOfficialCode.MaxValue = 9999999999.0R
        Me.ltbOfficialCode.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbOfficialCode.MinValue = 1.0R
        Me.ltbOfficialCode.Name = "ltbOfficialCode"
        Me.ltbOfficialCode.Size = New System.Drawing.Size(100, 19)
        Me.ltbOfficialCode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "関係者コード："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FormEditOfficial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CancelButton = Me.btnCancel
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(384, 482)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtOfficialKana)
        Me.Controls.Add(Me.txtOfficialMail)
        Me.Controls.Add(Me.txtOfficialMemo)
        Me.Controls.Add(Me.txtOfficialPost)
        Me.Controls.Add(Me.txtOfficialUnit)
        Me.Controls.Add(Me.txtOfficialCompany)
        Me.Controls.Add(Me.txtOfficialName)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbOfficialType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ltbOfficialTel)
        Me.Controls.Add(Me.ltbOfficialCode)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FormEditOfficial"
        Me.Text = "関係者編集"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents txtOfficialKana As System.Windows.Forms.TextBox
    Private WithEvents txtOfficialMail As System.Windows.Forms.TextBox
    Private WithEvents txtOfficialMemo As System.Windows.Forms.TextBox
    Private WithEvents txtOfficialPost As System.Windows.Forms.TextBox
    Private WithEvents txtOfficialUnit As System.Windows.Forms.TextBox
    Private WithEvents txtOfficialCompany As System.Windows.Forms.TextBox
    Private WithEvents txtOfficialName As System.Windows.Forms.TextBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents cmbOfficialType As System.Windows.Forms.ComboBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents ltbOfficialTel As Dsr.Controls.LimitedTextBox
    Private WithEvents ltbOfficialCode As Dsr.Controls.LimitedTextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
End Class
