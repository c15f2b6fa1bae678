''' <summary>
''' 顧客情報の特殊項目（マスター、日付入力欄、自由入力欄、メモ）の名称変更画面
''' </summary>
Public Class FormEditMasterSpecialItems
    Inherits BaseForm

    ''' <summary>M_SYSTEM.SPECIAL_ITEM の行の順（SpecialItem が読む順）</summary>
    Private nameBoxes As TextBox()

    Public Sub New()
        InitializeComponent()
        Me.EscapeButton = Me.btnCancel
        ' This order must match the names array in Load and the line order saved. Both pair values
        ' with boxes by index.
        nameBoxes = New TextBox() {txtDay1, txtDay2, txtDay3, txtText1, txtText2, txtText3, txtText4, txtText5, _
                                   txtMemo1, txtMemo2, txtMemo3, txtMaster1, txtMaster2}
    End Sub

    Private Sub FormEditMasterSpecialItems_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Reloaded first so the boxes show the stored names.
        SpecialItem.Reload()
        Dim names As String() = {SpecialItem.Day1, SpecialItem.Day2, SpecialItem.Day3, SpecialItem.Text1, SpecialItem.Text2, _
                                 SpecialItem.Text3, SpecialItem.Text4, SpecialItem.Text5, SpecialItem.Memo1, SpecialItem.Memo2, _
                                 SpecialItem.Memo3, SpecialItem.Master1, SpecialItem.Master2}
        For i As Integer = 0 To nameBoxes.Length - 1
            nameBoxes(i).Text = names(i)
        Next
    End Sub

    ''' <summary>
    ''' 名称を保存します。空欄の項目は既定の名称に戻ります。
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        If Not DataBase.CheckWritePermission(True) Then Return
        Dim dic As New Dictionary(Of String, Object)
        ' Each name is trimmed and they are joined one per line with LF; a blank box is saved as
        ' an empty line.
        dic("SPECIAL_ITEM") = String.Join(vbLf, nameBoxes.Select(Function(t) t.Text.Trim()).ToArray())
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ma.UpdateData("M_SYSTEM", dic, "", True, False)
            ma.Commit()
        End Using
        ' Reloaded after the commit so that later reads of SpecialItem return the new names.
        SpecialItem.Reload()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
