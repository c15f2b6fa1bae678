''' <summary>
''' 購買一覧の印刷（1行に1購買明細）
''' </summary>
Public Class rptSalesList

    ''' <summary>
    ''' 1明細分の印刷データ。金額も表示用の文字列で受け取る。
    ''' </summary>
    Public Class PrintData
        ''' <summary>
        ''' Every field is a string that defaults to "", so callers format dates and amounts
        ''' beforehand and the report prints them exactly as given.
        ''' </summary>
        Public Property SalesDate As String = ""
        Public Property CustomerName As String = ""
        Public Property OfficialName As String = ""
        Public Property ProductName As String = ""
        Public Property Subtotal As String = ""
        Public Property Adjust As String = ""
        Public Property Total As String = ""
        Public Property Tax As String = ""
        Public Property TantouName As String = ""
        Public Property Memo As String = ""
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

    Private Sub rptSalesList_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Binding happens at report start, using the list from the constructor.
        Me.DataSource = Me.printDataList
    End Sub
End Class
