''' <summary>
''' Grid that, when Movable is on and a cell is current, turns Enter into a jump to the next column
''' listed in MovableColumns, wrapping to the next row. Both key paths capture the current cell,
''' move with FocusMove, then raise EnterKeyDown with the cell where Enter was pressed, and report
''' the key as handled.
''' </summary>
Public Class DataGridViewMove
    Inherits DataGridView
    Public Sub New()
        MyBase.New()
    End Sub
    <System.ComponentModel.Category("キー")> _
    Event EnterKeyDown As EventHandler(Of DataGridViewCellEventArgs)
    ' ''' <summary>特定のColumnのIndexの配列</summary>
    Private _movableColumns As List(Of Integer) = New List(Of Integer)
    <System.ComponentModel.Category("動作"), _
    System.ComponentModel.Description("Enterキーで移動する特定のColumnのIndexの配列"), _
    System.ComponentModel.DefaultValue(True)> _
    Public Property MovableColumns() As List(Of Integer)
        Get
            Return _movableColumns
        End Get
        Set(ByVal Value As List(Of Integer))
            _movableColumns = Value
        End Set
    End Property
    ''' <summary>特定のセルへ移動するかどうか</summary>
    Private _movable As Boolean = True
    <System.ComponentModel.Category("動作"), _
    System.ComponentModel.Description("Enterキーで特定のセルへ移動するかどうか"), _
    System.ComponentModel.DefaultValue(True)> _
    Public Property Movable() As Boolean
        Get
            Return _movable
        End Get
        Set(ByVal Value As Boolean)
            _movable = Value
        End Set
    End Property
    ' ''' <summary>EnterKeyでカーソル移動</summary>
    <System.Security.Permissions.UIPermission( _
    System.Security.Permissions.SecurityAction.LinkDemand, Window:=System.Security.Permissions.UIPermissionWindow.AllWindows)> _
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        ' Enter can reach the grid through either key path, so both overrides handle it the same
        ' way. Without a current cell, Enter gets the default handling.
        If Movable AndAlso CurrentCell IsNot Nothing AndAlso ((keyData And Keys.KeyCode) = Keys.[Return]) Then

            ' Taken before FocusMove changes CurrentCell, so the event reports the cell where
            ' Enter was pressed.
            Dim x As Integer = CurrentCell.ColumnIndex
            Dim y As Integer = CurrentCell.RowIndex

            FocusMove()
            RaiseEvent EnterKeyDown(Me, New DataGridViewCellEventArgs(x, y))

            Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    <System.Security.Permissions.SecurityPermission( _
    System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overloads Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If Movable AndAlso CurrentCell IsNot Nothing AndAlso (e.KeyCode = Keys.[Return]) Then
            e.Handled = True
            Dim x As Integer = CurrentCell.ColumnIndex
            Dim y As Integer = CurrentCell.RowIndex

            FocusMove()
            RaiseEvent EnterKeyDown(Me, New DataGridViewCellEventArgs(x, y))

            Return True
        End If

        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    Private Function FocusMove() As Boolean
        'Enterキーを押した際に特定のセルに移動
        Dim x As Integer = CurrentCell.ColumnIndex
        Dim y As Integer = CurrentCell.RowIndex

        ' With MovableColumns {1, 3, 5} and the cursor at column 3, row 2, the first larger entry
        ' is 5, so the target is column 5, row 2.
        For Each column As Integer In MovableColumns
            If x < column Then
                x = column
                Exit For
            End If
        Next

        '移動しているColumnと移動前のColumnが同じ場合
        If CurrentCell.ColumnIndex = x Then
            If 0 < MovableColumns.Count Then
                x = MovableColumns(0)
            Else
                For Each c As DataGridViewColumn In Columns
                    If c.Visible Then
                        x = c.Index
                        Exit For
                    End If
                Next
            End If
            y = y + 1
        End If

        ' A target past the last row or outside the columns leaves the current cell where it is;
        ' True is returned either way.
        If x < 0 OrElse Columns.Count <= x OrElse y < 0 OrElse Rows.Count <= y Then
            Return True
        End If
        CurrentCell = Me(x, y)
        Return True
    End Function

    ''' <summary>
    ''' Runs for every EnterKeyDown raised here; derived grids can override it to react to Enter
    ''' without adding a handler.
    ''' </summary>
    Protected Overridable Sub OnEnterKeyDown(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Me.EnterKeyDown

    End Sub
End Class
