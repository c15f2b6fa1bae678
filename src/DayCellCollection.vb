''' <summary>
''' A typed list of DayCell built on CollectionBase, with lookups by position, by date, or by month
''' and day. Add and AddRange raise Added once per cell, with the cell as sender. Remove raises
''' Removed even when the cell was not in the list. RemoveAll goes through CollectionBase.RemoveAt,
''' which does not raise either event. The date lookups compare only month and day, ignoring the
''' year, and return the first match or Nothing.
''' </summary>
Public Class DayCellCollection
    Inherits CollectionBase
    Public Event Added As EventHandler
    Public Event Removed As EventHandler
    Public Sub Add(ByVal dc As DayCell)
        Me.List.Add(dc)
        RaiseEvent Added(dc, EventArgs.Empty)
    End Sub
    Public Sub AddRange(ByVal dc_array As IEnumerable(Of DayCell))
        For Each dc As DayCell In dc_array
            Me.Add(dc)
        Next
    End Sub
    Public Sub Remove(ByVal dc As DayCell)
        If Me.List.Contains(dc) Then
            Me.List.Remove(dc)
        End If
        RaiseEvent Removed(dc, EventArgs.Empty)
    End Sub

    Public Sub RemoveAll()
        Do While Me.List.Count > 0
            Me.RemoveAt(0)
        Loop
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As DayCell
        Get
            Return DirectCast(Me.List.Item(index), DayCell)
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal dt As Date) As DayCell
        Get
            Return Me.Item(dt.Month, dt.Day)
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal month As Integer, ByVal day As Integer) As DayCell
        Get
            Dim dc As DayCell
            For Each dc In Me.List
                Dim dt As Date = dc.Date
                If dt.Month = month Then
                    If dc.Date.Day = day Then
                        Return dc
                    End If
                End If
            Next
            Return Nothing
        End Get
    End Property
End Class
