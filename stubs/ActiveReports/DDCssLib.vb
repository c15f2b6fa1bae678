' Stand-in for the ActiveReports 3 report engine (Data Dynamics): its style sheet library.
Namespace DDCssLib

    Public Class StyleSheet
        Inherits List(Of StyleSheetRule)
    End Class

    ''' <summary>Named CSS-like rule, e.g. ("font-size: 10pt; font-family: ""MS Mincho""; ", "Normal").</summary>
    Public Class StyleSheetRule
        Public ReadOnly Property Css As String
        Public ReadOnly Property Name As String

        Public Sub New(ByVal css As String, ByVal name As String, Optional ByVal basedOn As String = "")
            Me.Css = css
            Me.Name = name
        End Sub

        ''' <summary>The value of key in a "key: value; " list, or "".</summary>
        Friend Shared Function ValueOf(ByVal css As String, ByVal key As String) As String
            For Each part As String In If(css, "").Split(";"c)
                Dim kv As String() = part.Split(New Char() {":"c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim() = key Then Return kv(1).Trim()
            Next
            Return ""
        End Function
    End Class
End Namespace
