<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSelectColumns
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
        Me.lblAll = New System.Windows.Forms.Label
        Me.lstAll = New System.Windows.Forms.ListBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.lblSelected = New System.Windows.Forms.Label
        Me.lstSelected = New System.Windows.Forms.ListBox
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblAll
        '
        Me.lblAll.Location = New System.Drawing.Point(12, 10)
        Me.lblAll.Name = "lblAll"
        Me.lblAll.AutoSize = True
        Me.lblAll.Text = "表示しない項目"
        Me.Controls.Add(Me.lblAll)
        '
        'lstAll
        '
        Me.lstAll.Location = New System.Drawing.Point(12, 28)
        Me.lstAll.Name = "lstAll"
        Me.lstAll.Size = New System.Drawing.Size(180, 300)
        Me.lstAll.TabIndex = 0
        Me.lstAll.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstAll.IntegralHeight = False
        Me.Controls.Add(Me.lstAll)
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(200, 120)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(70, 25)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "追加 ＞"
        Me.Controls.Add(Me.btnAdd)
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(200, 150)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(70, 25)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.Text = "＜ 削除"
        Me.Controls.Add(Me.btnRemove)
        '
        'lblSelected
        '
        Me.lblSelected.Location = New System.Drawing.Point(278, 10)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.AutoSize = True
        Me.lblSelected.Text = "表示する項目（上から左の列）"
        Me.Controls.Add(Me.lblSelected)
        '
        'lstSelected
        '
        Me.lstSelected.Location = New System.Drawing.Point(278, 28)
        Me.lstSelected.Name = "lstSelected"
        Me.lstSelected.Size = New System.Drawing.Size(180, 300)
        Me.lstSelected.TabIndex = 3
        Me.lstSelected.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSelected.IntegralHeight = False
        Me.Controls.Add(Me.lstSelected)
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(466, 120)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(60, 25)
        Me.btnUp.TabIndex = 4
        Me.btnUp.Text = "上へ(&U)"
        Me.Controls.Add(Me.btnUp)
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(466, 150)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(60, 25)
        Me.btnDown.TabIndex = 5
        Me.btnDown.Text = "下へ(&D)"
        Me.Controls.Add(Me.btnDown)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(360, 340)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.Controls.Add(Me.btnOK)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(446, 340)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "キャンセル"
        Me.Controls.Add(Me.btnCancel)
        '
        'DialogSelectColumns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(538, 376)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogSelectColumns"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客一覧 表示項目選択"
        Me.CancelButton = Me.btnCancel
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAll As System.Windows.Forms.Label
    Friend WithEvents lstAll As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents lstSelected As System.Windows.Forms.ListBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
