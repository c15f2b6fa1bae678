Namespace CustomerManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditMasterProduct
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditMasterProduct))
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.cmbProductGroup = New System.Windows.Forms.ComboBox
        Me.pdbs = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbKana = New System.Windows.Forms.TextBox
        Me.tbMemo = New System.Windows.Forms.TextBox
        Me.tbName = New System.Windows.Forms.TextBox
        Me.ltbPrice = New Dsr.Controls.LimitedTextBox
        Me.ltbCode = New Dsr.Controls.LimitedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tsMenu.SuspendLayout()
        CType(Me.pdbs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(354, 32)
        Me.tsMenu.TabIndex = 1
        Me.tsMenu.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(66, 29)
        Me.tsbExit.Text = "戻る(&X)"
        Me.tsbExit.ToolTipText = "画面を閉じて一覧画面に戻ります。"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 29)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(69, 29)
        Me.tsbSave.Text = "保存(&S)"
        Me.tsbSave.ToolTipText = "現在のデータを保存して一覧画面に戻ります。"
        '
        'cmbProductGroup
        '
        Me.cmbProductGroup.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.pdbs, "ProductGroupId", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbProductGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProductGroup.FormattingEnabled = True
        Me.cmbProductGroup.Location = New System.Drawing.Point(111, 147)
        Me.cmbProductGroup.Name = "cmbProductGroup"
        Me.cmbProductGroup.Size = New System.Drawing.Size(220, 20)
        Me.cmbProductGroup.TabIndex = 20
        '
        'pdbs
        '
        Me.pdbs.DataSource = GetType(FormMasterProduct.ProductData)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(15, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 12)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "商品グループ："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(213, 186)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "円"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(15, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 12)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "備考："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(15, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 12)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "価格（税込）："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 12)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "商品名カナ："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbKana
        '
        Me.tbKana.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.pdbs, "ProductKana", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.tbKana.Location = New System.Drawing.Point(111, 113)
        Me.tbKana.MaxLength = 30
        Me.tbKana.Name = "tbKana"
        Me.tbKana.Size = New System.Drawing.Size(220, 19)
        Me.tbKana.TabIndex = 18
        '
        'tbMemo
        '
        Me.tbMemo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.pdbs, "Biko", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.tbMemo.Location = New System.Drawing.Point(111, 218)
        Me.tbMemo.MaxLength = 16000
        Me.tbMemo.Multiline = True
        Me.tbMemo.Name = "tbMemo"
        Me.tbMemo.Size = New System.Drawing.Size(220, 192)
        Me.tbMemo.TabIndex = 25
        '
        'tbName
        '
        Me.tbName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.pdbs, "ProductName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.tbName.Location = New System.Drawing.Point(111, 78)
        Me.tbName.MaxLength = 30
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(220, 19)
        Me.tbName.TabIndex = 16
        '
        'ltbPrice
        '
        Me.ltbPrice.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.pdbs, "Price", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ltbPrice.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbPrice.InputTextType = Dsr.Controls.LimitedTextBox.TextType.Numeric
        Me.ltbPrice.Location = New System.Drawing.Point(113, 183)
        Me.ltbPrice.MaxLength = 10
        Me.ltbPrice.MaxValue = 999999999
        Me.ltbPrice.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbPrice.MinValue = -999999999
        Me.ltbPrice.Name = "ltbPrice"
        Me.ltbPrice.Size = New System.Drawing.Size(100, 19)
        Me.ltbPrice.TabIndex = 22
        Me.ltbPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ltbCode
        '
        Me.ltbCode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.pdbs, "ProductCode", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ltbCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbCode.InputTextType = Dsr.Controls.LimitedTextBox.TextType.AlphaNumeric
        Me.ltbCode.Location = New System.Drawing.Point(111, 43)
        Me.ltbCode.ManualPattern = "0123456789"
        Me.ltbCode.MaxLength = 10
        Me.ltbCode.MaxValue = 32767
        Me.ltbCode.MinusColor = System.Drawing.SystemColors.WindowText
        Me.ltbCode.MinValue = -32768
        Me.ltbCode.Name = "ltbCode"
        Me.ltbCode.Size = New System.Drawing.Size(100, 19)
        Me.ltbCode.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "商品名："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "商品コード："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FormEditMasterProduct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(354, 452)
        Me.Controls.Add(Me.cmbProductGroup)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbKana)
        Me.Controls.Add(Me.tbMemo)
        Me.Controls.Add(Me.tbName)
        Me.Controls.Add(Me.ltbPrice)
        Me.Controls.Add(Me.ltbCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tsMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormEditMasterProduct"
        Me.Text = "商品情報－{0}－"
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        CType(Me.pdbs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbProductGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbKana As System.Windows.Forms.TextBox
    Friend WithEvents tbMemo As System.Windows.Forms.TextBox
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents ltbPrice As Dsr.Controls.LimitedTextBox
    Friend WithEvents ltbCode As Dsr.Controls.LimitedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pdbs As System.Windows.Forms.BindingSource
End Class
End Namespace
