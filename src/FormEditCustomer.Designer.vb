<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditCustomer
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbInsertData = New System.Windows.Forms.ToolStripButton()
        Me.tsbUpdateData = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteData = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.tpBasic = New System.Windows.Forms.TabPage()
        Me.ucBasic = New ucCustomerBasic()
        Me.tpOther = New System.Windows.Forms.TabPage()
        Me.ucOther = New ucCustomerOther()
        Me.tpOfficial = New System.Windows.Forms.TabPage()
        Me.ucOfficial = New ucCustomerOfficial()
        Me.tpContact = New System.Windows.Forms.TabPage()
        Me.ucContact = New ucCustomerContact()
        Me.tpSales = New System.Windows.Forms.TabPage()
        Me.ucSales = New ucCustomerSales()
        Me.tpSchedule = New System.Windows.Forms.TabPage()
        Me.ucSchedule = New ucCustomerSchedule()
        Me.tpEvent = New System.Windows.Forms.TabPage()
        Me.ucEvent = New ucCustomerEvent()
        Me.tpSummary = New System.Windows.Forms.TabPage()
        Me.ucSummary = New ucCustomerSummary()
        Me.ToolStrip1.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.tpBasic.SuspendLayout()
        Me.tpOther.SuspendLayout()
        Me.tpOfficial.SuspendLayout()
        Me.tpContact.SuspendLayout()
        Me.tpSales.SuspendLayout()
        Me.tpSchedule.SuspendLayout()
        Me.tpEvent.SuspendLayout()
        Me.tpSummary.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbInsertData, Me.tsbUpdateData, Me.tsbDeleteData, Me.tss1, Me.tsbExit, Me.tsbDelete, Me.tsbSave, Me.tsbPrint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbInsertData
        '
        Me.tsbInsertData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbInsertData.Name = "tsbInsertData"
        Me.tsbInsertData.Size = New System.Drawing.Size(70, 22)
        Me.tsbInsertData.Text = "追加(&A)"
        '
        'tsbUpdateData
        '
        Me.tsbUpdateData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbUpdateData.Name = "tsbUpdateData"
        Me.tsbUpdateData.Size = New System.Drawing.Size(70, 22)
        Me.tsbUpdateData.Text = "修正(&E)"
        '
        'tsbDeleteData
        '
        Me.tsbDeleteData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDeleteData.Name = "tsbDeleteData"
        Me.tsbDeleteData.Size = New System.Drawing.Size(70, 22)
        Me.tsbDeleteData.Text = "削除(&R)"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(70, 22)
        Me.tsbExit.Text = "閉じる(&X)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 22)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(70, 22)
        Me.tsbSave.Text = "保存(&S)"
        '
        'tsbPrint
        '
        Me.tsbPrint.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(70, 22)
        Me.tsbPrint.Text = "印刷(&P)"
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        Me.tss1.Size = New System.Drawing.Size(6, 25)
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpBasic)
        Me.tc.Controls.Add(Me.tpOther)
        Me.tc.Controls.Add(Me.tpOfficial)
        Me.tc.Controls.Add(Me.tpContact)
        Me.tc.Controls.Add(Me.tpSales)
        Me.tc.Controls.Add(Me.tpSchedule)
        Me.tc.Controls.Add(Me.tpEvent)
        Me.tc.Controls.Add(Me.tpSummary)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Location = New System.Drawing.Point(0, 25)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(1008, 637)
        Me.tc.TabIndex = 1
        '
        'tpBasic
        '
        Me.tpBasic.Controls.Add(Me.ucBasic)
        Me.tpBasic.Location = New System.Drawing.Point(4, 22)
        Me.tpBasic.Name = "tpBasic"
        Me.tpBasic.Size = New System.Drawing.Size(1000, 611)
        Me.tpBasic.TabIndex = 0
        Me.tpBasic.Text = "基本情報"
        Me.tpBasic.UseVisualStyleBackColor = True
        '
        'ucBasic
        '
        Me.ucBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucBasic.Location = New System.Drawing.Point(0, 0)
        Me.ucBasic.Name = "ucBasic"
        Me.ucBasic.Size = New System.Drawing.Size(1000, 611)
        Me.ucBasic.TabIndex = 0
        '
        'tpOther
        '
        Me.tpOther.Controls.Add(Me.ucOther)
        Me.tpOther.Location = New System.Drawing.Point(4, 22)
        Me.tpOther.Name = "tpOther"
        Me.tpOther.Size = New System.Drawing.Size(1000, 611)
        Me.tpOther.TabIndex = 1
        Me.tpOther.Text = "その他"
        Me.tpOther.UseVisualStyleBackColor = True
        '
        'ucOther
        '
        Me.ucOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucOther.Location = New System.Drawing.Point(0, 0)
        Me.ucOther.Name = "ucOther"
        Me.ucOther.Size = New System.Drawing.Size(1000, 611)
        Me.ucOther.TabIndex = 0
        '
        'tpOfficial
        '
        Me.tpOfficial.Controls.Add(Me.ucOfficial)
        Me.tpOfficial.Location = New System.Drawing.Point(4, 22)
        Me.tpOfficial.Name = "tpOfficial"
        Me.tpOfficial.Size = New System.Drawing.Size(1000, 611)
        Me.tpOfficial.TabIndex = 2
        Me.tpOfficial.Text = "関係者"
        Me.tpOfficial.UseVisualStyleBackColor = True
        '
        'ucOfficial
        '
        Me.ucOfficial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucOfficial.Location = New System.Drawing.Point(0, 0)
        Me.ucOfficial.Name = "ucOfficial"
        Me.ucOfficial.Size = New System.Drawing.Size(1000, 611)
        Me.ucOfficial.TabIndex = 0
        '
        'tpContact
        '
        Me.tpContact.Controls.Add(Me.ucContact)
        Me.tpContact.Location = New System.Drawing.Point(4, 22)
        Me.tpContact.Name = "tpContact"
        Me.tpContact.Size = New System.Drawing.Size(1000, 611)
        Me.tpContact.TabIndex = 3
        Me.tpContact.Text = "対応履歴"
        Me.tpContact.UseVisualStyleBackColor = True
        '
        'ucContact
        '
        Me.ucContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucContact.Location = New System.Drawing.Point(0, 0)
        Me.ucContact.Name = "ucContact"
        Me.ucContact.Size = New System.Drawing.Size(1000, 611)
        Me.ucContact.TabIndex = 0
        '
        'tpSales
        '
        Me.tpSales.Controls.Add(Me.ucSales)
        Me.tpSales.Location = New System.Drawing.Point(4, 22)
        Me.tpSales.Name = "tpSales"
        Me.tpSales.Size = New System.Drawing.Size(1000, 611)
        Me.tpSales.TabIndex = 4
        Me.tpSales.Text = "購買"
        Me.tpSales.UseVisualStyleBackColor = True
        '
        'ucSales
        '
        Me.ucSales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucSales.Location = New System.Drawing.Point(0, 0)
        Me.ucSales.Name = "ucSales"
        Me.ucSales.Size = New System.Drawing.Size(1000, 611)
        Me.ucSales.TabIndex = 0
        '
        'tpSchedule
        '
        Me.tpSchedule.Controls.Add(Me.ucSchedule)
        Me.tpSchedule.Location = New System.Drawing.Point(4, 22)
        Me.tpSchedule.Name = "tpSchedule"
        Me.tpSchedule.Size = New System.Drawing.Size(1000, 611)
        Me.tpSchedule.TabIndex = 5
        Me.tpSchedule.Text = "スケジュール"
        Me.tpSchedule.UseVisualStyleBackColor = True
        '
        'ucSchedule
        '
        Me.ucSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucSchedule.Location = New System.Drawing.Point(0, 0)
        Me.ucSchedule.Name = "ucSchedule"
        Me.ucSchedule.Size = New System.Drawing.Size(1000, 611)
        Me.ucSchedule.TabIndex = 0
        '
        'tpEvent
        '
        Me.tpEvent.Controls.Add(Me.ucEvent)
        Me.tpEvent.Location = New System.Drawing.Point(4, 22)
        Me.tpEvent.Name = "tpEvent"
        Me.tpEvent.Size = New System.Drawing.Size(1000, 611)
        Me.tpEvent.TabIndex = 6
        Me.tpEvent.Text = "お知らせ"
        Me.tpEvent.UseVisualStyleBackColor = True
        '
        'ucEvent
        '
        Me.ucEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucEvent.Location = New System.Drawing.Point(0, 0)
        Me.ucEvent.Name = "ucEvent"
        Me.ucEvent.Size = New System.Drawing.Size(1000, 611)
        Me.ucEvent.TabIndex = 0
        '
        'tpSummary
        '
        Me.tpSummary.Controls.Add(Me.ucSummary)
        Me.tpSummary.Location = New System.Drawing.Point(4, 22)
        Me.tpSummary.Name = "tpSummary"
        Me.tpSummary.Size = New System.Drawing.Size(1000, 611)
        Me.tpSummary.TabIndex = 7
        Me.tpSummary.Text = "サマリー"
        Me.tpSummary.UseVisualStyleBackColor = True
        '
        'ucSummary
        '
        Me.ucSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucSummary.Location = New System.Drawing.Point(0, 0)
        Me.ucSummary.Name = "ucSummary"
        Me.ucSummary.Size = New System.Drawing.Size(1000, 611)
        Me.ucSummary.TabIndex = 0
        '
        'FormEditCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 662)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FormEditCustomer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客情報－{0}－"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tpBasic.ResumeLayout(False)
        Me.tpOther.ResumeLayout(False)
        Me.tpOfficial.ResumeLayout(False)
        Me.tpContact.ResumeLayout(False)
        Me.tpSales.ResumeLayout(False)
        Me.tpSchedule.ResumeLayout(False)
        Me.tpEvent.ResumeLayout(False)
        Me.tpSummary.ResumeLayout(False)
        Me.tc.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbInsertData As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbUpdateData As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDeleteData As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Private WithEvents tss1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tc As System.Windows.Forms.TabControl
    Private WithEvents tpBasic As System.Windows.Forms.TabPage
    Private WithEvents ucBasic As ucCustomerBasic
    Private WithEvents tpOther As System.Windows.Forms.TabPage
    Private WithEvents ucOther As ucCustomerOther
    Private WithEvents tpOfficial As System.Windows.Forms.TabPage
    Private WithEvents ucOfficial As ucCustomerOfficial
    Private WithEvents tpContact As System.Windows.Forms.TabPage
    Private WithEvents ucContact As ucCustomerContact
    Private WithEvents tpSales As System.Windows.Forms.TabPage
    Private WithEvents ucSales As ucCustomerSales
    Private WithEvents tpSchedule As System.Windows.Forms.TabPage
    Private WithEvents ucSchedule As ucCustomerSchedule
    Private WithEvents tpEvent As System.Windows.Forms.TabPage
    Private WithEvents ucEvent As ucCustomerEvent
    Private WithEvents tpSummary As System.Windows.Forms.TabPage
    Private WithEvents ucSummary As ucCustomerSummary

End Class
