''' <summary>
''' ユーザー（担当者のログイン情報）の一覧画面
''' </summary>
Public Class FormMasterUser
    Inherits BaseForm

    ''' <summary>編集ダイアログがOKを返したらOKになる</summary>
    Private editResult As DialogResult = DialogResult.Cancel

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.EscapeButton = tsbExit
    End Sub

    Private Sub FormMasterUser_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' OK is returned only after some edit dialog returned OK, so the caller knows the user
        ' list may have changed.
        Me.DialogResult = editResult
    End Sub

    Private Sub FormMasterUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call getList()
    End Sub

    ''' <summary>
    ''' 有効なユーザーをコード順に一覧表示します。
    ''' </summary>
    Private Sub getList()
        dgv.Rows.Clear()
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' Only enabled users are listed, and VAL sorts codes by number, so "2" comes before
            ' "10".
            db.ExecuteReader("SELECT * FROM M_TANTOU WHERE ENABLED = 1 ORDER BY VAL(TANTOU_CODE) ASC")
            While db.Read
                ' Only the lowest bit of PERMISSION is shown as ○; for example 3 shows ○ and 2
                ' shows nothing.
                dgv.Rows.Add(CInt(db.Item("TANTOU_ID", -1)), CStr(db.Item("TANTOU_CODE", "")), CStr(db.Item("TANTOU_NAME", "")), _
                             CStr(db.Item("LOGIN_ID", "")), If((CInt(db.Item("PERMISSION", 0)) And 1) > 0, "○", ""))
            End While
        End Using
        Utility.Format.SetLabelCount(lblCount, dgv.Rows.Count)
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbExit.Click
        Dim edit_form As Form = Nothing
        Dim target_id As Integer = -1

        ' Select Case True runs the first branch whose sender test holds.
        Select Case True
            Case sender Is tsbInsert
                edit_form = New FormEditMasterUser(EditMode.Insert)
            Case sender Is tsbUpdate, sender Is tsbDelete
                ' Update and delete need a selected row; without one the click does nothing.
                If dgv.SelectedRows.Count = 0 Then Return
                target_id = CInt(dgv.SelectedRows(0).Cells(colId.Index).Value)
                edit_form = New FormEditMasterUser(If(sender Is tsbUpdate, EditMode.Update, EditMode.Delete), target_id)
            Case sender Is tsbExit
                Me.Close()
                Return
        End Select

        Using edit_form
            ' The dialog is disposed either way, and anything but OK leaves the list and
            ' editResult untouched.
            If edit_form.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        End Using
        editResult = Windows.Forms.DialogResult.OK

        Call getList()
        For Each row As DataGridViewRow In dgv.Rows
            ' After an insert target_id is still -1, and after a delete the id is no longer
            ' listed, so in those cases usually no row is reselected.
            If CInt(row.Cells(colId.Index).Value) = target_id Then
                row.Selected = True
                Exit For
            End If
        Next
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A double-click on the header row (index -1) is ignored; a double-click on a data row
        ' acts like the update button.
        If e.RowIndex < 0 Then Return
        tsbUpdate.PerformClick()
    End Sub

End Class
