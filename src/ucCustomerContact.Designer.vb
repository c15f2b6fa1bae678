<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCustomerContact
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCustomerContact))
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("全て", 0, 0)
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFolder = New System.Windows.Forms.Button()
        Me.ilIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tv = New System.Windows.Forms.TreeView()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.wb = New SafeWebBrowser()
        Me.uaAttachment = New TelreLin.ucAttachment()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.dgv = New TelreLin.DataGridViewMouseDownEx()
        Me.colContactId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactStatus = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colContactStaffName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactSDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactFilePath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactLimitDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTantouName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactTantou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactFolderId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "対応履歴："
        '
        'btnFolder
        '
        Me.btnFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFolder.Location = New System.Drawing.Point(8, 565)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(255, 35)
        Me.btnFolder.TabIndex = 1
        Me.btnFolder.Text = "共通／個別　フォルダの管理"
        Me.btnFolder.UseVisualStyleBackColor = True
        '
        'ilIcon
        '
        Me.ilIcon.ImageStream = CType(resources.GetObject("ilIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.ilIcon.Images.SetKeyName(0, "Folder_stuffed.ico")
        Me.ilIcon.Images.SetKeyName(1, "Favorites.ico")
        Me.ilIcon.Images.SetKeyName(2, "Folder_Closed.png")
        Me.ilIcon.Images.SetKeyName(3, "Folder_Open.png")
        Me.ilIcon.Images.SetKeyName(4, "Users.ico")
        '
        'tv
        '
        Me.tv.AllowDrop = True
        Me.tv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tv.FullRowSelect = True
        Me.tv.HideSelection = False
        Me.tv.HotTracking = True
        Me.tv.ImageIndex = 0
        Me.tv.ImageList = Me.ilIcon
        Me.tv.Location = New System.Drawing.Point(8, 23)
        Me.tv.Name = "tv"
        TreeNode2.ImageIndex = 0
        TreeNode2.Name = "RootNode"
        TreeNode2.SelectedImageIndex = 0
        TreeNode2.Tag = "-1"
        TreeNode2.Text = "全て"
        Me.tv.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.tv.SelectedImageIndex = 0
        Me.tv.ShowLines = False
        Me.tv.ShowPlusMinus = False
        Me.tv.ShowRootLines = False
        Me.tv.Size = New System.Drawing.Size(255, 536)
        Me.tv.TabIndex = 6
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(267, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 12)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "対応履歴："
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.uaAttachment)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Location = New System.Drawing.Point(269, 209)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(723, 391)
        Me.Panel2.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.wb)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(715, 295)
        Me.Panel1.TabIndex = 20
        '
        'wb
        '
        Me.wb.AllowWebBrowserDrop = False
        Me.wb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb.Location = New System.Drawing.Point(0, 0)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Name = "wb"
        Me.wb.Size = New System.Drawing.Size(713, 293)
        Me.wb.TabIndex = 18
        '
        'uaAttachment
        '
        Me.uaAttachment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uaAttachment.IconSize = New System.Drawing.Size(24, 24)
        Me.uaAttachment.Location = New System.Drawing.Point(3, 316)
        Me.uaAttachment.Name = "uaAttachment"
        Me.uaAttachment.ReadOnly = True
        Me.uaAttachment.Size = New System.Drawing.Size(715, 70)
        Me.uaAttachment.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(3, 301)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(69, 12)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "関連ファイル："
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.ColumnHeadersHeight = 25
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colContactId, Me.colContactStatus, Me.colContactStaffName, Me.colContactSDate, Me.colContactType, Me.colContactTitle, Me.colContactDetail, Me.colContactFilePath, Me.colContactLimitDate, Me.colTantouName, Me.colContactTantou, Me.colContactFolderId})
        Me.dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv.Location = New System.Drawing.Point(269, 23)
        Me.dgv.MouseDownCancel = False
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 21
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(723, 180)
        Me.dgv.TabIndex = 8
        Me.dgv.TabStop = False
        '
        'colContactId
        '
        Me.colContactId.HeaderText = "対応履歴番号"
        Me.colContactId.Name = "colContactId"
        Me.colContactId.Visible = False
        '
        'colContactStatus
        '
        Me.colContactStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colContactStatus.HeaderText = "済"
        Me.colContactStatus.Name = "colContactStatus"
        Me.colContactStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colContactStatus.Width = 42
        '
        'colContactStaffName
        '
        Me.colContactStaffName.HeaderText = "関係者名"
        Me.colContactStaffName.Name = "colContactStaffName"
        Me.colContactStaffName.Visible = False
        '
        'colContactSDate
        '
        Me.colContactSDate.HeaderText = "対応日"
        Me.colContactSDate.Name = "colContactSDate"
        Me.colContactSDate.ReadOnly = True
        Me.colContactSDate.Width = 160
        '
        'colContactType
        '
        Me.colContactType.HeaderText = "対応分類"
        Me.colContactType.Name = "colContactType"
        Me.colContactType.ReadOnly = True
        '
        'colContactTitle
        '
        Me.colContactTitle.HeaderText = "概要"
        Me.colContactTitle.Name = "colContactTitle"
        Me.colContactTitle.ReadOnly = True
        Me.colContactTitle.Width = 287
        '
        'colContactDetail
        '
        Me.colContactDetail.HeaderText = "内容"
        Me.colContactDetail.Name = "colContactDetail"
        Me.colContactDetail.ReadOnly = True
        Me.colContactDetail.Visible = False
        Me.colContactDetail.Width = 137
        '
        'colContactFilePath
        '
        Me.colContactFilePath.HeaderText = "ファイルパス"
        Me.colContactFilePath.Name = "colContactFilePath"
        Me.colContactFilePath.ReadOnly = True
        Me.colContactFilePath.Visible = False
        '
        'colContactLimitDate
        '
        Me.colContactLimitDate.HeaderText = "対応期限"
        Me.colContactLimitDate.Name = "colContactLimitDate"
        Me.colContactLimitDate.ReadOnly = True
        Me.colContactLimitDate.Width = 90
        '
        'colTantouName
        '
        Me.colTantouName.HeaderText = "担当者"
        Me.colTantouName.Name = "colTantouName"
        Me.colTantouName.ReadOnly = True
        '
        'colContactTantou
        '
        Me.colContactTantou.HeaderText = "記録者"
        Me.colContactTantou.Name = "colContactTantou"
        Me.colContactTantou.ReadOnly = True
        '
        'colContactFolderId
        '
        Me.colContactFolderId.HeaderText = "*****ContactFolderId"
        Me.colContactFolderId.Name = "colContactFolderId"
        Me.colContactFolderId.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "対応履歴番号"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "関係者名"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "対応日"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 160
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "対応分類"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "概要"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 287
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "内容"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 137
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "ファイルパス"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "対応期限"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 90
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "記録者"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "*****ContactFolderId"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'ucCustomerContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.btnFolder)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucCustomerContact"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(1000, 608)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFolder As System.Windows.Forms.Button
    Friend WithEvents ilIcon As System.Windows.Forms.ImageList
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents dgv As DataGridViewMouseDownEx
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents uaAttachment As ucAttachment
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactStatus As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colContactStaffName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactSDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactFilePath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactLimitDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTantouName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactTantou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactFolderId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents wb As System.Windows.Forms.WebBrowser

End Class
