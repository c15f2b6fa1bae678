' A user control that shows one customer's events in two grids. dgvEvent1 lists event definitions
' from T_EVENT, and dgvEvent2 lists dated entries from T_EVENT_DATA joined to their event.
' Customer must be set first, because both queries and all three edit methods read
' Customer.CustomerId. Reload calls getEventData, which fills, sorts and numbers dgvEvent1 and
' then always calls getEventDetailData to rebuild dgvEvent2. Edits go through the FormEditEvent
' and FormEditEvent2 dialogs, and the grids are reloaded only when a dialog returns OK.
Option Explicit On

Imports Dsr = TelreLin
Imports Dsr.DB

Public Class ucCustomerEvent

    ''' <summary>
    ''' The customer whose events are listed; its CustomerId is concatenated into both SQL queries
    ''' and passed to every FormEditEvent dialog.
    ''' </summary>
    Private _customer As CustomerData = Nothing
    Private _ownerForm As Form = Nothing

    Public Property Customer() As CustomerData
        Get
            Return _customer
        End Get
        Set(ByVal value As CustomerData)
            _customer = value
        End Set
    End Property

    Public Property OwnerForm() As Form
        Get
            Return _ownerForm
        End Get
        Set(ByVal value As Form)
            _ownerForm = value
        End Set
    End Property

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加してください。

    End Sub

    Public Sub Initialize()

    End Sub

    ''' <summary>
    ''' Does nothing while Customer is Nothing; otherwise rebuilds both grids, since getEventData
    ''' ends by calling getEventDetailData.
    ''' </summary>
    Public Sub Reload()
        If Customer Is Nothing Then Return

        getEventData()
    End Sub

#Region " 追加・変更・削除 "

    ''' <summary>
    ''' データを追加するダイアログを開く
    ''' </summary>
    Public Sub InsertData()
        ' -1 is passed as the event id because no event exists yet. Cancelling returns inside the
        ' Using block, which still disposes the dialog and skips the reload.
        Using dlg As New FormEditEvent(EditMode.Insert, _
                                             -1, _
                                             Customer.CustomerId, True)
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        End Using
        ' An event id of -1 normally matches no row, so the first-row selection made by
        ' getEventData stays.
        ReloadData(-1)
    End Sub

    ''' <summary>
    ''' データを修正するダイアログを開く
    ''' </summary>
    Public Sub UpdateData()
        ' Acts only when exactly one row is selected; zero or several selected rows are ignored.
        If dgvEvent1.SelectedRows.Count <> 1 Then Return

        Dim event_id As Long = dgvEvent1.SelectedRows(0).Cells(colEvent1Id.Index).Value
        Using dlg As New FormEditEvent(EditMode.Update, _
                                             event_id, _
                                             Customer.CustomerId, True)
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        End Using
        ReloadData(event_id)
    End Sub

    ''' <summary>
    ''' データを削除するダイアログを開く
    ''' </summary>
    Public Sub DeleteData()
        If dgvEvent1.SelectedRows.Count <> 1 Then Return

        Dim event_id As Long = dgvEvent1.SelectedRows(0).Cells(colEvent1Id.Index).Value
        ' Reloading with the deleted id usually finds no matching row, leaving the first-row
        ' selection from getEventData.
        Using dlg As New FormEditEvent(EditMode.Delete, _
                                             event_id, _
                                             Customer.CustomerId, True)
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        End Using
        ReloadData(event_id)
    End Sub

    ''' <summary>
    ''' リストをマスタから再読み込みします
    ''' </summary>
    ''' <param name="event_id">選択するアイテムのID</param>
    Private Sub ReloadData(Optional ByVal event_id As Long = -1)
        ' Rebuilding selects the first row; that selection is replaced only when some row's id
        ' cell equals event_id, and the loop stops at the first match.
        getEventData()
        For Each row As DataGridViewRow In dgvEvent1.Rows
            If row.Cells(colEvent1Id.Index).Value = event_id Then
                dgvEvent1.ClearSelection()
                row.Selected = True
                Return
            End If
        Next
    End Sub

#End Region

    Private Sub getEventData()
        ' SDATE ordering here is superseded, because getEventData re-sorts the grid by the repeat
        ' column once all rows are loaded.
        Dim sql As String = _
"" & vbLf & _
" SELECT" & vbLf & _
"   *" & vbLf & _
" FROM" & vbLf & _
"   T_EVENT" & vbLf & _
" WHERE" & vbLf & _
"   CUSTOMER_ID = " & Customer.CustomerId.ToString & vbLf & _
" ORDER BY" & vbLf & _
"   SDATE ASC" & vbLf & _
" " & vbLf & _
" "
        ' _db keeps its reader open through the loop, while the second instance serves the per-row
        ' GetTantouNames lookups.
        Using _db As New MDBAssist, _
                _db2 As New MDBAssist
            _db.ExecuteReader(sql)
            Dim row_values As New List(Of Object)
            dgvEvent1.Rows.Clear()
            While _db.Read
                Dim tantou_id As String = _db("TANTOU_ID", "")
                Dim tantou_names() As String = DataBase.Master.GetTantouNames(_db2, tantou_id)
                Dim tantou_name As String = String.Join(", ", tantou_names)
                Dim sdate As Date = _db("SDATE", Now)
                Dim repeat_mode As Integer = _db("REPEAT_MODE", 0)
                Dim repeat_mode_str As String = ""
                Dim last_day As Integer = _db("LAST_DAY", 0)
                Dim call_range As Integer = _db("CALL_RANGE", -1)
                Dim interval As Integer = _db("REPEAT_INTERVAL", 0)

                ' Turns the repeat mode into a label; the Constant modes prefix the interval, so
                ' ConstantWeek with interval 2 gives "2週間毎". A mode not listed leaves the label
                ' empty.
                Select Case repeat_mode
                    Case Dsr.RepeatMode.None : repeat_mode_str = "なし"
                    Case Dsr.RepeatMode.EveryDay : repeat_mode_str = "毎日"
                    Case Dsr.RepeatMode.EveryWeek : repeat_mode_str = "毎週"
                    Case Dsr.RepeatMode.EveryMonth : repeat_mode_str = "毎月"
                    Case Dsr.RepeatMode.EveryYear : repeat_mode_str = "毎年"
                    Case Dsr.RepeatMode.ConstantWeek : repeat_mode_str = interval & "週間毎"
                    Case Dsr.RepeatMode.ConstantMonth : repeat_mode_str = interval & "ヶ月毎"
                    Case Dsr.RepeatMode.ConstantYear : repeat_mode_str = interval & "年毎"
                    Case Dsr.RepeatMode.SelectMonth : repeat_mode_str = "指定月日毎"
                    Case Dsr.RepeatMode.Irregular : repeat_mode_str = "不定期"
                End Select

                Dim contentsDateFormat As String = "yyyy年MM月dd日"
                ' When LAST_DAY is positive, the day is shown as 末日 instead of a number;
                ' dgvEvent1_SortCompare detects that text by its 末 character.
                If 0 < last_day Then contentsDateFormat = "yyyy年MM月末日"

                ' The list is reused for each record, and its order must match dgvEvent1's column
                ' order. SortCompare reads the raw REPEAT_MODE from colEvent1RepeatMode and the
                ' formatted date from colEvent1SDate.
                row_values.Clear()
                row_values.Add(_db("EVENT_ID", -1))
                row_values.Add(_db("CUSTOMER_ID", -1))
                row_values.Add(_db("REPEAT_MODE", 0))
                ' A provisional running number, rewritten after sorting.
                row_values.Add(dgvEvent1.Rows.Count + 1)
                row_values.Add(_db("TITLE", ""))
                row_values.Add(sdate.ToString(contentsDateFormat))
                row_values.Add(_db("DETAIL", ""))
                row_values.Add(tantou_name)
                row_values.Add(repeat_mode_str)
                row_values.Add(_db("REPEAT_END_DATE", Now))
                row_values.Add(_db("IRREGULAR", ""))
                dgvEvent1.Rows.Add(row_values.ToArray)
            End While
        End Using

        ' Sorting on colEvent1Repeat raises dgvEvent1_SortCompare for each comparison. Rows move
        ' during the sort, so the loop renumbers colEventNo as Index + 1 and selects the row that
        ' ends up first.
        dgvEvent1.Sort(colEvent1Repeat, System.ComponentModel.ListSortDirection.Ascending)
        For Each row As DataGridViewRow In dgvEvent1.Rows
            If row.Index = 0 Then row.Selected = True
            row.Cells(colEventNo.Index).Value = row.Index + 1
        Next
        ' The column briefly takes Fill mode to absorb the spare grid width; returning to NotSet
        ' then keeps that width fixed instead of tracking later resizes.
        colEvent1Detail.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        colEvent1Detail.Width = colEvent1Detail.Width
        colEvent1Detail.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        getEventDetailData()
    End Sub

    Private Sub getEventDetailData()
        ' The selected entry's id and date are captured before Rows.Clear so the same entry can be
        ' reselected after reloading. With nothing selected, -1 and Now are used.
        Dim selected_event_id As Long = -1
        Dim selected_sdate As Date = Now
        If 0 < dgvEvent2.SelectedRows.Count Then
            selected_event_id = dgvEvent2.SelectedRows(0).Cells(colEvent2Id.Index).Value
            selected_sdate = dgvEvent2.SelectedRows(0).Cells(colEvent2SDate.Index).Value
        End If

        ' {0} is filled by String.Format with the status filter. Because of the LEFT JOINs, an
        ' event with no T_EVENT_DATA rows still appears with null entry fields, so its SDATE falls
        ' back to Now when all rows are shown.
        Dim sql As String = _
        "" & vbLf & _
        " SELECT" & vbLf & _
        "   TED.EVENT_ID" & vbLf & _
        "  ,CUSTOMER_ID" & vbLf & _
        "  ,TED.SDATE" & vbLf & _
        "  ,STATUS" & vbLf & _
        "  ,TE.TITLE" & vbLf & _
        "  ,TE.DETAIL" & vbLf & _
        "  ,TED.IRREGULAR_MEMO" & vbLf & _
        "  ,TE.TANTOU_ID" & vbLf & _
        "  ,TED.FINISH_DATE" & vbLf & _
        "  ,TED.MEMO1" & vbLf & _
        "  ,MT.TANTOU_NAME AS WRITER_NAME" & vbLf & _
        " FROM" & vbLf & _
        "   ( T_EVENT TE" & vbLf & _
        "     LEFT OUTER JOIN" & vbLf & _
        "     T_EVENT_DATA TED" & vbLf & _
        "     ON TE.EVENT_ID = TED.EVENT_ID" & vbLf & _
        "   ) LEFT OUTER JOIN" & vbLf & _
        "   M_TANTOU MT" & vbLf & _
        "   ON TED.WRITER_ID = MT.TANTOU_ID" & vbLf & _
        " WHERE" & vbLf & _
        "   CUSTOMER_ID = " & Customer.CustomerId.ToString & vbLf & _
        "   {0}" & vbLf & _
        " ORDER BY" & vbLf & _
        "   TED.SDATE ASC" & vbLf & _
        " " & vbLf & _
        " "
        ' Checked: no extra condition. Unchecked: only STATUS = 0 rows, which also drops events
        ' lacking entry data, since their STATUS is null.
        If chkShowAll.Checked Then
            sql = String.Format(sql, "")
        Else
            sql = String.Format(sql, "AND STATUS = 0")
        End If

        Using _db As New MDBAssist, _
            _db2 As New MDBAssist
            _db.ExecuteReader(sql)
            Dim row_values As New List(Of Object)
            dgvEvent2.Rows.Clear()
            While _db.Read
                Dim tantou_id As String = _db("TANTOU_ID", "")
                Dim tantou_names() As String = DataBase.Master.GetTantouNames(_db2, tantou_id)
                Dim tantou_name As String = String.Join(", ", tantou_names)
                Dim sdate As Date = _db("SDATE", Now)
                Dim title As String = _db("TITLE", "")
                Dim irregular_memo As String = _db("IRREGULAR_MEMO", "")
                ' A non-blank irregular memo is appended directly to the title, with no separator.
                If irregular_memo.Trim <> "" Then title &= String.Format("{0}", irregular_memo)
                ' Only STATUS 1 counts as true; any other value, or the fallback 0, gives False.
                Dim status As Boolean = (_db("STATUS", 0) = 1)
                Dim finish_date As Date? = _db("FINISH_DATE", Nothing)
                Dim finish_date_str As String = ""
                ' A null FINISH_DATE leaves the cell empty; otherwise it shows date, weekday,
                ' hours and minutes.
                If finish_date.HasValue Then finish_date_str = CType(finish_date, Date).ToString("yyyy/MM/dd(ddd) HH:mm")

                ' The order must match dgvEvent2's columns. Year, month and day are separate text
                ' cells so that repeats can be blanked below, and the trailing Nothing and False
                ' fill the last two columns.
                row_values.Clear()
                row_values.Add(_db("EVENT_ID", -1))
                row_values.Add(_db("CUSTOMER_ID", -1))
                row_values.Add(sdate)
                row_values.Add(status)
                row_values.Add(sdate.Year.ToString & "年")
                row_values.Add(sdate.Month.ToString & "月")
                row_values.Add(sdate.Day.ToString & "日")
                row_values.Add("")
                row_values.Add(title)
                row_values.Add(_db("DETAIL", ""))
                row_values.Add(_db("MEMO1", ""))
                row_values.Add(finish_date_str)
                row_values.Add(tantou_name)
                row_values.Add(_db("WRITER_NAME", ""))
                row_values.Add(Nothing)
                row_values.Add(False)
                dgvEvent2.Rows.Add(row_values.ToArray)
            End While
        End Using

        ' Blanks repeated parts of the date so rows read as a grouped calendar. Comparisons use
        ' the original text held in old_* rather than the blanked cells. A row with the same year
        ' and month as the row above but a new day shows only the day, and a row equal in all
        ' three parts shows none.
        Dim old_year As String = ""
        Dim old_month As String = ""
        Dim old_day As String = ""
        Dim now_year As String = ""
        Dim now_month As String = ""
        Dim now_day As String = ""
        For Each row As DataGridViewRow In dgvEvent2.Rows
            now_year = row.Cells(colEvent2Year.Index).Value
            now_month = row.Cells(colEvent2Month.Index).Value
            now_day = row.Cells(colEvent2Day.Index).Value
            If 0 < row.Index Then
                If old_year = now_year Then
                    row.Cells(colEvent2Year.Index).Value = ""
                    If old_month = now_month Then
                        row.Cells(colEvent2Month.Index).Value = ""
                        If old_day = now_day Then
                            row.Cells(colEvent2Day.Index).Value = ""
                        End If
                    End If
                End If
            End If
            old_year = now_year
            old_month = now_month
            old_day = now_day
        Next

        ' Both columns use the same Fill-then-NotSet step as colEvent1Detail, freezing the widths
        ' computed for the current grid size.
        colEvent2Title.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        colEvent2Detail.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        colEvent2Title.Width = colEvent2Title.Width
        colEvent2Detail.Width = colEvent2Detail.Width
        colEvent2Title.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colEvent2Detail.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        ' A row is reselected only if it has the same event id and falls on the same calendar day
        ' as the remembered entry; the grid then scrolls so that row is shown first.
        For Each row As DataGridViewRow In dgvEvent2.Rows
            Dim event_id As Long = row.Cells(colEvent2Id.Index).Value
            Dim sdate As Date = row.Cells(colEvent2SDate.Index).Value
            If event_id = selected_event_id AndAlso _
                    0 = DateDiff(DateInterval.Day, sdate, selected_sdate) Then
                row.Selected = True
                dgvEvent2.FirstDisplayedScrollingRowIndex = row.Index
                Exit For
            End If
        Next
    End Sub

#Region " Handler "

    ''' <summary>
    ''' Only the repeat column gets custom ordering, and its order comes from the raw mode values.
    ''' -1 maps to rank 5, 0 to 4, 1 to 0, 12 to 2, other multiples of 12 to 3, and everything else
    ''' to 1. A lower rank sorts first; for example, mode 12 (rank 2) goes before mode 24 (rank 3).
    ''' Equal ranks fall back to the parsed dates.
    ''' </summary>
    Private Sub dgvEvent1_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvEvent1.SortCompare
        ' 繰り返し列でわれわれの好きなようにソート
        If e.Column.Index <> colEvent1Repeat.Index Then Return
        Dim cell1mode As Integer = dgvEvent1(colEvent1RepeatMode.Index, e.RowIndex1).Value
        Dim cell2mode As Integer = dgvEvent1(colEvent1RepeatMode.Index, e.RowIndex2).Value
        Dim cell1date As String = dgvEvent1(colEvent1SDate.Index, e.RowIndex1).Value
        Dim cell2date As String = dgvEvent1(colEvent1SDate.Index, e.RowIndex2).Value
        Dim cell1modeNo As Integer = 99
        Dim cell2modeNo As Integer = 99
        Dim sdate1 As Date, sdate2 As Date

        ' Month-end text "yyyy年MM月末日" becomes "yyyy年MM月01日" when 末 is replaced. After parsing,
        ' adding a month and subtracting a day gives that month's last day, so month-end entries
        ' compare as that date.
        If cell1date.Contains("末") Then
            sdate1 = CDate(cell1date.Replace("末", "01")).AddMonths(1).AddDays(-1)
        Else
            sdate1 = CDate(cell1date)
        End If
        If cell2date.Contains("末") Then
            sdate2 = CDate(cell2date.Replace("末", "01")).AddMonths(1).AddDays(-1)
        Else
            sdate2 = CDate(cell2date)
        End If

        If cell1mode = -1 Then
            cell1modeNo = 5
        ElseIf cell1mode = 0 Then
            cell1modeNo = 4
        ElseIf cell1mode = 1 Then
            cell1modeNo = 0
        ElseIf cell1mode = 12 Then
            cell1modeNo = 2
        ElseIf cell1mode Mod 12 = 0 Then
            cell1modeNo = 3
        Else
            cell1modeNo = 1
        End If
        If cell2mode = -1 Then
            cell2modeNo = 5
        ElseIf cell2mode = 0 Then
            cell2modeNo = 4
        ElseIf cell2mode = 1 Then
            cell2modeNo = 0
        ElseIf cell2mode = 12 Then
            cell2modeNo = 2
        ElseIf cell2mode Mod 12 = 0 Then
            cell2modeNo = 3
        Else : cell2modeNo = 1
        End If
        ' Handled is set in every branch so the grid always uses SortResult for this column
        ' instead of its default comparison.
        If cell1modeNo < cell2modeNo Then
            e.SortResult = -1
            e.Handled = True
        ElseIf cell2modeNo < cell1modeNo Then
            e.SortResult = 1
            e.Handled = True
        Else
            If sdate1 < sdate2 Then
                e.SortResult = -1
                e.Handled = True
            ElseIf sdate2 < sdate1 Then
                e.SortResult = 1
                e.Handled = True
            Else
                e.SortResult = 0
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking any cell, the header row included, opens the update dialog when exactly one
    ''' row is selected.
    ''' </summary>
    Private Sub dgvList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEvent1.CellDoubleClick
        UpdateData()
    End Sub

    ''' <summary>
    ''' Reacts only to the status checkbox and the change button, and acts on the first selected row
    ''' rather than the clicked row index.
    ''' </summary>
    Private Sub dgvEvent2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEvent2.CellContentClick
        If e.RowIndex < 0 Then Return
        If dgvEvent2.SelectedRows.Count <= 0 Then Return
        If e.ColumnIndex <> colEvent2Status.Index AndAlso _
                e.ColumnIndex <> colEvent2ChangeButton.Index Then Return

        Dim row As DataGridViewRow = dgvEvent2.SelectedRows(0)
        Dim event_id As Long = row.Cells(colEvent2Id.Index).Value
        Dim sdate As Date = row.Cells(colEvent2SDate.Index).Value

        If e.ColumnIndex = colEvent2Status.Index Then
            ' GetEditedFormattedValue reads the checkbox state the click just produced, because
            ' the cell's own Value is not yet committed at this point. The new status is then
            ' written through SetEventStatus before the grid is rebuilt.
            Dim status As Boolean = row.Cells(e.ColumnIndex).GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display)
            Utility.Update.SetEventStatus(event_id, sdate, status)
        ElseIf e.ColumnIndex = colEvent2ChangeButton.Index Then
            ' Returns without reloading because event2DoubleClickFunction already reloads when its
            ' dialog returns OK.
            event2DoubleClickFunction()
            Return
        End If

        getEventDetailData()
    End Sub

    Private Sub dgvEvent2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEvent2.CellDoubleClick
        ' Clicks on the header row, whose index is negative, are ignored.
        If e.RowIndex < 0 Then Return
        event2DoubleClickFunction()
    End Sub

    Private Sub event2DoubleClickFunction()
        If dgvEvent2.SelectedRows.Count <= 0 Then Return

        Dim row As DataGridViewRow = dgvEvent2.SelectedRows(0)
        Dim event_id As Long = row.Cells(colEvent2Id.Index).Value
        Dim sdate As Date = row.Cells(colEvent2SDate.Index).Value

        ' The dialog identifies the entry by event id plus its own date. On OK, getEventDetailData
        ' reselects that same entry.
        Using dlg As New FormEditEvent2(event_id, sdate)
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        End Using

        getEventDetailData()
    End Sub

    Private Sub chkShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAll.CheckedChanged
        ' Rebuilds dgvEvent2 with or without the STATUS = 0 filter, keeping the current selection
        ' where it still exists.
        getEventDetailData()
    End Sub

#End Region

End Class
