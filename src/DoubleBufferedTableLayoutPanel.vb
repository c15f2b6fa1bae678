''' <summary>
''' TableLayoutPanel whose double buffering can be set from the designer.
''' </summary>
Public Class DoubleBufferedTableLayoutPanel
    Inherits TableLayoutPanel

    Public Shadows Property DoubleBuffered() As Boolean
        Get
            Return MyBase.DoubleBuffered
        End Get
        Set(ByVal value As Boolean)
            MyBase.DoubleBuffered = value
        End Set
    End Property

End Class
