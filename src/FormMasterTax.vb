''' <summary>
''' 消費税マスター画面（M_TAX の適用開始日ごとの税率と端数処理を登録します）
''' </summary>
Public Class FormMasterTax
    Inherits BaseForm

    ''' <summary>変更があればOKになる</summary>
    Private editResult As DialogResult = DialogResult.Cancel

    ''' <summary>端数処理の表示名（SalesConfig.RoundType の順）</summary>
    Private Shared ReadOnly RoundNames As String() = {"切り捨て", "切り上げ", "四捨五入"}

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Pressing Escape is routed to the exit button through the base form's EscapeButton.
        Me.EscapeButton = tsbExit
        cmbRound.Items.AddRange(RoundNames)
        ' RoundNames is indexed by the stored round value minus one, the same mapping getList and
        ' btnSave_Click use, so a new entry starts on the Floor name.
        cmbRound.SelectedIndex = SalesConfig.RoundType.Floor - 1
    End Sub

    Private Sub FormMasterTax_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The caller gets OK only if a save or delete ran while the form was open, so it can tell
        ' whether M_TAX changed.
        Me.DialogResult = editResult
    End Sub

    Private Sub FormMasterTax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With -1 no row is chosen unless a row's TAX_ID itself read as -1, so the input fields
        ' keep their defaults until the user picks a row.
        Call getList(-1)
    End Sub

    ''' <summary>
    ''' 税率を適用開始日順に一覧表示し、id の行を選択します。
    ''' </summary>
    Private Sub getList(ByVal id As Integer)
        ' The grid is emptied first, because each refresh re-reads the whole table.
        dgv.Rows.Clear()
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader("SELECT * FROM M_TAX ORDER BY TAX_DATE ASC")
            While db.Read
                ' A null TAX_ROUND reads as Floor, and any value outside 1 to RoundNames.Length
                ' shows as empty text; for example 0 or 4 displays "".
                Dim round As Integer = CInt(db.Item("TAX_ROUND", SalesConfig.RoundType.Floor))
                ' The date is shown as yyyy/MM/dd text, which dgv_SelectionChanged parses back
                ' with CDate.
                dgv.Rows.Add(CInt(db.Item("TAX_ID", -1)), CDate(db.Item("TAX_DATE", Utility.MySetting.MinDate)).ToString("yyyy/MM/dd"), _
                             CInt(db.Item("TAX_VALUE", 0)), If(1 <= round AndAlso round <= RoundNames.Length, RoundNames(round - 1), ""))
            End While
        End Using
        ' Adding rows can leave the first row selected, so the selection is cleared before the row
        ' with the given id is picked; picking it raises SelectionChanged, which loads that row
        ' into the input fields.
        dgv.ClearSelection()
        For Each row As DataGridViewRow In dgv.Rows
            If CInt(row.Cells(colId.Index).Value) = id Then
                row.Selected = True
                Exit For
            End If
        Next
    End Sub

    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.SelectionChanged
        ' A row whose id cell is empty, such as a blank new-row line, is ignored so nothing below
        ' fails on a missing value.
        If dgv.SelectedRows.Count = 0 OrElse dgv.SelectedRows(0).Cells(colId.Index).Value Is Nothing Then Return
        Dim row As DataGridViewRow = dgv.SelectedRows(0)
        dtpDate.Value = CDate(row.Cells(colDate.Index).Value)
        nudValue.Value = CInt(row.Cells(colValue.Index).Value)
        ' An unknown round shown as "" gives index -1 and leaves the combo box empty;
        ' btnSave_Click later stores that as 1.
        cmbRound.SelectedIndex = Array.IndexOf(RoundNames, CStr(row.Cells(colRound.Index).Value))
    End Sub

    ''' <summary>
    ''' 入力した適用開始日の税率を登録します（登録済みの日付は税率を変更します）。
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' Nothing is read or written when CheckWritePermission returns False.
        If Not DataBase.CheckWritePermission(True) Then Return

        ' The time part is dropped so the match below compares whole days only.
        Dim taxDate As Date = dtpDate.Value.Date
        Dim nowText As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim values As New Dictionary(Of String, Object)
        Dim id As Integer = -1
        Dim maxId As Integer = 0
        values("TAX_VALUE") = CInt(nudValue.Value)
        ' No selection (-1) is stored as 1. Otherwise the index plus one is stored, so index 2
        ' (四捨五入) becomes 3.
        values("TAX_ROUND") = Math.Max(0, cmbRound.SelectedIndex) + 1
        values("LST_UPD_DATE") = nowText
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ' One pass finds both the highest id and any row with the same date; for ids 1, 2 and
            ' 5 with no date match, the new id is 6.
            ma.ExecuteReader("SELECT TAX_ID, TAX_DATE FROM M_TAX")
            While ma.Read
                Dim rowId As Integer = CInt(ma.Item("TAX_ID", 0))
                maxId = Math.Max(maxId, rowId)
                ' If several rows share the date, the last one read is the one updated.
                If CDate(ma.Item("TAX_DATE", Utility.MySetting.MinDate)).Date = taxDate Then id = rowId
            End While
            ' An insert also sets the id, the date and the creation time; an update changes only
            ' the rate, the rounding and the update time of the row with that id.
            If id < 0 Then
                id = maxId + 1
                values("TAX_ID") = id
                values("TAX_DATE") = taxDate
                values("LST_ADD_DATE") = nowText
                ma.InsertData("M_TAX", values, True, False)
            Else
                Dim wheres As New Dictionary(Of String, Object)
                wheres("TAX_ID") = id
                ma.UpdateData("M_TAX", values, wheres, True, False)
            End If
            ma.Commit()
        End Using
        editResult = DialogResult.OK
        ' The saved row is selected again, which reloads its values into the fields.
        Call getList(id)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        ' Nothing happens without a selected row; the user confirms before the permission check
        ' runs.
        If dgv.SelectedRows.Count = 0 Then Return
        If MsgBox("選択された税率を削除しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return
        If Not DataBase.CheckWritePermission(True) Then Return
        Dim wheres As New Dictionary(Of String, Object)
        wheres("TAX_ID") = CInt(dgv.SelectedRows(0).Cells(colId.Index).Value)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ma.DeleteData("M_TAX", wheres, True, False)
            ma.Commit()
        End Using
        editResult = DialogResult.OK
        ' The deleted id is gone, so the list comes back with no row selected.
        Call getList(-1)
    End Sub

    Private Sub tsbExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub

End Class
