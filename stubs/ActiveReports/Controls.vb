' Stand-in for the ActiveReports 3 report engine (Data Dynamics): the controls a section holds.
Imports System.ComponentModel

Namespace DataDynamics.ActiveReports

    Public MustInherit Class ARControl
        Implements ISupportInitialize

        Friend Section As Section
        Public Property Name As String
        Public Property Tag As Object
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Visible As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Text box. Style is CSS-like ("font-size: 10pt; text-align: center; vertical-align: bottom; ");
    ''' what it leaves out comes from the report's "Normal" style rule.
    ''' </summary>
    Public Class Label
        Inherits ARControl

        Private _font As Font
        Friend LaidHeight As Single
        Public Property DataField As String
        Public Property HyperLink As String
        Public Property LineSpacing As Single
        Public Property Style As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property Border As New Border

        Public Property Font As Font
            Get
                If _font Is Nothing Then
                    Dim size As String = StyleValue("font-size")
                    Dim fs As FontStyle = If(StyleValue("font-weight") = "bold", FontStyle.Bold, FontStyle.Regular)
                    Dim family As String = StyleValue("font-family").Trim(""""c)
                    _font = New Font(If(family = "", FontFamily.GenericSansSerif.Name, family), If(size = "", 10.0!, CSng(Val(size))), fs)
                End If
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value
            End Set
        End Property

        ''' <summary>A style value of the label, else of the report's Normal rule ("" if neither has it).</summary>
        Friend Function StyleValue(ByVal key As String) As String
            Dim v As String = DDCssLib.StyleSheetRule.ValueOf(Style, key)
            If v = "" AndAlso Section IsNot Nothing AndAlso Section.Report IsNot Nothing Then
                Dim normal = Section.Report.StyleSheet.FirstOrDefault(Function(r) r.Name = "Normal")
                If normal IsNot Nothing Then v = DDCssLib.StyleSheetRule.ValueOf(normal.Css, key)
            End If
            Return v
        End Function
    End Class

    ''' <summary>Text box whose height grows with its text when CanGrow is set.</summary>
    Public Class TextBox
        Inherits Label
        Public Property CanGrow As Boolean
    End Class

    ''' <summary>Rectangle frame.</summary>
    Public Class Shape
        Inherits ARControl
    End Class

    Public Class Border
        Public Property LeftColor As Color = Color.Black
        Public Property LeftStyle As BorderLineStyle
        Public Property TopColor As Color = Color.Black
        Public Property TopStyle As BorderLineStyle
        Public Property RightColor As Color = Color.Black
        Public Property RightStyle As BorderLineStyle
        Public Property BottomColor As Color = Color.Black
        Public Property BottomStyle As BorderLineStyle
    End Class

    Public Enum BorderLineStyle
        None
        Solid
    End Enum
End Namespace
