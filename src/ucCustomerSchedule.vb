' A user control that lists one customer's schedules in a grid, newest start date first, and shows
' the selected row's fields in text boxes. Callers set Customer and OwnerForm and then call
' Reload. InsertData, UpdateData and DeleteData open an edit dialog owned by OwnerForm, and on OK
' they rebuild the grid and reselect the affected row. Grid rows come from a joined query plus a
' per-row lookup of tantou names. Ticking the status checkbox writes the new status straight back
' to the database.
Option Explicit On

Public Class ucCustomerSchedule

#Region "プロパティー"
    Sub New()
        InitializeComponent()
    End Sub

    Private _customer As CustomerData = Nothing
    Public Property Customer() As CustomerData
        Get
            Return _customer
        End Get
        Set(ByVal value As CustomerData)
            _customer = value
        End Set
    End Property
    ' Form
    Private _ownerForm As Form = Nothing
    Public Property OwnerForm() As Form
        Get
            Return _ownerForm
        End Get
        Set(ByVal value As Form)
            _ownerForm = value
        End Set
    End Property

#End Region

#Region "初期処理"
    Sub Initialize()


    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' Does nothing until Customer has been set, so calling it early is harmless.
    ''' </summary>
    Public Sub Reload()
        If Customer Is Nothing Then Return
        Call getScheduleData()
    End Sub

    ''' <summary>
    ''' Requires Customer to be set. The dialog opens at Now with both ids as -1, and the customer
    ''' is preset and locked. Cancelling leaves the grid untouched.
    ''' </summary>
    Public Sub InsertData()
        Using dlg As New FormEditSchedule(EditMode.Insert, Now, -1, -1)
            dlg.CustomerId = CType(Customer.CustomerId, Integer)
            dlg.CustomerEditable = False
            dlg.TantouId = Customer.TantouId
            If dlg.ShowDialog(OwnerForm) <> DialogResult.OK Then Return
        End Using
        'データ再取得
        Call ReloadData()
    End Sub
    ''' <summary>
    ''' Acts only when exactly one row is selected. The Long id is narrowed to Integer for the
    ''' dialog, which throws for ids beyond the Integer range. Passing the id to ReloadData keeps
    ''' the edited row selected after the refresh.
    ''' </summary>
    Public Sub UpdateData()
        If dgvScheduleList.SelectedRows.Count <> 1 Then Return
        Dim schedule_id As Long = CType(dgvScheduleList.SelectedRows(0).Cells(colScheduleId.Index).Value, Long)
        Using dlg As New FormEditSchedule(EditMode.Update, Now, CType(schedule_id, Integer), CType(Customer.CustomerId, Integer))
            dlg.CustomerEditable = False
            If dlg.ShowDialog(OwnerForm) <> DialogResult.OK Then Return
        End Using
        'データ再取得
        Call ReloadData(schedule_id)
    End Sub
    ''' <summary>
    ''' After a delete the id no longer appears in the grid, so the refresh leaves the first-row
    ''' selection made by getScheduleData.
    ''' </summary>
    Public Sub DeleteData()
        If dgvScheduleList.SelectedRows.Count <> 1 Then Return
        Dim schedule_id As Long = CType(dgvScheduleList.SelectedRows(0).Cells(colScheduleId.Index).Value, Long)
        Using dlg As New FormEditSchedule(EditMode.Delete, Now, CType(schedule_id, Integer), CType(Customer.CustomerId, Integer))
            dlg.CustomerEditable = False
            If dlg.ShowDialog(OwnerForm) <> DialogResult.OK Then Return
        End Using
        'データ再取得
        Call ReloadData(schedule_id)
    End Sub
    ''' <summary>
    ''' Refills the grid and then selects the first row whose id cell equals schedule_id. If no row
    ''' matches, the selection from getScheduleData stays.
    ''' </summary>
    Private Sub ReloadData(Optional ByVal schedule_id As Long = -1)
        Call getScheduleData()
        For Each row As DataGridViewRow In dgvScheduleList.Rows
            If row.Cells(colScheduleId.Index).Value = schedule_id Then
                dgvScheduleList.ClearSelection()
                row.Selected = True
                Exit For
            End If
        Next
    End Sub

#End Region

    Private Sub getScheduleData()
        ' Detaching the handler keeps Clear and each Add from repainting the detail panel. It is
        ' reattached before the final selection so that selecting row 0 fills the details.
        RemoveHandler dgvScheduleList.SelectionChanged, AddressOf dgvScheduleList_SelectionChanged
        dgvScheduleList.Rows.Clear()
        Call clearDetail()
        ' Each array's element order must match the grid's column order.
        For Each data As Object() In getScheduleRows(Customer.CustomerId)
            dgvScheduleList.Rows.Add(data)
        Next
        AddHandler dgvScheduleList.SelectionChanged, AddressOf dgvScheduleList_SelectionChanged
        dgvScheduleList.ClearSelection()
        If 0 < dgvScheduleList.Rows.Count Then
            dgvScheduleList.Rows(0).Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Returns one object array per schedule, laid out in grid column order.
    ''' </summary>
    Private Function getScheduleRows(ByVal customer_id As Long) As Object()()

        Dim sql As String = ""
        sql &= vbLf & " SELECT"
        sql &= vbLf & "   *"
        sql &= vbLf & " FROM"
        sql &= vbLf & "   T_SCHEDULE TS"
        sql &= vbLf & "   LEFT OUTER JOIN"
        sql &= vbLf & "   M_CUSTOMER MC"
        sql &= vbLf & "   ON TS.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql &= vbLf & " WHERE"
        sql &= vbLf & "   TS.CUSTOMER_ID = {0}"
        sql &= vbLf & "   AND {1}"
        sql &= vbLf & " ORDER BY"
        sql &= vbLf & "   START_DATE DESC"
        sql &= vbLf & "  ,SCHEDULE_ID DESC"
        sql &= vbLf & " "
        ' The first Format fills in the customer id and writes {0} back into the text, so the
        ' second Format can insert the where clause. "1 = 1" matches every row.
        sql = String.Format(sql, customer_id, "{0}")

        Dim where As String = "1 = 1"

        sql = String.Format(sql, where)

        Dim list As New List(Of Object())
        ' db2 is a second read-only connection, used for the tantou name lookups while db's reader
        ' is still open.
        Using db As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly), db2 As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)
            Call db.ExecuteReader(sql)
            ' The list is reused for every row. ToArray copies it into a new array, so Clear does
            ' not alter rows already added.
            Dim row As New List(Of Object)
            Do While db.Read = True
                Dim start_date_str As String = CType(db("START_DATE", ""), String)
                start_date_str = Utility.Format.ToLongDateString(start_date_str)

                Dim tantou_id_str As String = CType(db("TANTOU_ID", ""), String)
                Dim tantous() As String = DataBase.Master.GetTantouNames(db2, tantou_id_str)

                row.Clear()
                row.Add(db("SCHEDULE_ID", -1))
                ' Only a STATUS of 1 becomes True; a missing value defaults to 0, which gives
                ' False.
                row.Add(CBool(db("STATUS", 0) = 1))
                row.Add(start_date_str)
                ' Both joined tables have CUSTOMER_ID, so the column names are table-qualified.
                row.Add(db("TS.CUSTOMER_ID", -1))
                row.Add(db("MC.CUSTOMER_NAME", ""))
                row.Add(db("TITLE", ""))
                row.Add(db("DETAIL", ""))
                row.Add(db("PLACE", ""))
                ' Multiple names are shown as one string, for example "A, B".
                row.Add(String.Join(", ", tantous))
                list.Add(row.ToArray)
            Loop
        End Using
        Return list.ToArray
    End Function
    Private Sub clearDetail()
        txtScheduleSDate.Text = ""
        txtScheduleTitle.Text = ""
        txtScheduleTantouName.Text = ""
        txtScheduleDetail.Text = ""
        txtSchedulePlace.Text = ""
    End Sub

    ''' <summary>
    ''' Clearing first leaves the panel blank when no row is selected.
    ''' </summary>
    Private Sub dgvScheduleList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvScheduleList.SelectionChanged
        Call clearDetail()
        If dgvScheduleList.SelectedRows.Count <= 0 Then Return
        Dim row As DataGridViewRow = dgvScheduleList.SelectedRows(0)
        txtScheduleSDate.Text = CType(row.Cells(colScheduleSDate.Index).Value, String)
        txtScheduleTitle.Text = CType(row.Cells(colScheduleTitle.Index).Value, String)
        txtScheduleDetail.Text = CType(row.Cells(colScheduleDetail.Index).Value, String)
        txtSchedulePlace.Text = CType(row.Cells(colSchedulePlace.Index).Value, String)
        txtScheduleTantouName.Text = CType(row.Cells(colScheduleTantouName.Index).Value, String)
    End Sub


    ''' <summary>
    ''' Reacts only to clicks on the status checkbox in a data row. It returns without writing when
    ''' CheckWritePermission returns False.
    ''' </summary>
    Private Sub dgvScheduleList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvScheduleList.CellContentClick
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex <> colScheduleStatus.Index Then Return
        If dgvScheduleList.SelectedRows.Count <= 0 Then Return
        If Not DataBase.CheckWritePermission(True) Then Return
        Dim row As DataGridViewRow = dgvScheduleList.SelectedRows(0)
        Dim schedule_id As Long = CType(row.Cells(colScheduleId.Index).Value, Long)
        ' The click has not committed the checkbox yet, so the edited value is read instead of
        ' Value.
        Dim status As Boolean = CType(row.Cells(colScheduleStatus.Index).GetEditedFormattedValue(row.Index, DataGridViewDataErrorContexts.Display), Boolean)
        Utility.Update.SetScheduleStatus(schedule_id, status)
    End Sub

    ''' <summary>
    ''' A double-click on any cell edits the selected row.
    ''' </summary>
    Private Sub dgvScheduleList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvScheduleList.CellDoubleClick
        Call UpdateData()
    End Sub
End Class
