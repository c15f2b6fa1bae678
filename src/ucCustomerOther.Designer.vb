<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCustomerOther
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
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtMemo1 = New System.Windows.Forms.TextBox
        Me.lblSpecialMemo3 = New System.Windows.Forms.Label
        Me.lblSpecialMemo2 = New System.Windows.Forms.Label
        Me.lblSpecialMemo1 = New System.Windows.Forms.Label
        Me.txtMemo3 = New System.Windows.Forms.TextBox
        Me.txtMemo2 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.txtSpecialText5 = New System.Windows.Forms.TextBox
        Me.lblSpecialDay1 = New System.Windows.Forms.Label
        Me.txtSpecialText4 = New System.Windows.Forms.TextBox
        Me.lblSpecialText1 = New System.Windows.Forms.Label
        Me.txtSpecialText3 = New System.Windows.Forms.TextBox
        Me.lblSpecialDay2 = New System.Windows.Forms.Label
        Me.txtSpecialText2 = New System.Windows.Forms.TextBox
        Me.lblSpecialText2 = New System.Windows.Forms.Label
        Me.txtSpecialText1 = New System.Windows.Forms.TextBox
        Me.lblSpecialText4 = New System.Windows.Forms.Label
        Me.dttSpecialDay3 = New Dsr.Controls.DateTimeTextBox
        Me.lblSpecialDay3 = New System.Windows.Forms.Label
        Me.dttSpecialDay2 = New Dsr.Controls.DateTimeTextBox
        Me.lblSpecialText3 = New System.Windows.Forms.Label
        Me.dttSpecialDay1 = New Dsr.Controls.DateTimeTextBox
        Me.lblSpecialText5 = New System.Windows.Forms.Label
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtMemo1)
        Me.GroupBox5.Controls.Add(Me.lblSpecialMemo3)
        Me.GroupBox5.Controls.Add(Me.lblSpecialMemo2)
        Me.GroupBox5.Controls.Add(Me.lblSpecialMemo1)
        Me.GroupBox5.Controls.Add(Me.txtMemo3)
        Me.GroupBox5.Controls.Add(Me.txtMemo2)
        Me.GroupBox5.Controls.Add(Me.GroupBox1)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(960, 596)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "補足情報"
        '
        'txtMemo1
        '
        Me.txtMemo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo1.Location = New System.Drawing.Point(539, 54)
        Me.txtMemo1.MaxLength = 16000
        Me.txtMemo1.Multiline = True
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMemo1.Size = New System.Drawing.Size(392, 114)
        Me.txtMemo1.TabIndex = 2
        '
        'lblSpecialMemo3
        '
        Me.lblSpecialMemo3.Location = New System.Drawing.Point(537, 326)
        Me.lblSpecialMemo3.Margin = New System.Windows.Forms.Padding(5)
        Me.lblSpecialMemo3.Name = "lblSpecialMemo3"
        Me.lblSpecialMemo3.Size = New System.Drawing.Size(394, 20)
        Me.lblSpecialMemo3.TabIndex = 5
        Me.lblSpecialMemo3.Text = "メモ３："
        Me.lblSpecialMemo3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblSpecialMemo2
        '
        Me.lblSpecialMemo2.Location = New System.Drawing.Point(537, 176)
        Me.lblSpecialMemo2.Margin = New System.Windows.Forms.Padding(5)
        Me.lblSpecialMemo2.Name = "lblSpecialMemo2"
        Me.lblSpecialMemo2.Size = New System.Drawing.Size(394, 20)
        Me.lblSpecialMemo2.TabIndex = 3
        Me.lblSpecialMemo2.Text = "メモ２："
        Me.lblSpecialMemo2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblSpecialMemo1
        '
        Me.lblSpecialMemo1.Location = New System.Drawing.Point(537, 26)
        Me.lblSpecialMemo1.Margin = New System.Windows.Forms.Padding(5)
        Me.lblSpecialMemo1.Name = "lblSpecialMemo1"
        Me.lblSpecialMemo1.Size = New System.Drawing.Size(394, 20)
        Me.lblSpecialMemo1.TabIndex = 1
        Me.lblSpecialMemo1.Text = "メモ１："
        Me.lblSpecialMemo1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtMemo3
        '
        Me.txtMemo3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo3.Location = New System.Drawing.Point(539, 354)
        Me.txtMemo3.MaxLength = 16000
        Me.txtMemo3.Multiline = True
        Me.txtMemo3.Name = "txtMemo3"
        Me.txtMemo3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMemo3.Size = New System.Drawing.Size(392, 114)
        Me.txtMemo3.TabIndex = 6
        '
        'txtMemo2
        '
        Me.txtMemo2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo2.Location = New System.Drawing.Point(539, 204)
        Me.txtMemo2.MaxLength = 16000
        Me.txtMemo2.Multiline = True
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMemo2.Size = New System.Drawing.Size(392, 114)
        Me.txtMemo2.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.txtSpecialText5)
        Me.GroupBox1.Controls.Add(Me.lblSpecialDay1)
        Me.GroupBox1.Controls.Add(Me.txtSpecialText4)
        Me.GroupBox1.Controls.Add(Me.lblSpecialText1)
        Me.GroupBox1.Controls.Add(Me.txtSpecialText3)
        Me.GroupBox1.Controls.Add(Me.lblSpecialDay2)
        Me.GroupBox1.Controls.Add(Me.txtSpecialText2)
        Me.GroupBox1.Controls.Add(Me.lblSpecialText2)
        Me.GroupBox1.Controls.Add(Me.txtSpecialText1)
        Me.GroupBox1.Controls.Add(Me.lblSpecialText4)
        Me.GroupBox1.Controls.Add(Me.dttSpecialDay3)
        Me.GroupBox1.Controls.Add(Me.lblSpecialDay3)
        Me.GroupBox1.Controls.Add(Me.dttSpecialDay2)
        Me.GroupBox1.Controls.Add(Me.lblSpecialText3)
        Me.GroupBox1.Controls.Add(Me.dttSpecialDay1)
        Me.GroupBox1.Controls.Add(Me.lblSpecialText5)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 380)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(47, 321)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(326, 36)
        Me.Label70.TabIndex = 16
        Me.Label70.Text = "これらの項目は［マスターデータ(M)］－［顧客情報 名称変更(S)］から" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目名称を変更することが可能です。"
        '
        'txtSpecialText5
        '
        Me.txtSpecialText5.Location = New System.Drawing.Point(156, 260)
        Me.txtSpecialText5.MaxLength = 50
        Me.txtSpecialText5.Name = "txtSpecialText5"
        Me.txtSpecialText5.Size = New System.Drawing.Size(200, 19)
        Me.txtSpecialText5.TabIndex = 15
        '
        'lblSpecialDay1
        '
        Me.lblSpecialDay1.Location = New System.Drawing.Point(20, 20)
        Me.lblSpecialDay1.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSpecialDay1.Name = "lblSpecialDay1"
        Me.lblSpecialDay1.Size = New System.Drawing.Size(130, 19)
        Me.lblSpecialDay1.TabIndex = 0
        Me.lblSpecialDay1.Text = "日付入力欄１："
        Me.lblSpecialDay1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialText4
        '
        Me.txtSpecialText4.Location = New System.Drawing.Point(156, 230)
        Me.txtSpecialText4.MaxLength = 50
        Me.txtSpecialText4.Name = "txtSpecialText4"
        Me.txtSpecialText4.Size = New System.Drawing.Size(200, 19)
        Me.txtSpecialText4.TabIndex = 13
        '
        'lblSpecialText1
        '
        Me.lblSpecialText1.Location = New System.Drawing.Point(20, 140)
        Me.lblSpecialText1.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSpecialText1.Name = "lblSpecialText1"
        Me.lblSpecialText1.Size = New System.Drawing.Size(130, 19)
        Me.lblSpecialText1.TabIndex = 6
        Me.lblSpecialText1.Text = "自由入力欄１："
        Me.lblSpecialText1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialText3
        '
        Me.txtSpecialText3.Location = New System.Drawing.Point(156, 200)
        Me.txtSpecialText3.MaxLength = 50
        Me.txtSpecialText3.Name = "txtSpecialText3"
        Me.txtSpecialText3.Size = New System.Drawing.Size(200, 19)
        Me.txtSpecialText3.TabIndex = 11
        '
        'lblSpecialDay2
        '
        Me.lblSpecialDay2.Location = New System.Drawing.Point(20, 50)
        Me.lblSpecialDay2.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSpecialDay2.Name = "lblSpecialDay2"
        Me.lblSpecialDay2.Size = New System.Drawing.Size(130, 19)
        Me.lblSpecialDay2.TabIndex = 2
        Me.lblSpecialDay2.Text = "日付入力欄２："
        Me.lblSpecialDay2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialText2
        '
        Me.txtSpecialText2.Location = New System.Drawing.Point(156, 170)
        Me.txtSpecialText2.MaxLength = 50
        Me.txtSpecialText2.Name = "txtSpecialText2"
        Me.txtSpecialText2.Size = New System.Drawing.Size(200, 19)
        Me.txtSpecialText2.TabIndex = 9
        '
        'lblSpecialText2
        '
        Me.lblSpecialText2.Location = New System.Drawing.Point(20, 170)
        Me.lblSpecialText2.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSpecialText2.Name = "lblSpecialText2"
        Me.lblSpecialText2.Size = New System.Drawing.Size(130, 19)
        Me.lblSpecialText2.TabIndex = 8
        Me.lblSpecialText2.Text = "自由入力欄２："
        Me.lblSpecialText2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialText1
        '
        Me.txtSpecialText1.Location = New System.Drawing.Point(156, 140)
        Me.txtSpecialText1.MaxLength = 50
        Me.txtSpecialText1.Name = "txtSpecialText1"
        Me.txtSpecialText1.Size = New System.Drawing.Size(200, 19)
        Me.txtSpecialText1.TabIndex = 7
        '
        'lblSpecialText4
        '
        Me.lblSpecialText4.Location = New System.Drawing.Point(20, 230)
        Me.lblSpecialText4.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSpecialText4.Name = "lblSpecialText4"
        Me.lblSpecialText4.Size = New System.Drawing.Size(130, 19)
        Me.lblSpecialText4.TabIndex = 12
        Me.lblSpecialText4.Text = "自由入力欄４："
        Me.lblSpecialText4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dttSpecialDay3
        '
        Me.dttSpecialDay3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSpecialDay3.Location = New System.Drawing.Point(156, 78)
        Me.dttSpecialDay3.MaskedFormat = "yyyy年MM月dd日"
        Me.dttSpecialDay3.Name = "dttSpecialDay3"
        Me.dttSpecialDay3.ReadOnly = False
        Me.dttSpecialDay3.Size = New System.Drawing.Size(137, 23)
        Me.dttSpecialDay3.TabIndex = 5
        '
        'lblSpecialDay3
        '
        Me.lblSpecialDay3.Location = New System.Drawing.Point(20, 80)
        Me.lblSpecialDay3.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSpecialDay3.Name = "lblSpecialDay3"
        Me.lblSpecialDay3.Size = New System.Drawing.Size(130, 19)
        Me.lblSpecialDay3.TabIndex = 4
        Me.lblSpecialDay3.Text = "日付入力欄３："
        Me.lblSpecialDay3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dttSpecialDay2
        '
        Me.dttSpecialDay2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSpecialDay2.Location = New System.Drawing.Point(156, 48)
        Me.dttSpecialDay2.MaskedFormat = "yyyy年MM月dd日"
        Me.dttSpecialDay2.Name = "dttSpecialDay2"
        Me.dttSpecialDay2.ReadOnly = False
        Me.dttSpecialDay2.Size = New System.Drawing.Size(137, 23)
        Me.dttSpecialDay2.TabIndex = 3
        '
        'lblSpecialText3
        '
        Me.lblSpecialText3.Location = New System.Drawing.Point(20, 200)
        Me.lblSpecialText3.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSpecialText3.Name = "lblSpecialText3"
        Me.lblSpecialText3.Size = New System.Drawing.Size(130, 19)
        Me.lblSpecialText3.TabIndex = 10
        Me.lblSpecialText3.Text = "自由入力欄３："
        Me.lblSpecialText3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dttSpecialDay1
        '
        Me.dttSpecialDay1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSpecialDay1.Location = New System.Drawing.Point(156, 18)
        Me.dttSpecialDay1.MaskedFormat = "yyyy年MM月dd日"
        Me.dttSpecialDay1.Name = "dttSpecialDay1"
        Me.dttSpecialDay1.ReadOnly = False
        Me.dttSpecialDay1.Size = New System.Drawing.Size(137, 23)
        Me.dttSpecialDay1.TabIndex = 1
        '
        'lblSpecialText5
        '
        Me.lblSpecialText5.Location = New System.Drawing.Point(20, 260)
        Me.lblSpecialText5.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSpecialText5.Name = "lblSpecialText5"
        Me.lblSpecialText5.Size = New System.Drawing.Size(130, 19)
        Me.lblSpecialText5.TabIndex = 14
        Me.lblSpecialText5.Text = "自由入力欄５："
        Me.lblSpecialText5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucCustomerOther
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.GroupBox5)
        Me.Name = "ucCustomerOther"
        Me.Size = New System.Drawing.Size(1000, 608)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMemo1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialMemo3 As System.Windows.Forms.Label
    Friend WithEvents lblSpecialMemo2 As System.Windows.Forms.Label
    Friend WithEvents lblSpecialMemo1 As System.Windows.Forms.Label
    Friend WithEvents txtMemo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMemo2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText5 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialDay1 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText4 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialText1 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialDay2 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialText2 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialText4 As System.Windows.Forms.Label
    Friend WithEvents dttSpecialDay3 As Dsr.Controls.DateTimeTextBox
    Friend WithEvents lblSpecialDay3 As System.Windows.Forms.Label
    Friend WithEvents dttSpecialDay2 As Dsr.Controls.DateTimeTextBox
    Friend WithEvents lblSpecialText3 As System.Windows.Forms.Label
    Friend WithEvents dttSpecialDay1 As Dsr.Controls.DateTimeTextBox
    Friend WithEvents lblSpecialText5 As System.Windows.Forms.Label

End Class
