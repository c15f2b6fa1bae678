''' <summary>
''' 対応履歴の印刷（A4縦、1件を3行で）
''' </summary>
Public Class rptContactListPortrait

    ''' <summary>
    ''' 対応内容1件分の印刷データ
    ''' </summary>
    Public Class PrintData
        ''' <summary>
        ''' 対応履歴の抽出SQLの現在行から作る。TantouName には担当者IDがそのまま入るので、呼出し側で名前に置き換える。
        ''' </summary>
        Public Sub New(ByVal ma As MDBAssist)
            Dim sdate As String = ma("SDATE", "")
            Me.SDate = If(IsDate(sdate), CDate(sdate).ToString("yyyy/MM/dd(ddd) HH:mm"), "")
            Me.CustomerCode = ma("CUSTOMER_CODE", "")
            Me.CustomerName = ma("CUSTOMER_NAME", "")
            Me.Status = If(CInt(ma("STATUS", 0)) = 1, "済", "未")
            Me.FolderName = ma("CONTACT_FOLDER_NAME", "")
            Me.TantouName = ma("TANTOU_ID", "")
            Me.WriterName = ma("WRITER_NAME", "")
            Me.OfficialName = ma("OFFICIAL_NAME", "")
            Me.Title = ma("TITLE", "")
            Me.Detail = ma("DETAIL", "")
        End Sub

        Public Property SDate As String
        Public Property CustomerCode As String
        Public Property CustomerName As String
        Public Property Status As String
        Public Property FolderName As String
        Public Property TantouName As String
        Public Property WriterName As String
        Public Property OfficialName As String
        Public Property Title As String
        Public Property Detail As String
    End Class

    Private printDataList As List(Of PrintData) = Nothing

    Public Sub New(ByVal print_data_list As List(Of PrintData))
        ' この呼び出しは、デザイナーで必要です。
        InitializeComponent()
        Me.printDataList = print_data_list
    End Sub

    Private Sub rptContactListPortrait_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Me.DataSource = Me.printDataList
    End Sub
End Class
