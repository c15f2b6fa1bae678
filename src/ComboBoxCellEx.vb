' Grid cell whose editor is ComboBoxEditingControlEx, which holds a string value and starts new
' rows with an empty string. When editing starts, InitializeEditingControl loads the grid's editor
' from the owning ComboBoxColumnEx: the cell's text, the drop-down style and width, and either the
' column's data source with its value and display members or a copy of its string items. It then
' selects the cell's value in the list.
Imports System.Windows.Forms

Public Class ComboBoxCellEx
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        MyBase.New()
    End Sub


    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, _
                                                  ByVal initialFormattedValue As Object, _
                                                  ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)

        Dim ctl1 As ComboBoxEditingControlEx
        Dim ctl2 As ComboBoxEditingControlEx = CType(DataGridView.EditingControl, ComboBoxEditingControlEx)

        ctl1 = CType(DataGridView.EditingControl, ComboBoxEditingControlEx)
        If ctl1 IsNot Nothing Then
            ' A Nothing value shows as empty text, so ToString is never called on Nothing.
            If Value Is Nothing Then
                ctl1.Text = ""
            Else
                ctl1.Text = Value.ToString()
            End If

            Dim column As ComboBoxColumnEx = DirectCast(OwningColumn, ComboBoxColumnEx)

            If column IsNot Nothing Then
                ctl1.DropDownStyle = column.DropDownStyle
                ' A width of zero or less, including the column's default of -1, leaves the
                ' editor's drop-down width as it was.
                If 0 < column.DropDownWidth Then
                    ctl1.DropDownWidth = column.DropDownWidth
                End If

                If column.DataSource IsNot Nothing Then
                    ctl1.DataSource = column.DataSource
                    ctl1.ValueMember = DirectCast(column, ComboBoxColumnEx).ValueMember
                    ctl1.DisplayMember = DirectCast(column, ComboBoxColumnEx).DisplayMember
                Else
                    ' The grid reuses one editor instance, so a data source bound for an earlier
                    ' cell is dropped first; WinForms refuses changes to Items while DataSource is
                    ' set.
                    ctl1.DataSource = Nothing
                    ctl1.Items.Clear()
                    If column.Items IsNot Nothing Then
                        ctl1.Items.AddRange(column.Items)
                    End If
                End If
                ctl1.SelectedValue = Me.Value
            End If
        End If

    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(ComboBoxEditingControlEx)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            Return GetType(String)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            Return ""
        End Get
    End Property
End Class
