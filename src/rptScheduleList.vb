''' <summary>
''' 1日分のスケジュール一覧の印刷
''' </summary>
Public Class rptScheduleList

    ''' <summary>
    ''' 1件分の印刷データ。Status は完了なら "True"。
    ''' </summary>
    Public Class PrintData
        Public Property Status As String = ""
        Public Property Scope As String = ""
        Public Property CustomerName As String = ""
        Public Property Place As String = ""
        Public Property Detail As String = ""
    End Class

    ''' <summary>印刷するスケジュール</summary>
    Public Property PrintDataList As List(Of PrintData) = Nothing
    ''' <summary>表題に出す日付</summary>
    Public Property TargetDate As Date

    ''' <summary>
    ''' Unlike the other reports, the data and date are set through properties after construction.
    ''' Both must be assigned before the report runs.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、デザイナーで必要です。
        InitializeComponent()
    End Sub

    Private Sub rptScheduleList_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' An unset TargetDate prints the default Date. The weekday name follows the current
        ' culture.
        Me.lblTitle.Text = Me.TargetDate.ToString("yyyy年M月d日(ddd)") & " のスケジュール"
        Me.DataSource = Me.PrintDataList
    End Sub

    ''' <summary>
    ''' Runs for each detail row after its fields are bound. Only the text CStr(True) turns into 完了,
    ''' and any other value becomes blank.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        ' 完了状態は文字で表示する
        Me.txtStatus.Text = If(Me.txtStatus.Text = CStr(True), "完了", "")
    End Sub
End Class
