<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCustomerOfficial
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAddLink = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.dgvOfficial = New System.Windows.Forms.DataGridView()
        Me.colOfficialLinkId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialLinkJump = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colOfficialType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialKana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialMail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialPost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblOfficialCount = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvOfficial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddLink, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnInsert, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnUpdate, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDelete, 3, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 572)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(480, 33)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnAddLink
        '
        Me.btnAddLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddLink.Location = New System.Drawing.Point(3, 3)
        Me.btnAddLink.Name = "btnAddLink"
        Me.btnAddLink.Size = New System.Drawing.Size(138, 27)
        Me.btnAddLink.TabIndex = 1
        Me.btnAddLink.Text = "追加（既存顧客）"
        Me.btnAddLink.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnInsert.Location = New System.Drawing.Point(147, 3)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(138, 27)
        Me.btnInsert.TabIndex = 1
        Me.btnInsert.Text = "追加（手入力）"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnUpdate.Location = New System.Drawing.Point(291, 3)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(90, 27)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "修正"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDelete.Location = New System.Drawing.Point(387, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 27)
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.Text = "削除"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'dgvOfficial
        '
        Me.dgvOfficial.AllowUserToAddRows = False
        Me.dgvOfficial.AllowUserToDeleteRows = False
        Me.dgvOfficial.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgvOfficial.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvOfficial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOfficial.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvOfficial.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOfficial.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOfficial.ColumnHeadersHeight = 35
        Me.dgvOfficial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvOfficial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOfficialLinkId, Me.colOfficialId, Me.colOfficialLinkJump, Me.colOfficialType, Me.colOfficialCode, Me.colOfficialName, Me.colOfficialKana, Me.colOfficialTel, Me.colOfficialMail, Me.colOfficialCompany, Me.colOfficialUnit, Me.colOfficialPost, Me.colOfficialMemo})
        Me.dgvOfficial.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvOfficial.Location = New System.Drawing.Point(3, 24)
        Me.dgvOfficial.MultiSelect = False
        Me.dgvOfficial.Name = "dgvOfficial"
        Me.dgvOfficial.RowHeadersVisible = False
        Me.dgvOfficial.RowTemplate.Height = 25
        Me.dgvOfficial.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOfficial.Size = New System.Drawing.Size(994, 542)
        Me.dgvOfficial.TabIndex = 30
        Me.dgvOfficial.TabStop = False
        '
        'colOfficialLinkId
        '
        Me.colOfficialLinkId.HeaderText = "_____CustomerId"
        Me.colOfficialLinkId.Name = "colOfficialLinkId"
        Me.colOfficialLinkId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOfficialLinkId.Visible = False
        Me.colOfficialLinkId.Width = 80
        '
        'colOfficialId
        '
        Me.colOfficialId.HeaderText = "_____OfficialId"
        Me.colOfficialId.Name = "colOfficialId"
        Me.colOfficialId.ReadOnly = True
        Me.colOfficialId.Visible = False
        '
        'colOfficialLinkJump
        '
        Me.colOfficialLinkJump.HeaderText = "ﾘﾝｸ先へ移動"
        Me.colOfficialLinkJump.Name = "colOfficialLinkJump"
        Me.colOfficialLinkJump.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colOfficialLinkJump.Text = ""
        Me.colOfficialLinkJump.Width = 60
        '
        'colOfficialType
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colOfficialType.DefaultCellStyle = DataGridViewCellStyle3
        Me.colOfficialType.HeaderText = "関係者区分"
        Me.colOfficialType.Name = "colOfficialType"
        Me.colOfficialType.ReadOnly = True
        Me.colOfficialType.Width = 70
        '
        'colOfficialCode
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colOfficialCode.DefaultCellStyle = DataGridViewCellStyle4
        Me.colOfficialCode.HeaderText = "関係者コード" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "顧客コード"
        Me.colOfficialCode.Name = "colOfficialCode"
        Me.colOfficialCode.ReadOnly = True
        '
        'colOfficialName
        '
        Me.colOfficialName.HeaderText = "氏名"
        Me.colOfficialName.Name = "colOfficialName"
        Me.colOfficialName.ReadOnly = True
        Me.colOfficialName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOfficialName.Width = 120
        '
        'colOfficialKana
        '
        Me.colOfficialKana.HeaderText = "ﾌﾘｶﾞﾅ"
        Me.colOfficialKana.Name = "colOfficialKana"
        Me.colOfficialKana.ReadOnly = True
        Me.colOfficialKana.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colOfficialTel
        '
        Me.colOfficialTel.HeaderText = "電話番号"
        Me.colOfficialTel.Name = "colOfficialTel"
        Me.colOfficialTel.ReadOnly = True
        '
        'colOfficialMail
        '
        Me.colOfficialMail.HeaderText = "メールアドレス"
        Me.colOfficialMail.Name = "colOfficialMail"
        Me.colOfficialMail.ReadOnly = True
        Me.colOfficialMail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colOfficialMail.Width = 200
        '
        'colOfficialCompany
        '
        Me.colOfficialCompany.HeaderText = "会社名"
        Me.colOfficialCompany.Name = "colOfficialCompany"
        Me.colOfficialCompany.ReadOnly = True
        '
        'colOfficialUnit
        '
        Me.colOfficialUnit.HeaderText = "部署"
        Me.colOfficialUnit.Name = "colOfficialUnit"
        Me.colOfficialUnit.ReadOnly = True
        '
        'colOfficialPost
        '
        Me.colOfficialPost.HeaderText = "役職"
        Me.colOfficialPost.Name = "colOfficialPost"
        Me.colOfficialPost.ReadOnly = True
        '
        'colOfficialMemo
        '
        Me.colOfficialMemo.HeaderText = "備考"
        Me.colOfficialMemo.Name = "colOfficialMemo"
        Me.colOfficialMemo.ReadOnly = True
        Me.colOfficialMemo.Width = 200
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label46.Location = New System.Drawing.Point(97, 9)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(433, 12)
        Me.Label46.TabIndex = 32
        Me.Label46.Text = "顧客一覧、CSV出力などの関係者1～3はリンク以外の上位3名に割り振られます。"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(4, 9)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 31
        Me.Label35.Text = "関係者リスト"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOfficialCount
        '
        Me.lblOfficialCount.Location = New System.Drawing.Point(802, 9)
        Me.lblOfficialCount.Name = "lblOfficialCount"
        Me.lblOfficialCount.Size = New System.Drawing.Size(189, 12)
        Me.lblOfficialCount.TabIndex = 33
        Me.lblOfficialCount.Text = "表示件数 9,999,999件"
        Me.lblOfficialCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ucCustomerOfficial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblOfficialCount)
        Me.Controls.Add(Me.dgvOfficial)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ucCustomerOfficial"
        Me.Size = New System.Drawing.Size(1000, 608)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvOfficial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAddLink As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents dgvOfficial As System.Windows.Forms.DataGridView
    Friend WithEvents colOfficialLinkId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialLinkJump As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colOfficialType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialKana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialTel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialMail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialPost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblOfficialCount As System.Windows.Forms.Label

End Class
