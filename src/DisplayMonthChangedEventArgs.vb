''' <summary>
''' Event data holding one date, set in the constructor and read back through the read-only Date
''' property.
''' </summary>
Public Class DisplayMonthChangedEventArgs
    Inherits EventArgs


    Private _date As Date
    Public ReadOnly Property [Date]() As Date
        Get
            Return Me._date
        End Get
    End Property

    Public Sub New(ByVal dt As Date)
        _date = dt
    End Sub
End Class
