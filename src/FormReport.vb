Imports Fensavex.DB
Imports TelreLin.Utility

''' <summary>
''' 日報一覧。指定日の担当者ごとの日報(T_REPORT)を表示し、日報の記入とコメントを行う。
''' </summary>
Public Class FormReport

    ''' <summary>
    ''' Id of the report to select in the list; -1 when the form was opened without one.
    ''' </summary>
    Private reportId As Long = -1

    Public Sub New()
        ' The parameterless form starts with no report to select.
        Me.New(-1L)
    End Sub

    ''' <param name="reportId">開いたときに選択する日報ID</param>
    Public Sub New(ByVal reportId As Long)
        InitializeComponent()

        Me.reportId = reportId
        Me.EscapeButton = tsbExit
    End Sub

    Private Sub FormReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim params As New Dictionary(Of String, Object)
        params("@wh_REPORT_ID") = Me.reportId
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' Today is passed as the default, so the form opens on today's date when no report has
            ' the given id, such as -1.
            Me.dtpDate.Value = CDate(ma.ExecuteScalar("SELECT SDATE FROM T_REPORT WHERE REPORT_ID = @wh_REPORT_ID", params, Today)).Date
        End Using
        ' If the date changed, ValueChanged has already refreshed the list; this call covers the
        ' case where the value stayed the same.
        Me.GetReportList()
    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpDate.ValueChanged
        Me.GetReportList()
    End Sub

    ''' <summary>
    ''' 指定日の日報を担当者順に表示する
    ''' </summary>
    Private Sub GetReportList()
        Dim sql As String = "SELECT TR.REPORT_ID, TR.TANTOU_ID, TR.DETAIL, MT.TANTOU_NAME" _
                          & " FROM T_REPORT TR LEFT OUTER JOIN M_TANTOU MT ON TR.TANTOU_ID = MT.TANTOU_ID" _
                          & " WHERE TR.SDATE BETWEEN @wh_SDATE1 AND @wh_SDATE2 ORDER BY TR.TANTOU_ID"
        Dim params As New Dictionary(Of String, Object)
        ' The two bounds span the whole chosen day, so a report stored at 18:30 on that day is
        ' included whatever its time part.
        params("@wh_SDATE1") = Me.dtpDate.Value.ToString("yyyy/MM/dd 00:00:00")
        params("@wh_SDATE2") = Me.dtpDate.Value.ToString("yyyy/MM/dd 23:59:59")

        Me.dgv.Rows.Clear()
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql, params)
            Do While ma.Read()
                ' Because of the left outer join, a report whose staff id has no M_TANTOU row is
                ' still listed, with the default name.
                Dim i As Integer = Me.dgv.Rows.Add(ma("REPORT_ID", -1), ma("TANTOU_ID", -1), ma("TANTOU_NAME", ""), ma("DETAIL", ""))
                ' reportId is never changed after construction, so each refresh reselects the
                ' report the form was opened with if it is on the shown day.
                If CLng(ma("REPORT_ID", -1)) = Me.reportId Then Me.dgv.Rows(i).Selected = True
            Loop
        End Using
        Format.SetLabelCount(Me.lblCount, Me.dgv.Rows.Count)
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbWrite.Click, tsbOpen.Click, tsbComment.Click, tsbExit.Click
        ' A row counts only when exactly one is selected.
        Dim row As DataGridViewRow = If(Me.dgv.SelectedRows.Count = 1, Me.dgv.SelectedRows(0), Nothing)
        Dim fm As Form = Nothing
        Select Case True
            Case sender Is tsbWrite
                ' A new report is written for the date currently shown, not for the selected row.
                fm = New FormEditReport(Me.dtpDate.Value.Date)
            Case sender Is tsbOpen
                If row Is Nothing Then Exit Sub
                fm = New FormEditReport(CLng(row.Cells(colReportId.Index).Value))
            Case sender Is tsbComment
                If row Is Nothing Then Exit Sub
                ' The comment dialog is keyed by the selected row's staff id and the shown date.
                fm = New FormEditComment(EditMode.Insert, CLng(row.Cells(colTantouId.Index).Value), Me.dtpDate.Value.Date)
            Case sender Is tsbExit
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
                Exit Sub
        End Select

        Using fm
            ' The list is refreshed only when the dialog returns OK.
            If fm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End Using
        Me.GetReportList()
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A header double-click is ignored; a double-click on a data row opens that report like
        ' the open button.
        If e.RowIndex < 0 Then Exit Sub
        Me.tsbOpen.PerformClick()
    End Sub

End Class
