''' <summary>
''' 顧客一覧に表示する項目と並び順を選択するダイアログ（M_SYSTEM.LIST_ITEM に保存します）
''' </summary>
Public Class DialogSelectColumns
    Inherits BaseForm

    ''' <summary>保存済みの列幅（プロパティ名→幅）</summary>
    Private widths As New Dictionary(Of String, String)

    Public Sub New()
        InitializeComponent()
        Me.EscapeButton = Me.btnCancel
    End Sub

    Private Sub DialogSelectColumns_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The full set of customer columns; whatever the saved list does not use ends up in
        ' lstAll.
        Dim all As List(Of ColumnInfo) = ColumnInfo.GetCustomerColumnsItemKey().Values.ToList()
        ' Each saved line is "PropertyName,width". Malformed lines, unknown names and repeated
        ' columns are skipped.
        For Each line As String In ColumnInfo.GetCustomerListColumns()
            Dim tmp As String() = line.Split(","c)
            If tmp.Length <> 2 Then Continue For
            Dim col As ColumnInfo = all.FirstOrDefault(Function(c) c.PropertyName = tmp(0))
            If col Is Nothing OrElse lstSelected.Items.Contains(col) Then Continue For
            lstSelected.Items.Add(col)
            ' The width is kept as the saved string and written back unchanged in btnOK_Click.
            widths(col.PropertyName) = tmp(1)
        Next
        For Each col As ColumnInfo In all
            If Not lstSelected.Items.Contains(col) Then lstAll.Items.Add(col)
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click, lstAll.DoubleClick
        ' The selection is copied first, because removing items changes SelectedItems during the
        ' loop.
        For Each col As ColumnInfo In lstAll.SelectedItems.Cast(Of ColumnInfo).ToList()
            lstAll.Items.Remove(col)
            lstSelected.Items.Add(col)
        Next
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemove.Click, lstSelected.DoubleClick
        For Each col As ColumnInfo In lstSelected.SelectedItems.Cast(Of ColumnInfo).ToList()
            lstSelected.Items.Remove(col)
            lstAll.Items.Add(col)
        Next
    End Sub

    Private Sub btnMove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUp.Click, btnDown.Click
        ' Items are moved only when exactly one is selected.
        If lstSelected.SelectedIndices.Count <> 1 Then Return
        Dim index As Integer = lstSelected.SelectedIndex
        Dim target As Integer = If(sender Is btnUp, index - 1, index + 1)
        ' Moving past either end stops here; for example, Up on the first item gives target -1.
        If target < 0 OrElse lstSelected.Items.Count <= target Then Return
        Dim col As Object = lstSelected.Items(index)
        lstSelected.Items.RemoveAt(index)
        lstSelected.Items.Insert(target, col)
        ' Reselecting the moved item lets repeated clicks keep moving it.
        lstSelected.SelectedIndex = target
    End Sub

    ''' <summary>
    ''' 選択した項目を "プロパティ名,幅" の行として保存します。
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If lstSelected.Items.Count = 0 Then
            MsgBox("表示する項目を選択してください。", MsgBoxStyle.Exclamation, Me.Text)
            Return
        End If
        If Not DataBase.CheckWritePermission(True) Then Return
        Dim lines As New List(Of String)
        For Each col As ColumnInfo In lstSelected.Items
            ' A column that had no saved width gets "-1".
            lines.Add(col.PropertyName & "," & If(widths.ContainsKey(col.PropertyName), widths(col.PropertyName), "-1"))
        Next
        Dim dic As New Dictionary(Of String, Object)
        ' Lines are joined with LF, for example "A,80" and "B,-1" give "A,80\nB,-1".
        dic("LIST_ITEM") = String.Join(vbLf, lines.ToArray())
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            db.UpdateData("M_SYSTEM", dic, "", True, False)
            db.Commit()
        End Using
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
