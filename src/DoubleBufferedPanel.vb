''' <summary>
''' A panel with double buffering turned on and a public Scroll method that forwards to OnScroll.
''' </summary>
Public Class DoubleBufferedPanel
    Inherits Panel

    Sub New()
        Me.DoubleBuffered = True
    End Sub

    Public Shadows Sub Scroll(ByVal ea As ScrollEventArgs)
        MyBase.OnScroll(ea)
    End Sub

End Class
