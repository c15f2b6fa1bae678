<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSearchCustomerCondition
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbMain = New System.Windows.Forms.GroupBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.chkCustomerType0 = New System.Windows.Forms.CheckBox()
        Me.chkCustomerType1 = New System.Windows.Forms.CheckBox()
        Me.lnkAdvancedSearch = New System.Windows.Forms.LinkLabel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.lblKana = New System.Windows.Forms.Label()
        Me.txtCustomerKana = New System.Windows.Forms.TextBox()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.chkShowAll = New System.Windows.Forms.CheckBox()
        Me.lblLimitter = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.gbMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbMain
        '
        Me.gbMain.Controls.Add(Me.lblType)
        Me.gbMain.Controls.Add(Me.chkCustomerType0)
        Me.gbMain.Controls.Add(Me.chkCustomerType1)
        Me.gbMain.Controls.Add(Me.lnkAdvancedSearch)
        Me.gbMain.Controls.Add(Me.lblName)
        Me.gbMain.Controls.Add(Me.txtCustomerName)
        Me.gbMain.Controls.Add(Me.lblKana)
        Me.gbMain.Controls.Add(Me.txtCustomerKana)
        Me.gbMain.Controls.Add(Me.lblTel)
        Me.gbMain.Controls.Add(Me.txtTel)
        Me.gbMain.Controls.Add(Me.lblGroup)
        Me.gbMain.Controls.Add(Me.cmbGroup)
        Me.gbMain.Controls.Add(Me.chkShowAll)
        Me.gbMain.Controls.Add(Me.lblLimitter)
        Me.gbMain.Controls.Add(Me.btnSearch)
        Me.gbMain.Controls.Add(Me.btnReset)
        Me.gbMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbMain.Location = New System.Drawing.Point(0, 0)
        Me.gbMain.Name = "gbMain"
        Me.gbMain.Size = New System.Drawing.Size(342, 152)
        Me.gbMain.TabIndex = 0
        Me.gbMain.TabStop = False
        Me.gbMain.Text = "検索条件"
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(4, 14)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(64, 16)
        Me.lblType.TabIndex = 0
        Me.lblType.Text = "顧客種別："
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCustomerType0
        '
        Me.chkCustomerType0.AutoSize = True
        Me.chkCustomerType0.Checked = True
        Me.chkCustomerType0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCustomerType0.Location = New System.Drawing.Point(72, 14)
        Me.chkCustomerType0.Name = "chkCustomerType0"
        Me.chkCustomerType0.Size = New System.Drawing.Size(48, 16)
        Me.chkCustomerType0.TabIndex = 1
        Me.chkCustomerType0.Text = "個人"
        Me.chkCustomerType0.UseVisualStyleBackColor = True
        '
        'chkCustomerType1
        '
        Me.chkCustomerType1.AutoSize = True
        Me.chkCustomerType1.Checked = True
        Me.chkCustomerType1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCustomerType1.Location = New System.Drawing.Point(124, 14)
        Me.chkCustomerType1.Name = "chkCustomerType1"
        Me.chkCustomerType1.Size = New System.Drawing.Size(48, 16)
        Me.chkCustomerType1.TabIndex = 2
        Me.chkCustomerType1.Text = "法人"
        Me.chkCustomerType1.UseVisualStyleBackColor = True
        '
        'lnkAdvancedSearch
        '
        Me.lnkAdvancedSearch.AutoSize = True
        Me.lnkAdvancedSearch.Location = New System.Drawing.Point(252, 16)
        Me.lnkAdvancedSearch.Name = "lnkAdvancedSearch"
        Me.lnkAdvancedSearch.Size = New System.Drawing.Size(53, 12)
        Me.lnkAdvancedSearch.TabIndex = 3
        Me.lnkAdvancedSearch.TabStop = True
        Me.lnkAdvancedSearch.Text = "詳細検索"
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(4, 32)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(64, 19)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "顧客名："
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Location = New System.Drawing.Point(72, 32)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(240, 19)
        Me.txtCustomerName.TabIndex = 5
        '
        'lblKana
        '
        Me.lblKana.Location = New System.Drawing.Point(4, 52)
        Me.lblKana.Name = "lblKana"
        Me.lblKana.Size = New System.Drawing.Size(64, 19)
        Me.lblKana.TabIndex = 6
        Me.lblKana.Text = "フリガナ："
        Me.lblKana.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerKana
        '
        Me.txtCustomerKana.Location = New System.Drawing.Point(72, 52)
        Me.txtCustomerKana.Name = "txtCustomerKana"
        Me.txtCustomerKana.Size = New System.Drawing.Size(240, 19)
        Me.txtCustomerKana.TabIndex = 7
        '
        'lblTel
        '
        Me.lblTel.Location = New System.Drawing.Point(4, 72)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(64, 19)
        Me.lblTel.TabIndex = 8
        Me.lblTel.Text = "電話番号："
        Me.lblTel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTel
        '
        Me.txtTel.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel.Location = New System.Drawing.Point(72, 72)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(140, 19)
        Me.txtTel.TabIndex = 9
        '
        'lblGroup
        '
        Me.lblGroup.Location = New System.Drawing.Point(4, 92)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(64, 20)
        Me.lblGroup.TabIndex = 10
        Me.lblGroup.Text = "グループ："
        Me.lblGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(72, 92)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(240, 20)
        Me.cmbGroup.TabIndex = 11
        '
        'chkShowAll
        '
        Me.chkShowAll.AutoSize = True
        Me.chkShowAll.Location = New System.Drawing.Point(6, 116)
        Me.chkShowAll.Name = "chkShowAll"
        Me.chkShowAll.Size = New System.Drawing.Size(72, 16)
        Me.chkShowAll.TabIndex = 12
        Me.chkShowAll.Text = "全件表示"
        Me.chkShowAll.UseVisualStyleBackColor = True
        '
        'lblLimitter
        '
        Me.lblLimitter.AutoSize = True
        Me.lblLimitter.ForeColor = System.Drawing.Color.Red
        Me.lblLimitter.Location = New System.Drawing.Point(78, 118)
        Me.lblLimitter.Name = "lblLimitter"
        Me.lblLimitter.Size = New System.Drawing.Size(77, 12)
        Me.lblLimitter.TabIndex = 13
        Me.lblLimitter.Text = "表示件数制限"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(176, 113)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(66, 22)
        Me.btnSearch.TabIndex = 14
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(246, 113)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(66, 22)
        Me.btnReset.TabIndex = 15
        Me.btnReset.Text = "リセット"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'ucSearchCustomerCondition
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.gbMain)
        Me.Name = "ucSearchCustomerCondition"
        Me.Size = New System.Drawing.Size(342, 152)
        Me.gbMain.ResumeLayout(False)
        Me.gbMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents gbMain As System.Windows.Forms.GroupBox
    Private WithEvents lblType As System.Windows.Forms.Label
    Private WithEvents chkCustomerType0 As System.Windows.Forms.CheckBox
    Private WithEvents chkCustomerType1 As System.Windows.Forms.CheckBox
    Private WithEvents lnkAdvancedSearch As System.Windows.Forms.LinkLabel
    Private WithEvents lblName As System.Windows.Forms.Label
    Private WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Private WithEvents lblKana As System.Windows.Forms.Label
    Private WithEvents txtCustomerKana As System.Windows.Forms.TextBox
    Private WithEvents lblTel As System.Windows.Forms.Label
    Private WithEvents txtTel As System.Windows.Forms.TextBox
    Private WithEvents lblGroup As System.Windows.Forms.Label
    Private WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Private WithEvents chkShowAll As System.Windows.Forms.CheckBox
    Private WithEvents lblLimitter As System.Windows.Forms.Label
    Private WithEvents btnSearch As System.Windows.Forms.Button
    Private WithEvents btnReset As System.Windows.Forms.Button

End Class
