' Adds a date column to the grid whose cells hold DateTime values and are edited with a
' DateTimePicker. The column keeps a display format, and the cell copies it into the picker's
' CustomFormat each time editing starts, together with the cell's date or today's date. The picker
' reports every value change to the grid as a dirty cell and hands back its value as text for the
' grid to parse. It also opens its calendar as soon as it gains focus.
Option Strict On
Option Explicit On

Imports System.Windows.Forms

''' <summary>
''' カレンダー付の日付型セル
''' </summary>
Public Class DataGridViewDateTimePickerColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New DataGridViewDateTimePickerCell())
    End Sub

    ''' <summary>
    ''' The cell copies this into the picker's CustomFormat, and Clone carries it to copied columns.
    ''' </summary>
    Private formatValue As String = ""
    ''' <summary>
    ''' 日付の表示書式
    ''' </summary>
    Public Property Format() As String
        Get
            Return formatValue
        End Get
        Set(ByVal algorithmValue As String)
            formatValue = algorithmValue
        End Set
    End Property

    Public Overrides Function Clone() As Object
        Dim dataGridViewColumn As DataGridViewDateTimePickerColumn = _
         CType(MyBase.Clone(), DataGridViewDateTimePickerColumn)
        dataGridViewColumn.Format = Format
        Return dataGridViewColumn
    End Function

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)

            ' TypeOf on Nothing is False, so Nothing is rejected along with any cell that is not a
            ' DataGridViewDateTimePickerCell.
            If Not TypeOf value Is DataGridViewDateTimePickerCell Then

                Throw New InvalidCastException("DataGridViewDateTimePickerCellオブジェクトを指定してください。")

            End If
            MyBase.CellTemplate = value
        End Set
    End Property
End Class

Public Class DataGridViewDateTimePickerCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
    End Sub

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, _
     ByVal initialFormattedValue As Object, _
     ByVal dataGridViewCellStyle As DataGridViewCellStyle)

        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim ctl As DataGridViewDateTimePickerEditingControl = _
         CType(DataGridView.EditingControl, DataGridViewDateTimePickerEditingControl)

        If ctl IsNot Nothing Then
            ' When the value is Nothing or IsDate cannot read it, the picker opens on today's date
            ' at midnight, because the short date string carries no time.
            If Value IsNot Nothing AndAlso IsDate(Value) Then
                ctl.Value = CDate(Value)
            Else
                ctl.Value = CDate(Now.ToShortDateString)
            End If

            Dim column As DataGridViewDateTimePickerColumn = _
             CType(OwningColumn, DataGridViewDateTimePickerColumn)
            ' The format is forced to Custom so that the column's Format string controls the
            ' picker's display.
            If column IsNot Nothing Then
                ctl.Format = DateTimePickerFormat.Custom
                ctl.CustomFormat = column.Format
            End If
        End If

    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(DataGridViewDateTimePickerEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            Return GetType(DateTime)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' New rows start at the current date and time, unlike an empty cell being edited,
            ' which opens at midnight today.
            Return CObj(Now)
        End Get
    End Property

End Class

Public Class DataGridViewDateTimePickerEditingControl
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl
    Dim dgv As DataGridView
    Dim rowIndex As Integer
    Dim _valueChanged As Boolean

    Public Sub New()
        ' Keeps the picker out of the form's tab order.
        Me.TabStop = False
    End Sub

    ''' <summary>
    ''' The date and time of day are handed back, so the time is kept when the grid parses it into
    ''' the cell's DateTime value; the custom Format is not applied here.
    ''' </summary>
    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return Me.Value.ToString()
    End Function

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return GetEditingControlFormattedValue(DataGridViewDataErrorContexts.Formatting)
        End Get
        Set(ByVal value As Object)
            ' CDate throws on a value it cannot convert to a date.
            Me.Value = CDate(value)
        End Set
    End Property

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        ' The font comes from the grid itself; the cell style passed in is not used.
        Me.Font = dgv.Font
    End Sub

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return dgv
        End Get
        Set(ByVal value As DataGridView)
            dgv = value
        End Set
    End Property

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return rowIndex
        End Get
        Set(ByVal value As Integer)
            rowIndex = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return _valueChanged
        End Get
        Set(ByVal value As Boolean)
            _valueChanged = value
        End Set
    End Property

    Public Function EditingControlWantsInputKey(ByVal keyData As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey

        ' Arrow, Home and End keys always go to the picker for moving between and changing date
        ' parts; other keys go to the picker only when the grid does not want them.
        Select Case keyData And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End
                Return True
            Case Else
                Return Not dataGridViewWantsInputKey
        End Select

    End Function

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Every value change, including ones the cell makes during initialization, flags the edit and
    ''' marks the grid's current cell dirty so the grid will commit it; dgv must already be set.
    ''' </summary>
    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        MyBase.OnValueChanged(eventargs)

        _valueChanged = True
        dgv.NotifyCurrentCellDirty(True)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        ' Alt+Down opens the drop-down calendar as soon as the editor receives focus.
        SendKeys.Send("%{DOWN}")
    End Sub

End Class
