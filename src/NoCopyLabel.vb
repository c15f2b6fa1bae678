' Label subclass that sets the UserMouse style, so it handles mouse input itself.
Imports System.Windows.Forms

Public Class NoCopyLabel
    Inherits Label
    Public Sub New()
        Me.SetStyle(ControlStyles.UserMouse, True)
    End Sub
End Class
