''' <summary>
''' 公休日マスター画面（M_HOLIDAY の日付と名称を登録・変更・削除します）
''' </summary>
Public Class FormMasterHoliday
    Inherits BaseForm

    ''' <summary>変更があればOKになる</summary>
    Private editResult As DialogResult = DialogResult.Cancel

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.EscapeButton = tsbExit
    End Sub

    Private Sub FormMasterHoliday_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by any route reports OK only after some change was saved.
        Me.DialogResult = editResult
    End Sub

    Private Sub FormMasterHoliday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' -1 matches no key, so nothing is selected at first.
        Call getList(-1)
    End Sub

    ''' <summary>
    ''' 公休日を日付順に一覧表示し、key の日付を選択します。
    ''' </summary>
    Private Sub getList(ByVal key As Integer)
        dgv.Rows.Clear()
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader("SELECT HOLIDAY_DATE, HOLIDAY_NAME FROM M_HOLIDAY ORDER BY HOLIDAY_DATE ASC")
            While db.Read
                ' HOLIDAY_DATE is an eight-digit yyyyMMdd integer. Padding to eight digits before
                ' ParseExact gives the format its fixed width.
                Dim ymd As Integer = CInt(db.Item("HOLIDAY_DATE", 0))
                Dim d As Date = Date.ParseExact(ymd.ToString("00000000"), "yyyyMMdd", Nothing)
                ' The first cell keeps the integer key for reselection and deletion.
                dgv.Rows.Add(ymd, d.ToString("yyyy/MM/dd (ddd)"), CStr(db.Item("HOLIDAY_NAME", "")))
            End While
        End Using
        ' The selection is cleared before the key row is selected and scrolled into view.
        dgv.ClearSelection()
        For Each row As DataGridViewRow In dgv.Rows
            If CInt(row.Cells(colKey.Index).Value) = key Then
                row.Selected = True
                dgv.FirstDisplayedScrollingRowIndex = row.Index
                Exit For
            End If
        Next
        Utility.Format.SetLabelCount(lblCount, dgv.Rows.Count)
    End Sub

    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.SelectionChanged
        ' Skips the case of an empty selection and a row whose key cell is still empty.
        If dgv.SelectedRows.Count = 0 OrElse dgv.SelectedRows(0).Cells(colKey.Index).Value Is Nothing Then Return
        Dim row As DataGridViewRow = dgv.SelectedRows(0)
        dtpDate.Value = Date.ParseExact(CInt(row.Cells(colKey.Index).Value).ToString("00000000"), "yyyyMMdd", Nothing)
        txtName.Text = CStr(row.Cells(colName.Index).Value)
    End Sub

    ''' <summary>
    ''' 入力した日付の公休日を登録します（登録済みの日付は名称を変更します）。
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' The name is checked before the permission check, so an empty name is reported first.
        If String.IsNullOrEmpty(txtName.Text.Trim()) Then
            MsgBox("名称を入力してください。", MsgBoxStyle.Exclamation, Me.Text)
            txtName.Focus()
            Return
        End If
        If Not DataBase.CheckWritePermission(True) Then Return

        ' Only the picker's date part forms the key; the time is ignored.
        Dim key As Integer = CInt(dtpDate.Value.ToString("yyyyMMdd"))
        Dim nowText As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim values As New Dictionary(Of String, Object)
        Dim wheres As New Dictionary(Of String, Object)
        values("HOLIDAY_NAME") = txtName.Text.Trim()
        values("LST_UPD_DATE") = nowText
        wheres("HOLIDAY_DATE") = key
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            Dim prms As New Dictionary(Of String, Object)
            prms("@wh_HOLIDAY_DATE") = key
            ' A date not yet stored is inserted with HOLIDAY_TYPE 0 and an add date. An existing
            ' date has only its name and update time changed, so saving a listed date renames it.
            If ma.ExecuteScalar("SELECT HOLIDAY_DATE FROM M_HOLIDAY WHERE HOLIDAY_DATE = @wh_HOLIDAY_DATE", prms, Nothing) Is Nothing Then
                values("HOLIDAY_DATE") = key
                values("HOLIDAY_TYPE") = 0
                values("LST_ADD_DATE") = nowText
                ma.InsertData("M_HOLIDAY", values, True, False)
            Else
                ma.UpdateData("M_HOLIDAY", values, wheres, True, False)
            End If
            ma.Commit()
        End Using
        ' Reselects the date just saved.
        Call changed(key)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        ' Needs a selected row, then Yes, then write permission, in that order.
        If dgv.SelectedRows.Count = 0 Then Return
        If MsgBox("選択された公休日を削除しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return
        If Not DataBase.CheckWritePermission(True) Then Return
        Dim wheres As New Dictionary(Of String, Object)
        wheres("HOLIDAY_DATE") = CInt(dgv.SelectedRows(0).Cells(colKey.Index).Value)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ma.DeleteData("M_HOLIDAY", wheres, True, False)
            ma.Commit()
        End Using
        ' -1 leaves nothing selected after the row is gone.
        Call changed(-1)
    End Sub

    ''' <summary>
    ''' 変更後に休日情報を読み直し、一覧を更新します。
    ''' </summary>
    Private Sub changed(ByVal key As Integer)
        editResult = DialogResult.OK
        ' Holiday data in Utility.Holiday is read again before the list refreshes.
        Utility.Holiday.Reload()
        Call getList(key)
    End Sub

    Private Sub tsbExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub

End Class
