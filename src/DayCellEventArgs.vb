''' <summary>
''' Event data carrying one date, set in the constructor and exposed read-only as Day.
''' </summary>
Public Class DayCellEventArgs
    Inherits EventArgs


    Private _day As Date
    Public ReadOnly Property Day() As Date
        Get
            Return Me._day
        End Get
    End Property

    Public Sub New(ByVal dt As Date)
        _day = dt
    End Sub
End Class
