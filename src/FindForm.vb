' Turns on double buffering for a grid, a panel and a tab page, so they repaint with less flicker.
' The grid raises BeginMouseWheel before each wheel scroll, and a handler can stop that scroll by
' setting Cancel.
Imports ActiveReports3

Public Class DoubleBufferedDataGridView
    Inherits DataGridView

    Public Sub New()
        MyBase.New()
        DoubleBuffered = True
    End Sub


    Public Event BeginMouseWheel As EventHandler(Of BeginMouseWheelEventArgs)

    ''' <summary>
    ''' The base handling, which scrolls the grid, runs only when Cancel is still False after all
    ''' handlers have run.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)

        Dim evt As New BeginMouseWheelEventArgs(e)

        ' Raise the event
        RaiseEvent BeginMouseWheel(Me, evt)

        ' Check the result
        If evt.Cancel Then
            ' Don't scroll
        Else
            ' Scroll
            MyBase.OnMouseWheel(e)
        End If
    End Sub

    ' Our MouseEventArgs + Cancel 
    Public Class BeginMouseWheelEventArgs
        Inherits MouseEventArgs

        Public Sub New(ByVal e As MouseEventArgs)
            ' Copies the button, clicks, position and delta, so handlers see the original wheel
            ' values.
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
        End Sub

        ''' <summary>
        ''' Starts False, so the grid scrolls unless a handler cancels.
        ''' </summary>
        Private _Cancel As Boolean = False
        Public Property Cancel() As Boolean
            Get
                Return _Cancel
            End Get
            Set(ByVal value As Boolean)
                _Cancel = value
            End Set
        End Property

    End Class

End Class

Public Class PanelEx

    Inherits Panel

    Public Sub New()
        DoubleBuffered = True
    End Sub
End Class


Public Class TabPageEx
    Inherits TabPage

    Public Sub New()
        DoubleBuffered = True
    End Sub
End Class
