''' <summary>
''' 選択された顧客のタックシール（宛名ラベル）印刷
''' </summary>
Public Class DialogPrintLabel

    Private customers As CustomerData()

    ''' <summary>
    ''' 初期化
    ''' </summary>
    Public Sub New(ByVal customers As CustomerData())
        ' この呼び出しは、デザイナーで必要です。
        Me.InitializeComponent()
        Me.customers = customers
        ' The label's designer text serves as the format string, and {0} receives the customer
        ' count.
        Me.lblCount.Text = String.Format(Me.lblCount.Text, customers.Length)
    End Sub

    Private Sub rdoSheet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSheet10.CheckedChanged, rdoSheet12.CheckedChanged
        ' 開始位置は1枚のラベル数まで
        Me.nudStartPosition.Maximum = If(Me.rdoSheet10.Checked, 10, 12)
    End Sub

    ''' <summary>
    ''' 選択された用紙・住所・開始位置でレポートを作る。開始位置より前のラベルは空けておく。
    ''' </summary>
    Public Function CreateReport() As DataDynamics.ActiveReports.ActiveReport3
        ' Start position 3 gives skip 2, so two blank labels come before the first customer.
        ' Position 1 adds none.
        Dim skip As Integer = CInt(Me.nudStartPosition.Value) - 1
        Dim useWorkplace As Boolean = Me.rdoWorkplace.Checked
        If Me.rdoSheet10.Checked Then
            Dim list As New List(Of rptLabelPrint10.PrintData)
            For i As Integer = 1 To skip
                list.Add(New rptLabelPrint10.PrintData)
            Next
            ' One address choice, workplace or home, applies to every customer.
            list.AddRange(Me.customers.Select(Function(cd) New rptLabelPrint10.PrintData(cd, useWorkplace)))
            Return New rptLabelPrint10(list)
        Else
            Dim list As New List(Of rptLabelPrint12.PrintData)
            For i As Integer = 1 To skip
                list.Add(New rptLabelPrint12.PrintData)
            Next
            list.AddRange(Me.customers.Select(Function(cd) New rptLabelPrint12.PrintData(cd, useWorkplace)))
            Return New rptLabelPrint12(list)
        End If
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The report and preview are both disposed once the preview closes.
        Using rpt As DataDynamics.ActiveReports.ActiveReport3 = CreateReport()
            Using dp As New DialogPrint("タックシール印刷", rpt, False)
                dp.ShowDialog(Me)
            End Using
        End Using
        ' OK is returned whether or not anything was actually printed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
