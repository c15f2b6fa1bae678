Imports System.ComponentModel

''' <summary>
''' 列見出しのクリックで並べ替えできる BindingList（DataGridView 用）
''' </summary>
Public Class SortBindingList(Of T)
    Inherits BindingList(Of T)

    ''' <summary>
    ''' sorted, sortProperty and sortDirection back the Core properties the grid reads to show its
    ''' sort glyph.
    ''' </summary>
    Private sorted As Boolean = False
    Private sortProperty As PropertyDescriptor = Nothing
    Private sortDirection As ListSortDirection = ListSortDirection.Ascending

    Public Sub New()
    End Sub

    Public Sub New(ByVal list As IList(Of T))
        MyBase.New(list)
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return sorted
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As PropertyDescriptor
        Get
            Return sortProperty
        End Get
    End Property

    Protected Overrides ReadOnly Property SortDirectionCore As ListSortDirection
        Get
            Return sortDirection
        End Get
    End Property

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' Items are compared by the value the bound property has on each of them.
        Dim cmp As Comparison(Of T) = Function(a, b) compareValues(prop.GetValue(a), prop.GetValue(b))
        ' 同じ値の行は元の順のまま（安定な並べ替え）
        Dim order As List(Of T) = If(direction = ListSortDirection.Ascending,
                                     Me.Items.OrderBy(Function(x) x, Comparer(Of T).Create(cmp)),
                                     Me.Items.OrderByDescending(Function(x) x, Comparer(Of T).Create(cmp))).ToList()
        For i As Integer = 0 To order.Count - 1
            ' Items are written back in place, so no per-item change events fire; one Reset below
            ' covers them all.
            Me.Items(i) = order(i)
        Next
        sorted = True
        sortProperty = prop
        sortDirection = direction
        ' Reset makes a bound DataGridView reread every row.
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    Protected Overrides Sub RemoveSortCore()
        ' The current order is kept and only the sort flags are cleared; sortDirection keeps its
        ' last value.
        sorted = False
        sortProperty = Nothing
    End Sub

    Private Shared Function compareValues(ByVal x As Object, ByVal y As Object) As Integer
        ' Nothing and DBNull sort before any value when ascending, and two of them are equal.
        If x Is Nothing OrElse TypeOf x Is DBNull Then Return If(y Is Nothing OrElse TypeOf y Is DBNull, 0, -1)
        If y Is Nothing OrElse TypeOf y Is DBNull Then Return 1
        ' Values of different types are compared as text; Integer 10 against Long 9 compares "10"
        ' with "9" and puts 10 first.
        If TypeOf x Is IComparable AndAlso x.GetType() Is y.GetType() Then Return DirectCast(x, IComparable).CompareTo(y)
        Return String.Compare(x.ToString(), y.ToString(), StringComparison.CurrentCulture)
    End Function

End Class
