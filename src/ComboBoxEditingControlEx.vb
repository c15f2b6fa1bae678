' ComboBox that the grid hosts as the editor for ComboBoxCellEx cells. The grid passes in itself
' and the row through the interface properties, and the cell fills the list and text. Every text
' change sets valueIsChanged and tells the grid the current cell is dirty, so the edit gets
' committed. The formatted value read back is always Text; when written, DropDownList style sets
' SelectedValue and the other styles set Text.
Imports System.Windows.Forms

Public Class ComboBoxEditingControlEx
    Inherits ComboBox
    Implements IDataGridViewEditingControl


    Private dataGridViewControl As DataGridView
    ''' <summary>
    ''' Set by OnTextChanged, and read and cleared through EditingControlValueChanged.
    ''' </summary>
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer

    Public Sub New()
        MyBase.New()

        If Me.DropDownStyle = ComboBoxStyle.DropDownList Then
            Me.SelectedValue = Nothing
        Else
            Me.Text = ""
        End If
    End Sub

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            If Me.DropDownStyle = ComboBoxStyle.DropDownList Then
                Return Me.Text
            Else
                Return Me.Text
            End If
        End Get
        Set(ByVal value As Object)
            If Me.DropDownStyle = ComboBoxStyle.DropDownList Then
                Me.SelectedValue = value
            Else
                Me.Text = CStr(value)
            End If
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        If Me.DropDownStyle = ComboBoxStyle.DropDownList Then
            Return Me.Text
        Else
            Return Me.Text
        End If
    End Function
    ''' <summary>
    ''' Only the font and colours are taken from the cell style; alignment and padding are not
    ''' applied.
    ''' </summary>
    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
        Me.ForeColor = dataGridViewCellStyle.ForeColor
        Me.BackColor = dataGridViewCellStyle.BackColor
    End Sub
    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return rowIndexNum
        End Get
        Set(ByVal value As Integer)
            rowIndexNum = value
        End Set
    End Property

    ''' <summary>
    ''' In DropDownList style no branch runs and the Boolean default False is returned, so the grid
    ''' handles every key.
    ''' </summary>
    Public Function EditingControlWantsInputKey(ByVal keyData As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        If Me.DropDownStyle <> ComboBoxStyle.DropDownList Then

            Select Case keyData And Keys.KeyCode
                ' Caret and list navigation keys stay with the combo box instead of moving the
                ' grid's current cell.
                Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.[End], Keys.PageDown, Keys.PageUp
                    Return True

                ' The numeric-pad decimal key inserts a dot at the caret and moves the caret past
                ' it; the function then falls through to the default False, leaving the key to the
                ' grid as well.
                Case Keys.Decimal
                    Dim cursorPos As Integer = Me.SelectionStart
                    Me.Text = Me.Text.Insert(cursorPos, ".")
                    Me.SelectionStart = cursorPos + 1 'ドット入力後にカーソルを進める。

                Case Else
                    Return False

            End Select
        End If
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit

    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return dataGridViewControl
        End Get
        Set(ByVal value As DataGridView)
            dataGridViewControl = value
        End Set
    End Property
    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            valueIsChanged = value
        End Set
    End Property


    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property


    ''' <summary>
    ''' Depends on the grid having set EditingControlDataGridView first, since the grid is notified
    ''' on every text change, including text the cell sets during initialization.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        valueIsChanged = True
        Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
        MyBase.OnTextChanged(e)
    End Sub

End Class
