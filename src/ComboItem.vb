''' <summary>
''' ComboItem pairs an id with a display name: ToString shows the name, and Equals lets an item
''' match a bare value of the same runtime type as its id. ContactHeader reads a header template
''' from the CONTACT_HEADER column of M_SYSTEM through MDBAssist. When none is stored, it builds a
''' default template with brace placeholders. Set writes a new template back to M_SYSTEM.
''' </summary>
Public Class ComboItem

    Private _id As Object
    Private _name As Object

    Public ReadOnly Property Id() As Object
        Get
            Return Me._id
        End Get
    End Property


    Public ReadOnly Property Name() As Object
        Get
            Return Me._name
        End Get
    End Property

    Public Sub New(ByVal id As Object, ByVal name As Object)

        Me._id = id
        Me._name = name

    End Sub

    Public Overrides Function ToString() As String

        Return CStr(Me.Name)

    End Function


    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim typ_obj As String = TypeName(obj)
        Dim typ_id As String = TypeName(Me.Id)
        ' TypeName compares runtime type names. An item whose Id is the Integer 5 equals 5, but
        ' not 5L, whose type name is "Long". Another ComboItem passed in, when Id is not itself a
        ' ComboItem, falls through to reference equality in MyBase.Equals.
        If typ_obj.Equals(typ_id) Then
            Return Me.Id.Equals(obj)
        End If
        Return MyBase.Equals(obj)
    End Function
End Class

Public Class ContactHeader

    Public Shared Function [Get]() As String
        Dim sql As String = "" _
            & vbLf & " SELECT" _
            & vbLf & "   CONTACT_HEADER" _
            & vbLf & " FROM" _
            & vbLf & "   M_SYSTEM" _
            & vbLf & " " _
            & vbLf & " "
        Dim ret As String = ""

        Using ma As Fensavex.DB.MDBAssist = New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Open)
            ma.ExecuteReader(sql)
            If (ma.Read()) Then
                ret = CType(ma.Item("CONTACT_HEADER", ""), String)
            End If
        End Using
        ' ret is still empty when nothing was read from M_SYSTEM or the stored header is empty, so
        ' the default template is built. The default is only returned here, never saved.
        If ret = "" Then
            Dim fromContactHeader As String = ""
            ' PadRight on an empty string yields a rule of 35 horizontal-bar characters. The same
            ' rule closes the template, followed by a blank line.
            fromContactHeader = fromContactHeader.PadRight(35, "―"c)
            ret &= fromContactHeader & vbCrLf
            fromContactHeader = "記述日時:{Y}/{MO}/{D} {H}:{MI}:{S}"
            ret &= fromContactHeader & vbCrLf
            fromContactHeader = "対応分類:{CONTACT_TYPE}"
            ret &= fromContactHeader & vbCrLf
            ' Six ideographic spaces (U+3000) separate the two fields on this line.
            fromContactHeader = "ご担当者：{TANTOU}" & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & "記録者:{WRITER}"
            ret &= fromContactHeader & vbCrLf
            fromContactHeader = ""
            fromContactHeader = fromContactHeader.PadRight(35, "―"c)
            ret &= fromContactHeader & vbCrLf & vbCrLf

        End If

        Return ret
    End Function

    Public Shared Sub [Set](ByVal value As String)
        Dim var_list As New Dictionary(Of String, Object)

        '顧客名
        var_list("CONTACT_HEADER") = value

        Using ma As Fensavex.DB.MDBAssist = New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.OpenOrCreate)
            ma.UpdateData("M_SYSTEM", var_list, "", False, False)
        End Using
    End Sub
End Class
