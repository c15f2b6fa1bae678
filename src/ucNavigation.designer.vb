<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNavigation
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
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Me.dgv = New System.Windows.Forms.DataGridView
		Me.colSortKey = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.colMessage = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.flpFilter = New System.Windows.Forms.FlowLayoutPanel
		Me.chkShowProject = New System.Windows.Forms.CheckBox
		Me.chkShowContact = New System.Windows.Forms.CheckBox
		Me.chkShowSchedule = New System.Windows.Forms.CheckBox
		Me.chkShowEvent = New System.Windows.Forms.CheckBox
		Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
		CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.flpFilter.SuspendLayout()
		Me.SuspendLayout()
		'
		'dgv
		'
		Me.dgv.AllowUserToAddRows = False
		Me.dgv.AllowUserToDeleteRows = False
		Me.dgv.AllowUserToResizeColumns = False
		Me.dgv.AllowUserToResizeRows = False
		Me.dgv.BackgroundColor = System.Drawing.Color.WhiteSmoke
		Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.dgv.ColumnHeadersHeight = 25
		Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSortKey, Me.colMessage, Me.colType})
		Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dgv.Location = New System.Drawing.Point(0, 0)
		Me.dgv.Margin = New System.Windows.Forms.Padding(0)
		Me.dgv.MultiSelect = False
		Me.dgv.Name = "dgv"
		Me.dgv.RowHeadersVisible = False
		Me.dgv.RowTemplate.Height = 21
		Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgv.Size = New System.Drawing.Size(279, 154)
		Me.dgv.TabIndex = 2
		'
		'colSortKey
		'
		Me.colSortKey.HeaderText = "*****SORT_KEY"
		Me.colSortKey.Name = "colSortKey"
		Me.colSortKey.Visible = False
		'
		'colMessage
		'
		Me.colMessage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.colMessage.HeaderText = "通知情報"
		Me.colMessage.Name = "colMessage"
		Me.colMessage.ReadOnly = True
		'
		'colType
		'
		Me.colType.HeaderText = "種別"
		Me.colType.Name = "colType"
		Me.colType.Visible = False
		'
		'flpFilter
		'
		Me.flpFilter.Controls.Add(Me.chkShowProject)
		Me.flpFilter.Controls.Add(Me.chkShowContact)
		Me.flpFilter.Controls.Add(Me.chkShowSchedule)
		Me.flpFilter.Controls.Add(Me.chkShowEvent)
		Me.flpFilter.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.flpFilter.Location = New System.Drawing.Point(0, 154)
		Me.flpFilter.Name = "flpFilter"
		Me.flpFilter.Size = New System.Drawing.Size(279, 22)
		Me.flpFilter.TabIndex = 3
		'
		'chkShowProject
		'
		Me.chkShowProject.AutoSize = True
		Me.chkShowProject.Location = New System.Drawing.Point(3, 3)
		Me.chkShowProject.Name = "chkShowProject"
		Me.chkShowProject.Size = New System.Drawing.Size(48, 16)
		Me.chkShowProject.TabIndex = 4
		Me.chkShowProject.Text = "商談"
		Me.chkShowProject.UseVisualStyleBackColor = True
		'
		'chkShowContact
		'
		Me.chkShowContact.AutoSize = True
		Me.chkShowContact.Location = New System.Drawing.Point(57, 3)
		Me.chkShowContact.Name = "chkShowContact"
		Me.chkShowContact.Size = New System.Drawing.Size(72, 16)
		Me.chkShowContact.TabIndex = 0
		Me.chkShowContact.Text = "対応履歴"
		Me.chkShowContact.UseVisualStyleBackColor = True
		'
		'chkShowSchedule
		'
		Me.chkShowSchedule.AutoSize = True
		Me.chkShowSchedule.Location = New System.Drawing.Point(135, 3)
		Me.chkShowSchedule.Name = "chkShowSchedule"
		Me.chkShowSchedule.Size = New System.Drawing.Size(71, 16)
		Me.chkShowSchedule.TabIndex = 1
		Me.chkShowSchedule.Text = "ｽｹｼﾞｭｰﾙ"
		Me.chkShowSchedule.UseVisualStyleBackColor = True
		'
		'chkShowEvent
		'
		Me.chkShowEvent.AutoSize = True
		Me.chkShowEvent.Location = New System.Drawing.Point(212, 3)
		Me.chkShowEvent.Name = "chkShowEvent"
		Me.chkShowEvent.Size = New System.Drawing.Size(64, 16)
		Me.chkShowEvent.TabIndex = 2
		Me.chkShowEvent.Text = "お知らせ"
		Me.chkShowEvent.UseVisualStyleBackColor = True
		'
		'DataGridViewTextBoxColumn1
		'
		Me.DataGridViewTextBoxColumn1.HeaderText = "*****SORT_KEY"
		Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
		Me.DataGridViewTextBoxColumn1.Visible = False
		'
		'DataGridViewTextBoxColumn2
		'
		Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.DataGridViewTextBoxColumn2.HeaderText = "通知情報"
		Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
		Me.DataGridViewTextBoxColumn2.ReadOnly = True
		'
		'DataGridViewTextBoxColumn3
		'
		Me.DataGridViewTextBoxColumn3.HeaderText = "種別"
		Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
		Me.DataGridViewTextBoxColumn3.Visible = False
		'
		'ucNavigation
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Controls.Add(Me.dgv)
		Me.Controls.Add(Me.flpFilter)
		Me.Name = "ucNavigation"
		Me.Size = New System.Drawing.Size(279, 176)
		CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
		Me.flpFilter.ResumeLayout(False)
		Me.flpFilter.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents dgv As System.Windows.Forms.DataGridView
	Friend WithEvents colSortKey As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colMessage As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents flpFilter As System.Windows.Forms.FlowLayoutPanel
	Friend WithEvents chkShowContact As System.Windows.Forms.CheckBox
	Friend WithEvents chkShowSchedule As System.Windows.Forms.CheckBox
	Friend WithEvents chkShowEvent As System.Windows.Forms.CheckBox
	Friend WithEvents chkShowProject As System.Windows.Forms.CheckBox
	Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
