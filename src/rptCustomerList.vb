''' <summary>
''' 顧客一覧の印刷（1行に1顧客）
''' </summary>
Public Class rptCustomerList

    ''' <summary>
    ''' 1顧客分の印刷データ。プロパティ名はデザイナの DataField と一致させる。
    ''' </summary>
    Public Class PrintData
        ''' <summary>
        ''' Every field defaults to "", so an unset value prints blank instead of null.
        ''' </summary>
        Public Property CustomerCode As String = ""
        Public Property CustomerName As String = ""
        Public Property CustomerKana As String = ""
        Public Property Tel As String = ""
        Public Property Email As String = ""
        Public Property Address As String = ""
    End Class

    ''' <summary>
    ''' Set by the constructor and bound when the report starts.
    ''' </summary>
    Private printDataList As List(Of PrintData) = Nothing

    Public Sub New(ByVal print_data_list As List(Of PrintData))
        ' この呼び出しは、デザイナーで必要です。
        InitializeComponent()
        Me.printDataList = print_data_list
    End Sub

    Private Sub rptCustomerList_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' The constructor's list becomes the report's data source when the report begins running.
        Me.DataSource = Me.printDataList
    End Sub
End Class
