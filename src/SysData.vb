''' <summary>
''' ENABLED 列の値
''' </summary>
Public Class SysData
    Public Const ENABLED_TRUE As Integer = 1
    Public Const ENABLED_FALSE As Integer = 0
End Class

''' <summary>
''' 性別（1:男性 2:女性 3:その他）
''' </summary>
Public Class Gender
    Public Shared Function GetGenderStr(ByVal genderId As String) As String
        Select Case genderId
            Case "1" : Return "男性"
            Case "2" : Return "女性"
            Case "3" : Return "その他（企業など）"
        End Select
        Return ""
    End Function
End Class

''' <summary>
''' 対応履歴の既定の検索（rdoSearchType1～3 の順）
''' </summary>
Public Enum SearchTypes
    UnFinishData = 0
    Recent
    Condition
End Enum
