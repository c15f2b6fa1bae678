''' <summary>
''' 対応履歴の印刷（A4縦、1件を3行で）
''' </summary>
Public Class rptContactListPortrait

    ''' <summary>
    ''' 対応内容1件分の印刷データ（横向きの一覧と同じ項目）
    ''' </summary>
    Public Class PrintData
        Inherits rptContactListOld.PrintData

        ''' <summary>
        ''' Passes the reader straight to the base class, so both layouts get the same field values
        ''' and formatting.
        ''' </summary>
        Public Sub New(ByVal ma As MDBAssist)
            MyBase.New(ma)
        End Sub
    End Class

    Private printDataList As List(Of PrintData) = Nothing

    Public Sub New(ByVal print_data_list As List(Of PrintData))
        ' この呼び出しは、デザイナーで必要です。
        InitializeComponent()
        Me.printDataList = print_data_list
    End Sub

    Private Sub rptContactListPortrait_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Binds the list from the constructor, in the same way as the landscape report.
        Me.DataSource = Me.printDataList
    End Sub
End Class
