''' <summary>
''' Column that holds the drop-down settings its ComboBoxCellEx cells copy into the editor when
''' editing begins: a string item list, or a data source with value and display member names, plus
''' the drop-down width and style. Clone carries all of these over to the copy, and CellTemplate
''' accepts only Nothing or a ComboBoxCellEx cell.
''' </summary>
Public Class ComboBoxColumnEx
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New ComboBoxCellEx)
    End Sub

    ' アイテムコレクション
    Private _items() As String
    Public Property Items() As String()
        Get
            Return _items
        End Get
        Set(ByVal value As String())
            _items = value
        End Set
    End Property

    Private _dataSource As Object = Nothing
    Public Property DataSource() As Object
        Get
            Return _dataSource
        End Get
        Set(ByVal value As Object)
            _dataSource = value
        End Set
    End Property

    ' フィールド名
    Private _valueMember As String = ""
    Public Property ValueMember() As String
        Get
            Return _valueMember
        End Get
        Set(ByVal value As String)
            _valueMember = value
        End Set
    End Property

    ' 表示用のフィールド名
    Private _displayMember As String = ""
    Public Property DisplayMember() As String
        Get
            Return _displayMember
        End Get
        Set(ByVal value As String)
            _displayMember = value
        End Set
    End Property

    ''' <summary>
    ''' -1 means unset, because the cell copies the width only when it is greater than zero.
    ''' </summary>
    Private _dropDownWidth As Integer = -1
    Public Property DropDownWidth() As Integer
        Get
            Return _dropDownWidth
        End Get
        Set(ByVal value As Integer)
            _dropDownWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as DropDownList, so by default the editor only allows picking an entry from the list.
    ''' </summary>
    Private _dropDownStyle As ComboBoxStyle = ComboBoxStyle.DropDownList
    Public Property DropDownStyle() As ComboBoxStyle
        Get
            Return _dropDownStyle
        End Get
        Set(ByVal value As ComboBoxStyle)
            _dropDownStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Items and DataSource are reference values, so the clone shares the same array and data
    ''' source object with this column rather than getting its own copy.
    ''' </summary>
    Public Overrides Function Clone() As Object
        Dim dataGridViewColumn As ComboBoxColumnEx = DirectCast(MyBase.Clone(), ComboBoxColumnEx)
        dataGridViewColumn.Items = Items
        dataGridViewColumn.DataSource = DataSource
        dataGridViewColumn.ValueMember = ValueMember
        dataGridViewColumn.DisplayMember = DisplayMember
        dataGridViewColumn.DropDownWidth = DropDownWidth
        dataGridViewColumn.DropDownStyle = DropDownStyle
        Return dataGridViewColumn
    End Function

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)

            ' Nothing passes this check; any other cell must be a ComboBoxCellEx or derive from
            ' it.
            If value IsNot Nothing AndAlso Not GetType(ComboBoxCellEx).IsAssignableFrom(value.[GetType]()) Then
                Throw New InvalidCastException("Must be a ComboBoxCellEx")
            End If
            MyBase.CellTemplate = value

        End Set
    End Property

End Class
