''' <summary>
''' 顧客の特殊項目の名称。M_SYSTEM.SPECIAL_ITEM に改行(vbLf)区切りで、
''' 日付1～3、自由入力1～5、メモ1～3、マスター1、マスター2 の順に入る（空の行は既定の名称）
''' </summary>
Public Class SpecialItem

    ''' <summary>
    ''' Thirteen default names, in the same order as the stored lines.
    ''' </summary>
    Private Shared ReadOnly defaults() As String = {"日付入力欄１", "日付入力欄２", "日付入力欄３",
        "自由入力欄１", "自由入力欄２", "自由入力欄３", "自由入力欄４", "自由入力欄５",
        "メモ１", "メモ２", "メモ３", "マスター１", "マスター２"}
    ''' <summary>
    ''' Reload writes into a copy, so the defaults stay available for blank lines.
    ''' </summary>
    Private Shared items() As String = CType(defaults.Clone(), String())

    ''' <summary>
    ''' データベースから名称を読み直す
    ''' </summary>
    Public Shared Sub Reload()
        Dim lines() As String
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' Carriage returns are removed, so lines separated by CRLF split the same way as those
            ' separated by LF.
            lines = CStr(ma.ExecuteScalar("SPECIAL_ITEM", "M_SYSTEM", "", "", "")).Replace(vbCr, "").Split(CChar(vbLf))
        End Using
        For i As Integer = 0 To defaults.Length - 1
            ' Blank or missing lines fall back to the defaults, and lines after the 13th are
            ' ignored; with two stored lines, items 2 to 12 keep their default names.
            items(i) = If(i < lines.Length AndAlso lines(i).Trim() <> "", lines(i).Trim(), defaults(i))
        Next
    End Sub

    ''' <summary>
    ''' Each property returns one slot of items, in the order of the stored lines.
    ''' </summary>
    Public Shared ReadOnly Property Day1 As String
        Get
            Return items(0)
        End Get
    End Property
    Public Shared ReadOnly Property Day2 As String
        Get
            Return items(1)
        End Get
    End Property
    Public Shared ReadOnly Property Day3 As String
        Get
            Return items(2)
        End Get
    End Property
    Public Shared ReadOnly Property Text1 As String
        Get
            Return items(3)
        End Get
    End Property
    Public Shared ReadOnly Property Text2 As String
        Get
            Return items(4)
        End Get
    End Property
    Public Shared ReadOnly Property Text3 As String
        Get
            Return items(5)
        End Get
    End Property
    Public Shared ReadOnly Property Text4 As String
        Get
            Return items(6)
        End Get
    End Property
    Public Shared ReadOnly Property Text5 As String
        Get
            Return items(7)
        End Get
    End Property
    Public Shared ReadOnly Property Memo1 As String
        Get
            Return items(8)
        End Get
    End Property
    Public Shared ReadOnly Property Memo2 As String
        Get
            Return items(9)
        End Get
    End Property
    Public Shared ReadOnly Property Memo3 As String
        Get
            Return items(10)
        End Get
    End Property
    Public Shared ReadOnly Property Master1 As String
        Get
            Return items(11)
        End Get
    End Property
    Public Shared ReadOnly Property Master2 As String
        Get
            Return items(12)
        End Get
    End Property

End Class
