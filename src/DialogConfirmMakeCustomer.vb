''' <summary>
''' 顧客が未指定の売上を保存する際の処理選択ダイアログ
''' </summary>
Public Class DialogConfirmMakeCustomer
    Inherits BaseForm

    ''' <summary>選択された処理</summary>
    Public Enum Result
        ''' <summary>顧客なしで保存</summary>
        Save
        ''' <summary>新規顧客として登録して保存</summary>
        MakeCustomer
        ''' <summary>既存の顧客を選択</summary>
        Connect
    End Enum

    ''' <summary>
    ''' This starts as Save, so reading SelectedResult after Cancel still gives Save. Check
    ''' DialogResult first.
    ''' </summary>
    Private _selectedResult As Result = Result.Save
    Public ReadOnly Property SelectedResult() As Result
        Get
            Return _selectedResult
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        Me.EscapeButton = Me.btnCancel
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons and picks the result by the sender. All three return
    ''' OK, so only the cancel button returns Cancel.
    ''' </summary>
    Private Sub btnResult_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMakeCustomer.Click, btnSave.Click, btnConnect.Click
        Select Case True
            Case sender Is Me.btnMakeCustomer
                _selectedResult = Result.MakeCustomer
            Case sender Is Me.btnSave
                _selectedResult = Result.Save
            Case sender Is Me.btnConnect
                _selectedResult = Result.Connect
        End Select
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
