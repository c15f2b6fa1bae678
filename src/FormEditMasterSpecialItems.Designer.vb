<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditMasterSpecialItems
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
        Me.lblMaster1 = New System.Windows.Forms.Label
        Me.txtMaster1 = New System.Windows.Forms.TextBox
        Me.lblMaster2 = New System.Windows.Forms.Label
        Me.txtMaster2 = New System.Windows.Forms.TextBox
        Me.lblDay1 = New System.Windows.Forms.Label
        Me.txtDay1 = New System.Windows.Forms.TextBox
        Me.lblDay2 = New System.Windows.Forms.Label
        Me.txtDay2 = New System.Windows.Forms.TextBox
        Me.lblDay3 = New System.Windows.Forms.Label
        Me.txtDay3 = New System.Windows.Forms.TextBox
        Me.lblText1 = New System.Windows.Forms.Label
        Me.txtText1 = New System.Windows.Forms.TextBox
        Me.lblText2 = New System.Windows.Forms.Label
        Me.txtText2 = New System.Windows.Forms.TextBox
        Me.lblText3 = New System.Windows.Forms.Label
        Me.txtText3 = New System.Windows.Forms.TextBox
        Me.lblText4 = New System.Windows.Forms.Label
        Me.txtText4 = New System.Windows.Forms.TextBox
        Me.lblText5 = New System.Windows.Forms.Label
        Me.txtText5 = New System.Windows.Forms.TextBox
        Me.lblMemo1 = New System.Windows.Forms.Label
        Me.txtMemo1 = New System.Windows.Forms.TextBox
        Me.lblMemo2 = New System.Windows.Forms.Label
        Me.txtMemo2 = New System.Windows.Forms.TextBox
        Me.lblMemo3 = New System.Windows.Forms.Label
        Me.txtMemo3 = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMaster1
        '
        Me.lblMaster1.Location = New System.Drawing.Point(12, 17)
        Me.lblMaster1.Name = "lblMaster1"
        Me.lblMaster1.AutoSize = True
        Me.lblMaster1.Text = "マスター１"
        Me.Controls.Add(Me.lblMaster1)
        '
        'txtMaster1
        '
        Me.txtMaster1.Location = New System.Drawing.Point(110, 14)
        Me.txtMaster1.Name = "txtMaster1"
        Me.txtMaster1.Size = New System.Drawing.Size(220, 19)
        Me.txtMaster1.TabIndex = 0
        Me.txtMaster1.MaxLength = 20
        Me.Controls.Add(Me.txtMaster1)
        '
        'lblMaster2
        '
        Me.lblMaster2.Location = New System.Drawing.Point(12, 43)
        Me.lblMaster2.Name = "lblMaster2"
        Me.lblMaster2.AutoSize = True
        Me.lblMaster2.Text = "マスター２"
        Me.Controls.Add(Me.lblMaster2)
        '
        'txtMaster2
        '
        Me.txtMaster2.Location = New System.Drawing.Point(110, 40)
        Me.txtMaster2.Name = "txtMaster2"
        Me.txtMaster2.Size = New System.Drawing.Size(220, 19)
        Me.txtMaster2.TabIndex = 1
        Me.txtMaster2.MaxLength = 20
        Me.Controls.Add(Me.txtMaster2)
        '
        'lblDay1
        '
        Me.lblDay1.Location = New System.Drawing.Point(12, 69)
        Me.lblDay1.Name = "lblDay1"
        Me.lblDay1.AutoSize = True
        Me.lblDay1.Text = "日付入力欄１"
        Me.Controls.Add(Me.lblDay1)
        '
        'txtDay1
        '
        Me.txtDay1.Location = New System.Drawing.Point(110, 66)
        Me.txtDay1.Name = "txtDay1"
        Me.txtDay1.Size = New System.Drawing.Size(220, 19)
        Me.txtDay1.TabIndex = 2
        Me.txtDay1.MaxLength = 20
        Me.Controls.Add(Me.txtDay1)
        '
        'lblDay2
        '
        Me.lblDay2.Location = New System.Drawing.Point(12, 95)
        Me.lblDay2.Name = "lblDay2"
        Me.lblDay2.AutoSize = True
        Me.lblDay2.Text = "日付入力欄２"
        Me.Controls.Add(Me.lblDay2)
        '
        'txtDay2
        '
        Me.txtDay2.Location = New System.Drawing.Point(110, 92)
        Me.txtDay2.Name = "txtDay2"
        Me.txtDay2.Size = New System.Drawing.Size(220, 19)
        Me.txtDay2.TabIndex = 3
        Me.txtDay2.MaxLength = 20
        Me.Controls.Add(Me.txtDay2)
        '
        'lblDay3
        '
        Me.lblDay3.Location = New System.Drawing.Point(12, 121)
        Me.lblDay3.Name = "lblDay3"
        Me.lblDay3.AutoSize = True
        Me.lblDay3.Text = "日付入力欄３"
        Me.Controls.Add(Me.lblDay3)
        '
        'txtDay3
        '
        Me.txtDay3.Location = New System.Drawing.Point(110, 118)
        Me.txtDay3.Name = "txtDay3"
        Me.txtDay3.Size = New System.Drawing.Size(220, 19)
        Me.txtDay3.TabIndex = 4
        Me.txtDay3.MaxLength = 20
        Me.Controls.Add(Me.txtDay3)
        '
        'lblText1
        '
        Me.lblText1.Location = New System.Drawing.Point(12, 147)
        Me.lblText1.Name = "lblText1"
        Me.lblText1.AutoSize = True
        Me.lblText1.Text = "自由入力欄１"
        Me.Controls.Add(Me.lblText1)
        '
        'txtText1
        '
        Me.txtText1.Location = New System.Drawing.Point(110, 144)
        Me.txtText1.Name = "txtText1"
        Me.txtText1.Size = New System.Drawing.Size(220, 19)
        Me.txtText1.TabIndex = 5
        Me.txtText1.MaxLength = 20
        Me.Controls.Add(Me.txtText1)
        '
        'lblText2
        '
        Me.lblText2.Location = New System.Drawing.Point(12, 173)
        Me.lblText2.Name = "lblText2"
        Me.lblText2.AutoSize = True
        Me.lblText2.Text = "自由入力欄２"
        Me.Controls.Add(Me.lblText2)
        '
        'txtText2
        '
        Me.txtText2.Location = New System.Drawing.Point(110, 170)
        Me.txtText2.Name = "txtText2"
        Me.txtText2.Size = New System.Drawing.Size(220, 19)
        Me.txtText2.TabIndex = 6
        Me.txtText2.MaxLength = 20
        Me.Controls.Add(Me.txtText2)
        '
        'lblText3
        '
        Me.lblText3.Location = New System.Drawing.Point(12, 199)
        Me.lblText3.Name = "lblText3"
        Me.lblText3.AutoSize = True
        Me.lblText3.Text = "自由入力欄３"
        Me.Controls.Add(Me.lblText3)
        '
        'txtText3
        '
        Me.txtText3.Location = New System.Drawing.Point(110, 196)
        Me.txtText3.Name = "txtText3"
        Me.txtText3.Size = New System.Drawing.Size(220, 19)
        Me.txtText3.TabIndex = 7
        Me.txtText3.MaxLength = 20
        Me.Controls.Add(Me.txtText3)
        '
        'lblText4
        '
        Me.lblText4.Location = New System.Drawing.Point(12, 225)
        Me.lblText4.Name = "lblText4"
        Me.lblText4.AutoSize = True
        Me.lblText4.Text = "自由入力欄４"
        Me.Controls.Add(Me.lblText4)
        '
        'txtText4
        '
        Me.txtText4.Location = New System.Drawing.Point(110, 222)
        Me.txtText4.Name = "txtText4"
        Me.txtText4.Size = New System.Drawing.Size(220, 19)
        Me.txtText4.TabIndex = 8
        Me.txtText4.MaxLength = 20
        Me.Controls.Add(Me.txtText4)
        '
        'lblText5
        '
        Me.lblText5.Location = New System.Drawing.Point(12, 251)
        Me.lblText5.Name = "lblText5"
        Me.lblText5.AutoSize = True
        Me.lblText5.Text = "自由入力欄５"
        Me.Controls.Add(Me.lblText5)
        '
        'txtText5
        '
        Me.txtText5.Location = New System.Drawing.Point(110, 248)
        Me.txtText5.Name = "txtText5"
        Me.txtText5.Size = New System.Drawing.Size(220, 19)
        Me.txtText5.TabIndex = 9
        Me.txtText5.MaxLength = 20
        Me.Controls.Add(Me.txtText5)
        '
        'lblMemo1
        '
        Me.lblMemo1.Location = New System.Drawing.Point(12, 277)
        Me.lblMemo1.Name = "lblMemo1"
        Me.lblMemo1.AutoSize = True
        Me.lblMemo1.Text = "メモ１"
        Me.Controls.Add(Me.lblMemo1)
        '
        'txtMemo1
        '
        Me.txtMemo1.Location = New System.Drawing.Point(110, 274)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Size = New System.Drawing.Size(220, 19)
        Me.txtMemo1.TabIndex = 10
        Me.txtMemo1.MaxLength = 20
        Me.Controls.Add(Me.txtMemo1)
        '
        'lblMemo2
        '
        Me.lblMemo2.Location = New System.Drawing.Point(12, 303)
        Me.lblMemo2.Name = "lblMemo2"
        Me.lblMemo2.AutoSize = True
        Me.lblMemo2.Text = "メモ２"
        Me.Controls.Add(Me.lblMemo2)
        '
        'txtMemo2
        '
        Me.txtMemo2.Location = New System.Drawing.Point(110, 300)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Size = New System.Drawing.Size(220, 19)
        Me.txtMemo2.TabIndex = 11
        Me.txtMemo2.MaxLength = 20
        Me.Controls.Add(Me.txtMemo2)
        '
        'lblMemo3
        '
        Me.lblMemo3.Location = New System.Drawing.Point(12, 329)
        Me.lblMemo3.Name = "lblMemo3"
        Me.lblMemo3.AutoSize = True
        Me.lblMemo3.Text = "メモ３"
        Me.Controls.Add(Me.lblMemo3)
        '
        'txtMemo3
        '
        Me.txtMemo3.Location = New System.Drawing.Point(110, 326)
        Me.txtMemo3.Name = "txtMemo3"
        Me.txtMemo3.Size = New System.Drawing.Size(220, 19)
        Me.txtMemo3.TabIndex = 12
        Me.txtMemo3.MaxLength = 20
        Me.Controls.Add(Me.txtMemo3)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(164, 358)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "保存(&S)"
        Me.Controls.Add(Me.btnSave)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(250, 358)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "キャンセル"
        Me.Controls.Add(Me.btnCancel)
        '
        'FormEditMasterSpecialItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(344, 394)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEditMasterSpecialItems"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客情報 名称変更"
        Me.CancelButton = Me.btnCancel
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMaster1 As System.Windows.Forms.Label
    Friend WithEvents txtMaster1 As System.Windows.Forms.TextBox
    Friend WithEvents lblMaster2 As System.Windows.Forms.Label
    Friend WithEvents txtMaster2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay1 As System.Windows.Forms.Label
    Friend WithEvents txtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay2 As System.Windows.Forms.Label
    Friend WithEvents txtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents lblDay3 As System.Windows.Forms.Label
    Friend WithEvents txtDay3 As System.Windows.Forms.TextBox
    Friend WithEvents lblText1 As System.Windows.Forms.Label
    Friend WithEvents txtText1 As System.Windows.Forms.TextBox
    Friend WithEvents lblText2 As System.Windows.Forms.Label
    Friend WithEvents txtText2 As System.Windows.Forms.TextBox
    Friend WithEvents lblText3 As System.Windows.Forms.Label
    Friend WithEvents txtText3 As System.Windows.Forms.TextBox
    Friend WithEvents lblText4 As System.Windows.Forms.Label
    Friend WithEvents txtText4 As System.Windows.Forms.TextBox
    Friend WithEvents lblText5 As System.Windows.Forms.Label
    Friend WithEvents txtText5 As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo1 As System.Windows.Forms.Label
    Friend WithEvents txtMemo1 As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo2 As System.Windows.Forms.Label
    Friend WithEvents txtMemo2 As System.Windows.Forms.TextBox
    Friend WithEvents lblMemo3 As System.Windows.Forms.Label
    Friend WithEvents txtMemo3 As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
