<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCustomerSchedule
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblTitle = New System.Windows.Forms.Label
        Me.dgvScheduleList = New System.Windows.Forms.DataGridView
        Me.colScheduleId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScheduleStatus = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colScheduleSDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScheduleCustomerId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScheduleCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScheduleTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScheduleDetail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSchedulePlace = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScheduleTantouName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label66 = New System.Windows.Forms.Label
        Me.txtScheduleTantouName = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtSchedulePlace = New System.Windows.Forms.TextBox
        Me.txtScheduleTitle = New System.Windows.Forms.TextBox
        Me.txtScheduleSDate = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtScheduleDetail = New System.Windows.Forms.TextBox
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvScheduleList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(91, 12)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "スケジュール履歴："
        '
        'dgvScheduleList
        '
        Me.dgvScheduleList.AllowUserToAddRows = False
        Me.dgvScheduleList.AllowUserToDeleteRows = False
        Me.dgvScheduleList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgvScheduleList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvScheduleList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvScheduleList.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvScheduleList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvScheduleList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvScheduleList.ColumnHeadersHeight = 25
        Me.dgvScheduleList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvScheduleList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colScheduleId, Me.colScheduleStatus, Me.colScheduleSDate, Me.colScheduleCustomerId, Me.colScheduleCustomerName, Me.colScheduleTitle, Me.colScheduleDetail, Me.colSchedulePlace, Me.colScheduleTantouName})
        Me.dgvScheduleList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvScheduleList.Location = New System.Drawing.Point(8, 23)
        Me.dgvScheduleList.MultiSelect = False
        Me.dgvScheduleList.Name = "dgvScheduleList"
        Me.dgvScheduleList.RowHeadersVisible = False
        Me.dgvScheduleList.RowTemplate.Height = 21
        Me.dgvScheduleList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvScheduleList.Size = New System.Drawing.Size(984, 236)
        Me.dgvScheduleList.TabIndex = 1
        Me.dgvScheduleList.TabStop = False
        '
        'colScheduleId
        '
        Me.colScheduleId.HeaderText = "_____ShceduleId"
        Me.colScheduleId.Name = "colScheduleId"
        Me.colScheduleId.Visible = False
        '
        'colScheduleStatus
        '
        Me.colScheduleStatus.HeaderText = "済"
        Me.colScheduleStatus.Name = "colScheduleStatus"
        Me.colScheduleStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colScheduleStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colScheduleStatus.Width = 40
        '
        'colScheduleSDate
        '
        Me.colScheduleSDate.HeaderText = "予定日時"
        Me.colScheduleSDate.Name = "colScheduleSDate"
        Me.colScheduleSDate.ReadOnly = True
        Me.colScheduleSDate.Width = 130
        '
        'colScheduleCustomerId
        '
        Me.colScheduleCustomerId.HeaderText = "_____CustomerId"
        Me.colScheduleCustomerId.Name = "colScheduleCustomerId"
        Me.colScheduleCustomerId.Visible = False
        '
        'colScheduleCustomerName
        '
        Me.colScheduleCustomerName.HeaderText = "お客様"
        Me.colScheduleCustomerName.Name = "colScheduleCustomerName"
        Me.colScheduleCustomerName.ReadOnly = True
        Me.colScheduleCustomerName.Width = 120
        '
        'colScheduleTitle
        '
        Me.colScheduleTitle.HeaderText = "タイトル"
        Me.colScheduleTitle.Name = "colScheduleTitle"
        Me.colScheduleTitle.ReadOnly = True
        Me.colScheduleTitle.Width = 150
        '
        'colScheduleDetail
        '
        Me.colScheduleDetail.HeaderText = "内容"
        Me.colScheduleDetail.Name = "colScheduleDetail"
        Me.colScheduleDetail.ReadOnly = True
        Me.colScheduleDetail.Width = 291
        '
        'colSchedulePlace
        '
        Me.colSchedulePlace.HeaderText = "場所"
        Me.colSchedulePlace.Name = "colSchedulePlace"
        Me.colSchedulePlace.ReadOnly = True
        Me.colSchedulePlace.Width = 150
        '
        'colScheduleTantouName
        '
        Me.colScheduleTantouName.HeaderText = "担当者"
        Me.colScheduleTantouName.Name = "colScheduleTantouName"
        Me.colScheduleTantouName.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label66)
        Me.Panel1.Controls.Add(Me.txtScheduleTantouName)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.txtSchedulePlace)
        Me.Panel1.Controls.Add(Me.txtScheduleTitle)
        Me.Panel1.Controls.Add(Me.txtScheduleSDate)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.txtScheduleDetail)
        Me.Panel1.Location = New System.Drawing.Point(8, 265)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 335)
        Me.Panel1.TabIndex = 2
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(749, 13)
        Me.Label66.Margin = New System.Windows.Forms.Padding(3)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(47, 12)
        Me.Label66.TabIndex = 4
        Me.Label66.Text = "担当者："
        '
        'txtScheduleTantouName
        '
        Me.txtScheduleTantouName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleTantouName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtScheduleTantouName.Location = New System.Drawing.Point(802, 10)
        Me.txtScheduleTantouName.Name = "txtScheduleTantouName"
        Me.txtScheduleTantouName.ReadOnly = True
        Me.txtScheduleTantouName.Size = New System.Drawing.Size(162, 19)
        Me.txtScheduleTantouName.TabIndex = 5
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(20, 311)
        Me.Label33.Margin = New System.Windows.Forms.Padding(3)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(35, 12)
        Me.Label33.TabIndex = 8
        Me.Label33.Text = "場所："
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(9, 38)
        Me.Label67.Margin = New System.Windows.Forms.Padding(3)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(46, 12)
        Me.Label67.TabIndex = 2
        Me.Label67.Text = "タイトル："
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 13)
        Me.Label36.Margin = New System.Windows.Forms.Padding(3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(47, 12)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "予定日："
        '
        'txtSchedulePlace
        '
        Me.txtSchedulePlace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSchedulePlace.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSchedulePlace.Location = New System.Drawing.Point(61, 308)
        Me.txtSchedulePlace.Name = "txtSchedulePlace"
        Me.txtSchedulePlace.ReadOnly = True
        Me.txtSchedulePlace.Size = New System.Drawing.Size(353, 19)
        Me.txtSchedulePlace.TabIndex = 9
        '
        'txtScheduleTitle
        '
        Me.txtScheduleTitle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleTitle.Location = New System.Drawing.Point(61, 35)
        Me.txtScheduleTitle.Name = "txtScheduleTitle"
        Me.txtScheduleTitle.ReadOnly = True
        Me.txtScheduleTitle.Size = New System.Drawing.Size(250, 19)
        Me.txtScheduleTitle.TabIndex = 3
        '
        'txtScheduleSDate
        '
        Me.txtScheduleSDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleSDate.Location = New System.Drawing.Point(61, 10)
        Me.txtScheduleSDate.Name = "txtScheduleSDate"
        Me.txtScheduleSDate.ReadOnly = True
        Me.txtScheduleSDate.Size = New System.Drawing.Size(250, 19)
        Me.txtScheduleSDate.TabIndex = 0
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(20, 66)
        Me.Label38.Margin = New System.Windows.Forms.Padding(3)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 12)
        Me.Label38.TabIndex = 7
        Me.Label38.Text = "内容："
        '
        'txtScheduleDetail
        '
        Me.txtScheduleDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScheduleDetail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtScheduleDetail.Location = New System.Drawing.Point(61, 60)
        Me.txtScheduleDetail.Multiline = True
        Me.txtScheduleDetail.Name = "txtScheduleDetail"
        Me.txtScheduleDetail.ReadOnly = True
        Me.txtScheduleDetail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtScheduleDetail.Size = New System.Drawing.Size(913, 242)
        Me.txtScheduleDetail.TabIndex = 6
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "_____ShceduleId"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "予定日時"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 130
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "_____CustomerId"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "お客様"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 120
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "タイトル"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "内容"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 291
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "場所"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 150
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "担当者"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'ucCustomerSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgvScheduleList)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "ucCustomerSchedule"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(1000, 608)
        CType(Me.dgvScheduleList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dgvScheduleList As System.Windows.Forms.DataGridView
    Friend WithEvents colScheduleId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScheduleStatus As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colScheduleSDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScheduleCustomerId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScheduleCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScheduleTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScheduleDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSchedulePlace As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScheduleTantouName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtScheduleTantouName As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtSchedulePlace As System.Windows.Forms.TextBox
    Friend WithEvents txtScheduleTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtScheduleSDate As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtScheduleDetail As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
