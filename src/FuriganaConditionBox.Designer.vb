<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FuriganaConditionBox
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
        Me.gbMain = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rdoNone = New System.Windows.Forms.RadioButton()
        Me.rdoA = New System.Windows.Forms.RadioButton()
        Me.rdoChild5 = New System.Windows.Forms.RadioButton()
        Me.rdoAll = New System.Windows.Forms.RadioButton()
        Me.rdoChild4 = New System.Windows.Forms.RadioButton()
        Me.rdoW = New System.Windows.Forms.RadioButton()
        Me.rdoChild3 = New System.Windows.Forms.RadioButton()
        Me.rdoK = New System.Windows.Forms.RadioButton()
        Me.rdoChild2 = New System.Windows.Forms.RadioButton()
        Me.rdoN = New System.Windows.Forms.RadioButton()
        Me.rdoChild1 = New System.Windows.Forms.RadioButton()
        Me.rdoR = New System.Windows.Forms.RadioButton()
        Me.rdoS = New System.Windows.Forms.RadioButton()
        Me.rdoT = New System.Windows.Forms.RadioButton()
        Me.rdoY = New System.Windows.Forms.RadioButton()
        Me.rdoH = New System.Windows.Forms.RadioButton()
        Me.rdoM = New System.Windows.Forms.RadioButton()
        Me.gbMain.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbMain
        '
        Me.gbMain.Controls.Add(Me.TableLayoutPanel1)
        Me.gbMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbMain.Location = New System.Drawing.Point(0, 0)
        Me.gbMain.Margin = New System.Windows.Forms.Padding(0)
        Me.gbMain.Name = "gbMain"
        Me.gbMain.Size = New System.Drawing.Size(210, 124)
        Me.gbMain.TabIndex = 0
        Me.gbMain.TabStop = False
        Me.gbMain.Text = "50音検索"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.Controls.Add(Me.rdoNone, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoA, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoChild5, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoAll, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoChild4, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoW, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoChild3, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoK, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoChild2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoN, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoChild1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoR, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoS, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoT, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoY, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoH, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rdoM, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 15)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(204, 106)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'rdoNone
        '
        Me.rdoNone.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoNone.AutoCheck = False
        Me.rdoNone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoNone.Location = New System.Drawing.Point(1, 1)
        Me.rdoNone.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoNone.Name = "rdoNone"
        Me.rdoNone.Size = New System.Drawing.Size(31, 33)
        Me.rdoNone.TabIndex = 1
        Me.rdoNone.Text = "なし"
        Me.rdoNone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoNone.UseVisualStyleBackColor = True
        '
        'rdoA
        '
        Me.rdoA.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoA.AutoCheck = False
        Me.rdoA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoA.Location = New System.Drawing.Point(34, 1)
        Me.rdoA.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoA.Name = "rdoA"
        Me.rdoA.Size = New System.Drawing.Size(31, 33)
        Me.rdoA.TabIndex = 0
        Me.rdoA.Text = "あ"
        Me.rdoA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoA.UseVisualStyleBackColor = True
        '
        'rdoChild5
        '
        Me.rdoChild5.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoChild5.AutoCheck = False
        Me.rdoChild5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoChild5.Location = New System.Drawing.Point(166, 71)
        Me.rdoChild5.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoChild5.Name = "rdoChild5"
        Me.rdoChild5.Size = New System.Drawing.Size(37, 34)
        Me.rdoChild5.TabIndex = 0
        Me.rdoChild5.Text = "お"
        Me.rdoChild5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoChild5.UseVisualStyleBackColor = True
        '
        'rdoAll
        '
        Me.rdoAll.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoAll.AutoCheck = False
        Me.rdoAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoAll.Location = New System.Drawing.Point(1, 71)
        Me.rdoAll.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoAll.Name = "rdoAll"
        Me.rdoAll.Size = New System.Drawing.Size(31, 34)
        Me.rdoAll.TabIndex = 0
        Me.rdoAll.Text = "全て"
        Me.rdoAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoAll.UseVisualStyleBackColor = True
        '
        'rdoChild4
        '
        Me.rdoChild4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoChild4.AutoCheck = False
        Me.rdoChild4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoChild4.Location = New System.Drawing.Point(133, 71)
        Me.rdoChild4.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoChild4.Name = "rdoChild4"
        Me.rdoChild4.Size = New System.Drawing.Size(31, 34)
        Me.rdoChild4.TabIndex = 0
        Me.rdoChild4.Text = "え"
        Me.rdoChild4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoChild4.UseVisualStyleBackColor = True
        '
        'rdoW
        '
        Me.rdoW.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoW.AutoCheck = False
        Me.rdoW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoW.Location = New System.Drawing.Point(166, 36)
        Me.rdoW.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoW.Name = "rdoW"
        Me.rdoW.Size = New System.Drawing.Size(37, 33)
        Me.rdoW.TabIndex = 0
        Me.rdoW.Text = "わ"
        Me.rdoW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoW.UseVisualStyleBackColor = True
        '
        'rdoChild3
        '
        Me.rdoChild3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoChild3.AutoCheck = False
        Me.rdoChild3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoChild3.Location = New System.Drawing.Point(100, 71)
        Me.rdoChild3.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoChild3.Name = "rdoChild3"
        Me.rdoChild3.Size = New System.Drawing.Size(31, 34)
        Me.rdoChild3.TabIndex = 0
        Me.rdoChild3.Text = "う"
        Me.rdoChild3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoChild3.UseVisualStyleBackColor = True
        '
        'rdoK
        '
        Me.rdoK.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoK.AutoCheck = False
        Me.rdoK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoK.Location = New System.Drawing.Point(67, 1)
        Me.rdoK.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoK.Name = "rdoK"
        Me.rdoK.Size = New System.Drawing.Size(31, 33)
        Me.rdoK.TabIndex = 0
        Me.rdoK.Text = "か"
        Me.rdoK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoK.UseVisualStyleBackColor = True
        '
        'rdoChild2
        '
        Me.rdoChild2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoChild2.AutoCheck = False
        Me.rdoChild2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoChild2.Location = New System.Drawing.Point(67, 71)
        Me.rdoChild2.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoChild2.Name = "rdoChild2"
        Me.rdoChild2.Size = New System.Drawing.Size(31, 34)
        Me.rdoChild2.TabIndex = 0
        Me.rdoChild2.Text = "い"
        Me.rdoChild2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoChild2.UseVisualStyleBackColor = True
        '
        'rdoN
        '
        Me.rdoN.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoN.AutoCheck = False
        Me.rdoN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoN.Location = New System.Drawing.Point(166, 1)
        Me.rdoN.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoN.Name = "rdoN"
        Me.rdoN.Size = New System.Drawing.Size(37, 33)
        Me.rdoN.TabIndex = 0
        Me.rdoN.Text = "な"
        Me.rdoN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoN.UseVisualStyleBackColor = True
        '
        'rdoChild1
        '
        Me.rdoChild1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoChild1.AutoCheck = False
        Me.rdoChild1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoChild1.Location = New System.Drawing.Point(34, 71)
        Me.rdoChild1.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoChild1.Name = "rdoChild1"
        Me.rdoChild1.Size = New System.Drawing.Size(31, 34)
        Me.rdoChild1.TabIndex = 0
        Me.rdoChild1.Text = "あ"
        Me.rdoChild1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoChild1.UseVisualStyleBackColor = True
        '
        'rdoR
        '
        Me.rdoR.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoR.AutoCheck = False
        Me.rdoR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoR.Location = New System.Drawing.Point(133, 36)
        Me.rdoR.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoR.Name = "rdoR"
        Me.rdoR.Size = New System.Drawing.Size(31, 33)
        Me.rdoR.TabIndex = 0
        Me.rdoR.Text = "ら"
        Me.rdoR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoR.UseVisualStyleBackColor = True
        '
        'rdoS
        '
        Me.rdoS.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoS.AutoCheck = False
        Me.rdoS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoS.Location = New System.Drawing.Point(100, 1)
        Me.rdoS.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoS.Name = "rdoS"
        Me.rdoS.Size = New System.Drawing.Size(31, 33)
        Me.rdoS.TabIndex = 0
        Me.rdoS.Text = "さ"
        Me.rdoS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoS.UseVisualStyleBackColor = True
        '
        'rdoT
        '
        Me.rdoT.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoT.AutoCheck = False
        Me.rdoT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoT.Location = New System.Drawing.Point(133, 1)
        Me.rdoT.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoT.Name = "rdoT"
        Me.rdoT.Size = New System.Drawing.Size(31, 33)
        Me.rdoT.TabIndex = 0
        Me.rdoT.Text = "た"
        Me.rdoT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoT.UseVisualStyleBackColor = True
        '
        'rdoY
        '
        Me.rdoY.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoY.AutoCheck = False
        Me.rdoY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoY.Location = New System.Drawing.Point(100, 36)
        Me.rdoY.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoY.Name = "rdoY"
        Me.rdoY.Size = New System.Drawing.Size(31, 33)
        Me.rdoY.TabIndex = 0
        Me.rdoY.Text = "や"
        Me.rdoY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoY.UseVisualStyleBackColor = True
        '
        'rdoH
        '
        Me.rdoH.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoH.AutoCheck = False
        Me.rdoH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoH.Location = New System.Drawing.Point(34, 36)
        Me.rdoH.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoH.Name = "rdoH"
        Me.rdoH.Size = New System.Drawing.Size(31, 33)
        Me.rdoH.TabIndex = 0
        Me.rdoH.Text = "は"
        Me.rdoH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoH.UseVisualStyleBackColor = True
        '
        'rdoM
        '
        Me.rdoM.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoM.AutoCheck = False
        Me.rdoM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoM.Location = New System.Drawing.Point(67, 36)
        Me.rdoM.Margin = New System.Windows.Forms.Padding(1)
        Me.rdoM.Name = "rdoM"
        Me.rdoM.Size = New System.Drawing.Size(31, 33)
        Me.rdoM.TabIndex = 0
        Me.rdoM.Text = "ま"
        Me.rdoM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoM.UseVisualStyleBackColor = True
        '
        'FuriganaConditionBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.gbMain)
        Me.DoubleBuffered = True
        Me.Name = "FuriganaConditionBox"
        Me.Size = New System.Drawing.Size(210, 124)
        Me.gbMain.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents gbMain As System.Windows.Forms.GroupBox
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents rdoA As System.Windows.Forms.RadioButton
    Private WithEvents rdoChild5 As System.Windows.Forms.RadioButton
    Private WithEvents rdoAll As System.Windows.Forms.RadioButton
    Private WithEvents rdoChild4 As System.Windows.Forms.RadioButton
    Private WithEvents rdoW As System.Windows.Forms.RadioButton
    Private WithEvents rdoChild3 As System.Windows.Forms.RadioButton
    Private WithEvents rdoK As System.Windows.Forms.RadioButton
    Private WithEvents rdoChild2 As System.Windows.Forms.RadioButton
    Private WithEvents rdoN As System.Windows.Forms.RadioButton
    Private WithEvents rdoChild1 As System.Windows.Forms.RadioButton
    Private WithEvents rdoR As System.Windows.Forms.RadioButton
    Private WithEvents rdoS As System.Windows.Forms.RadioButton
    Private WithEvents rdoT As System.Windows.Forms.RadioButton
    Private WithEvents rdoY As System.Windows.Forms.RadioButton
    Private WithEvents rdoH As System.Windows.Forms.RadioButton
    Private WithEvents rdoM As System.Windows.Forms.RadioButton
    Private WithEvents rdoNone As System.Windows.Forms.RadioButton
End Class
