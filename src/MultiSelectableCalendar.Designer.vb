<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiSelectableCalendar
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pHeader = New System.Windows.Forms.Panel()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.pDays = New TelreLin.DoubleBufferedPanel()
        Me.pHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pHeader
        '
        Me.pHeader.Controls.Add(Me.lblMonth)
        Me.pHeader.Controls.Add(Me.btnPrev)
        Me.pHeader.Controls.Add(Me.btnNext)
        Me.pHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pHeader.Name = "pHeader"
        Me.pHeader.Size = New System.Drawing.Size(220, 24)
        Me.pHeader.TabIndex = 0
        '
        'lblMonth
        '
        Me.lblMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.TabIndex = 1
        Me.lblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPrev
        '
        Me.btnPrev.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(28, 24)
        Me.btnPrev.TabIndex = 0
        Me.btnPrev.Text = "<"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(28, 24)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = ">"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'pDays
        '
        Me.pDays.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pDays.Name = "pDays"
        Me.pDays.TabIndex = 1
        '
        'MultiSelectableCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pDays)
        Me.Controls.Add(Me.pHeader)
        Me.Name = "MultiSelectableCalendar"
        Me.Size = New System.Drawing.Size(220, 189)
        Me.pHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pHeader As System.Windows.Forms.Panel
    Private WithEvents lblMonth As System.Windows.Forms.Label
    Private WithEvents btnPrev As System.Windows.Forms.Button
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents pDays As TelreLin.DoubleBufferedPanel

End Class
