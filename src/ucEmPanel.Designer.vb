<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEmPanel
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
        Me.pnlNameC = New System.Windows.Forms.Panel()
        Me.rdoNameC5 = New System.Windows.Forms.RadioButton()
        Me.rdoNameC4 = New System.Windows.Forms.RadioButton()
        Me.rdoNameC3 = New System.Windows.Forms.RadioButton()
        Me.rdoNameC2 = New System.Windows.Forms.RadioButton()
        Me.rdoNameC1 = New System.Windows.Forms.RadioButton()
        Me.rdoNameC0 = New System.Windows.Forms.RadioButton()
        Me.pnlNameP = New System.Windows.Forms.Panel()
        Me.rdoNameP10 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP5 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP9 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP4 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP8 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP3 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP7 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP2 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP6 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP1 = New System.Windows.Forms.RadioButton()
        Me.rdoNameP0 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlNameC.SuspendLayout()
        Me.pnlNameP.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlNameC
        '
        Me.pnlNameC.Controls.Add(Me.rdoNameC5)
        Me.pnlNameC.Controls.Add(Me.rdoNameC4)
        Me.pnlNameC.Controls.Add(Me.rdoNameC3)
        Me.pnlNameC.Controls.Add(Me.rdoNameC2)
        Me.pnlNameC.Controls.Add(Me.rdoNameC1)
        Me.pnlNameC.Controls.Add(Me.rdoNameC0)
        Me.pnlNameC.Location = New System.Drawing.Point(9, 90)
        Me.pnlNameC.Name = "pnlNameC"
        Me.pnlNameC.Size = New System.Drawing.Size(323, 37)
        Me.pnlNameC.TabIndex = 3
        '
        'rdoNameC5
        '
        Me.rdoNameC5.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC5.Location = New System.Drawing.Point(259, 3)
        Me.rdoNameC5.Name = "rdoNameC5"
        Me.rdoNameC5.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameC5.TabIndex = 5
        Me.rdoNameC5.TabStop = True
        Me.rdoNameC5.Text = " "
        Me.rdoNameC5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC5.UseVisualStyleBackColor = True
        '
        'rdoNameC4
        '
        Me.rdoNameC4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC4.Location = New System.Drawing.Point(209, 3)
        Me.rdoNameC4.Name = "rdoNameC4"
        Me.rdoNameC4.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameC4.TabIndex = 4
        Me.rdoNameC4.TabStop = True
        Me.rdoNameC4.Text = " "
        Me.rdoNameC4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC4.UseVisualStyleBackColor = True
        '
        'rdoNameC3
        '
        Me.rdoNameC3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC3.Location = New System.Drawing.Point(159, 3)
        Me.rdoNameC3.Name = "rdoNameC3"
        Me.rdoNameC3.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameC3.TabIndex = 3
        Me.rdoNameC3.TabStop = True
        Me.rdoNameC3.Text = " "
        Me.rdoNameC3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC3.UseVisualStyleBackColor = True
        '
        'rdoNameC2
        '
        Me.rdoNameC2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC2.Location = New System.Drawing.Point(109, 3)
        Me.rdoNameC2.Name = "rdoNameC2"
        Me.rdoNameC2.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameC2.TabIndex = 2
        Me.rdoNameC2.TabStop = True
        Me.rdoNameC2.Text = " "
        Me.rdoNameC2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC2.UseVisualStyleBackColor = True
        '
        'rdoNameC1
        '
        Me.rdoNameC1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC1.Location = New System.Drawing.Point(59, 3)
        Me.rdoNameC1.Name = "rdoNameC1"
        Me.rdoNameC1.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameC1.TabIndex = 1
        Me.rdoNameC1.TabStop = True
        Me.rdoNameC1.Text = " "
        Me.rdoNameC1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC1.UseVisualStyleBackColor = True
        '
        'rdoNameC0
        '
        Me.rdoNameC0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameC0.Location = New System.Drawing.Point(9, 3)
        Me.rdoNameC0.Name = "rdoNameC0"
        Me.rdoNameC0.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameC0.TabIndex = 0
        Me.rdoNameC0.TabStop = True
        Me.rdoNameC0.Text = "全て"
        Me.rdoNameC0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameC0.UseVisualStyleBackColor = True
        '
        'pnlNameP
        '
        Me.pnlNameP.Controls.Add(Me.rdoNameP10)
        Me.pnlNameP.Controls.Add(Me.rdoNameP5)
        Me.pnlNameP.Controls.Add(Me.rdoNameP9)
        Me.pnlNameP.Controls.Add(Me.rdoNameP4)
        Me.pnlNameP.Controls.Add(Me.rdoNameP8)
        Me.pnlNameP.Controls.Add(Me.rdoNameP3)
        Me.pnlNameP.Controls.Add(Me.rdoNameP7)
        Me.pnlNameP.Controls.Add(Me.rdoNameP2)
        Me.pnlNameP.Controls.Add(Me.rdoNameP6)
        Me.pnlNameP.Controls.Add(Me.rdoNameP1)
        Me.pnlNameP.Controls.Add(Me.rdoNameP0)
        Me.pnlNameP.Location = New System.Drawing.Point(9, 19)
        Me.pnlNameP.Name = "pnlNameP"
        Me.pnlNameP.Size = New System.Drawing.Size(323, 65)
        Me.pnlNameP.TabIndex = 2
        '
        'rdoNameP10
        '
        Me.rdoNameP10.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP10.Location = New System.Drawing.Point(259, 33)
        Me.rdoNameP10.Name = "rdoNameP10"
        Me.rdoNameP10.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP10.TabIndex = 10
        Me.rdoNameP10.TabStop = True
        Me.rdoNameP10.Tag = "わ    "
        Me.rdoNameP10.Text = "わ"
        Me.rdoNameP10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP10.UseVisualStyleBackColor = True
        '
        'rdoNameP5
        '
        Me.rdoNameP5.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP5.Location = New System.Drawing.Point(259, 3)
        Me.rdoNameP5.Name = "rdoNameP5"
        Me.rdoNameP5.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP5.TabIndex = 5
        Me.rdoNameP5.TabStop = True
        Me.rdoNameP5.Tag = "なにぬねの"
        Me.rdoNameP5.Text = "な"
        Me.rdoNameP5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP5.UseVisualStyleBackColor = True
        '
        'rdoNameP9
        '
        Me.rdoNameP9.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP9.Location = New System.Drawing.Point(209, 33)
        Me.rdoNameP9.Name = "rdoNameP9"
        Me.rdoNameP9.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP9.TabIndex = 9
        Me.rdoNameP9.TabStop = True
        Me.rdoNameP9.Tag = "らりるれろ"
        Me.rdoNameP9.Text = "ら"
        Me.rdoNameP9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP9.UseVisualStyleBackColor = True
        '
        'rdoNameP4
        '
        Me.rdoNameP4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP4.Location = New System.Drawing.Point(209, 3)
        Me.rdoNameP4.Name = "rdoNameP4"
        Me.rdoNameP4.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP4.TabIndex = 4
        Me.rdoNameP4.TabStop = True
        Me.rdoNameP4.Tag = "たちつてと"
        Me.rdoNameP4.Text = "た"
        Me.rdoNameP4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP4.UseVisualStyleBackColor = True
        '
        'rdoNameP8
        '
        Me.rdoNameP8.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP8.Location = New System.Drawing.Point(159, 33)
        Me.rdoNameP8.Name = "rdoNameP8"
        Me.rdoNameP8.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP8.TabIndex = 8
        Me.rdoNameP8.TabStop = True
        Me.rdoNameP8.Tag = "や ゆ よ"
        Me.rdoNameP8.Text = "や"
        Me.rdoNameP8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP8.UseVisualStyleBackColor = True
        '
        'rdoNameP3
        '
        Me.rdoNameP3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP3.Location = New System.Drawing.Point(159, 3)
        Me.rdoNameP3.Name = "rdoNameP3"
        Me.rdoNameP3.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP3.TabIndex = 3
        Me.rdoNameP3.TabStop = True
        Me.rdoNameP3.Tag = "さしすせそ"
        Me.rdoNameP3.Text = "さ"
        Me.rdoNameP3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP3.UseVisualStyleBackColor = True
        '
        'rdoNameP7
        '
        Me.rdoNameP7.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP7.Location = New System.Drawing.Point(109, 33)
        Me.rdoNameP7.Name = "rdoNameP7"
        Me.rdoNameP7.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP7.TabIndex = 7
        Me.rdoNameP7.TabStop = True
        Me.rdoNameP7.Tag = "まみむめも"
        Me.rdoNameP7.Text = "ま"
        Me.rdoNameP7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP7.UseVisualStyleBackColor = True
        '
        'rdoNameP2
        '
        Me.rdoNameP2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP2.Location = New System.Drawing.Point(109, 3)
        Me.rdoNameP2.Name = "rdoNameP2"
        Me.rdoNameP2.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP2.TabIndex = 2
        Me.rdoNameP2.TabStop = True
        Me.rdoNameP2.Tag = "かきくけこ"
        Me.rdoNameP2.Text = "か"
        Me.rdoNameP2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP2.UseVisualStyleBackColor = True
        '
        'rdoNameP6
        '
        Me.rdoNameP6.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP6.Location = New System.Drawing.Point(59, 33)
        Me.rdoNameP6.Name = "rdoNameP6"
        Me.rdoNameP6.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP6.TabIndex = 6
        Me.rdoNameP6.TabStop = True
        Me.rdoNameP6.Tag = "はひふへほ"
        Me.rdoNameP6.Text = "は"
        Me.rdoNameP6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP6.UseVisualStyleBackColor = True
        '
        'rdoNameP1
        '
        Me.rdoNameP1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP1.Location = New System.Drawing.Point(59, 3)
        Me.rdoNameP1.Name = "rdoNameP1"
        Me.rdoNameP1.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP1.TabIndex = 1
        Me.rdoNameP1.TabStop = True
        Me.rdoNameP1.Tag = "あいうえお"
        Me.rdoNameP1.Text = "あ"
        Me.rdoNameP1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP1.UseVisualStyleBackColor = True
        '
        'rdoNameP0
        '
        Me.rdoNameP0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNameP0.Location = New System.Drawing.Point(9, 3)
        Me.rdoNameP0.Name = "rdoNameP0"
        Me.rdoNameP0.Size = New System.Drawing.Size(50, 30)
        Me.rdoNameP0.TabIndex = 0
        Me.rdoNameP0.TabStop = True
        Me.rdoNameP0.Tag = "     "
        Me.rdoNameP0.Text = "なし"
        Me.rdoNameP0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNameP0.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(123, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(209, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "（顧客名カナに前方一致検索をかけます。）"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "50音検索"
        '
        'ucEmPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlNameC)
        Me.Controls.Add(Me.pnlNameP)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Name = "ucEmPanel"
        Me.Size = New System.Drawing.Size(339, 130)
        Me.pnlNameC.ResumeLayout(False)
        Me.pnlNameP.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlNameC As System.Windows.Forms.Panel
    Friend WithEvents rdoNameC5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameC4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameC3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameC2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameC1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameC0 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlNameP As System.Windows.Forms.Panel
    Friend WithEvents rdoNameP10 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP9 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP8 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP7 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP6 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNameP0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
