''' <summary>
''' Lets the user choose between CSV and label printing with two radio buttons. The choice is stored
''' only when OK is pressed, and the caller reads it from ExportType after the dialog closes with
''' OK.
''' </summary>
Public Class DialogSelectExportType
    Inherits BaseForm

    Public Enum ExportTypes
        CSV = 0
        PrintLabel
    End Enum

    Private _exportType As ExportTypes = ExportTypes.CSV
    Public ReadOnly Property ExportType() As ExportTypes
        Get
            Return _exportType
        End Get
    End Property

    Private Sub DialogSelectExportType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Select Case True takes the first checked button. If neither is checked, ExportType keeps
        ' its earlier value, which is CSV by default.
        Select Case True
            Case Me.rdoExportTypeCSV.Checked
                _exportType = ExportTypes.CSV

            Case Me.rdoExportTypePrintLabel.Checked
                _exportType = ExportTypes.PrintLabel
        End Select

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
