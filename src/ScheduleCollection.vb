''' <summary>
''' List of Schedule items; raises Added and Removed on change, like DayCellCollection.
''' </summary>
Public Class ScheduleCollection
    Inherits CollectionBase
    Implements IEnumerable(Of Schedule)

    ''' <summary>
    ''' The sender is the affected item, except after Clear, where it is the collection.
    ''' </summary>
    Public Event Added As EventHandler
    Public Event Removed As EventHandler

    Public Sub Add(ByVal item As Schedule)
        Me.List.Add(item)
        RaiseEvent Added(item, EventArgs.Empty)
    End Sub

    Public Sub AddRange(ByVal items As IEnumerable(Of Schedule))
        ' Copied first, so a collection can be added to itself.
        For Each s As Schedule In items.ToArray()
            Me.Add(s)
        Next
    End Sub

    ''' <summary>
    ''' Items are taken from the front one at a time, so each one raises its own Removed event.
    ''' </summary>
    Public Sub RemoveAll()
        Do While Me.List.Count > 0
            Dim s As Object = Me.List(0)
            Me.List.RemoveAt(0)
            RaiseEvent Removed(s, EventArgs.Empty)
        Loop
    End Sub

    ''' <summary>
    ''' Clear raises only one Removed event, with the collection as sender instead of each item.
    ''' </summary>
    Protected Overrides Sub OnClearComplete()
        RaiseEvent Removed(Me, EventArgs.Empty)
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Schedule
        Get
            Return DirectCast(Me.List.Item(index), Schedule)
        End Get
    End Property

    ''' <summary>
    ''' Shadows the untyped enumerator of CollectionBase, so For Each over this collection yields
    ''' Schedule directly.
    ''' </summary>
    Public Shadows Iterator Function GetEnumerator() As IEnumerator(Of Schedule) Implements IEnumerable(Of Schedule).GetEnumerator
        For Each s As Schedule In Me.InnerList
            Yield s
        Next
    End Function
End Class
