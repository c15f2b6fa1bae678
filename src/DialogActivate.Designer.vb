<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogActivate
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnTrial = New System.Windows.Forms.Button
        Me.lblLeft = New System.Windows.Forms.Label
        Me.bwRegist = New System.ComponentModel.BackgroundWorker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ttHint = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtLicense = New System.Windows.Forms.TextBox
        Me.btnActivate = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnTrial
        '
        Me.btnTrial.Location = New System.Drawing.Point(12, 161)
        Me.btnTrial.Name = "btnTrial"
        Me.btnTrial.Size = New System.Drawing.Size(330, 30)
        Me.btnTrial.TabIndex = 15
        Me.btnTrial.Text = "起動"
        Me.btnTrial.UseVisualStyleBackColor = True
        '
        'lblLeft
        '
        Me.lblLeft.AutoSize = True
        Me.lblLeft.Location = New System.Drawing.Point(12, 143)
        Me.lblLeft.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(208, 12)
        Me.lblLeft.TabIndex = 14
        Me.lblLeft.Text = "（yyyy年MM月dd日までご利用頂けます。）"
        '
        'bwRegist
        '
        Me.bwRegist.WorkerReportsProgress = True
        Me.bwRegist.WorkerSupportsCancellation = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 125)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "ライセンス認証せずに利用する。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ライセンスキーを入力してください。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(86, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(226, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "（ハイフンあり、ハイフンなし どちらでもOKです。）"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "ライセンスキー："
        '
        'txtLicense
        '
        Me.txtLicense.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLicense.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLicense.Location = New System.Drawing.Point(88, 39)
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.Size = New System.Drawing.Size(206, 19)
        Me.txtLicense.TabIndex = 10
        Me.txtLicense.Text = "000000-000000-000000-000000"
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(12, 76)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(330, 30)
        Me.btnActivate.TabIndex = 12
        Me.btnActivate.Text = "認証"
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'DialogActivate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(354, 212)
        Me.Controls.Add(Me.btnTrial)
        Me.Controls.Add(Me.lblLeft)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtLicense)
        Me.Controls.Add(Me.btnActivate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsMainForm = True
        Me.MaximizeBox = False
        Me.MinimizeBox = True
        Me.Name = "DialogActivate"
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "起動確認"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTrial As System.Windows.Forms.Button
    Friend WithEvents lblLeft As System.Windows.Forms.Label
    Friend WithEvents bwRegist As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ttHint As System.Windows.Forms.ToolTip
    Friend WithEvents txtLicense As System.Windows.Forms.TextBox
    Friend WithEvents btnActivate As System.Windows.Forms.Button
End Class
