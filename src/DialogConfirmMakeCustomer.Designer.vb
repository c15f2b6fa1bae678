<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogConfirmMakeCustomer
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
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnMakeCustomer = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(300, 30)
        Me.lblMessage.Text = "顧客が選択されていません。" & vbLf & "どのように保存しますか？"
        '
        'btnMakeCustomer
        '
        Me.btnMakeCustomer.Location = New System.Drawing.Point(12, 48)
        Me.btnMakeCustomer.Name = "btnMakeCustomer"
        Me.btnMakeCustomer.Size = New System.Drawing.Size(300, 26)
        Me.btnMakeCustomer.TabIndex = 0
        Me.btnMakeCustomer.Text = "新しい顧客として登録して保存(&N)"
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(12, 78)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(300, 26)
        Me.btnConnect.TabIndex = 1
        Me.btnConnect.Text = "登録済みの顧客を選択する(&C)"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(12, 108)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(300, 26)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "顧客を指定せずに保存(&S)"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(212, 144)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 25)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "キャンセル"
        '
        'DialogConfirmMakeCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(324, 180)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnMakeCustomer)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogConfirmMakeCustomer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "売上の保存"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnMakeCustomer As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
