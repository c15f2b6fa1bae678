' Shows one customer's contact records sorted into folders. A folder tree drives a grid of contact
' rows, and selecting a single row shows that row's HTML detail in a browser control and its
' attachment list. Reload fills the tree for Customer and selects the first node, whose
' AfterSelect handler queries the database and rebuilds every grid row, including its finished
' HTML detail page. Dragging selected rows onto a folder node moves them there: the isDragging and
' isDropped fields link the mouse-down handler that runs DoDragDrop with the tree's DragOver and
' DragDrop handlers. Insert, update and delete each open an edit dialog and, on OK, requery the
' grid and refresh the folder counts.
Option Explicit On

Imports Fensavex.DB

Public Class ucCustomerContact

    ''' <summary>
    ''' Every query and folder refresh uses Customer.CustomerId. Reload does nothing while this is
    ''' Nothing, but the other methods read it without a check, so it must be set first.
    ''' </summary>
    Public Property Customer As CustomerData = Nothing
    ''' <summary>
    ''' Owner window for the contact edit dialogs opened by InsertData, UpdateData and DeleteData.
    ''' </summary>
    Public Property OwnerForm As Form = Nothing

    ''' <summary>
    ''' True only while dgv_CellMouseDown is inside DoDragDrop. tvFolder_AfterSelect checks it, so
    ''' the tree selection changes that DragOver makes during a drag do not reload the grid.
    ''' </summary>
    Private isDragging As Boolean = False
    ''' <summary>
    ''' Reset when a drag starts and set by the tree's DragDrop handler. After DoDragDrop returns,
    ''' it tells the drag source whether rows were really moved.
    ''' </summary>
    Private isDropped As Boolean = False

    ''' <summary>
    ''' Returns -1 for no selection or a multi-row selection. UpdateData and DeleteData treat any
    ''' negative value as "nothing to edit".
    ''' </summary>
    Public ReadOnly Property SelectedContactId As Long
        Get
            If dgv.SelectedRows.Count <> 1 Then
                'データ無し/複数選択
                Return -1
            End If

            Dim dgvRow As DataGridViewRow = dgv.SelectedRows(0)
            Return CType(dgvRow.Cells(colContactId.Index).Value, Long)
        End Get
    End Property

    Public Sub New()

        ' この呼び出しは、コンポーネント デザイナで必要です。
        InitializeComponent()

        '初期化処理
        AddEventHandler()
    End Sub

    Public Sub Initialize()
    End Sub

    ''' <summary>
    ''' The Finally block restores the cursor on every path, including the early exit when Customer
    ''' is Nothing.
    ''' </summary>
    Public Sub Reload()
        Try
            Me.Cursor = Cursors.WaitCursor

            If Customer Is Nothing Then
                Exit Sub
            End If

            'フォルダ一覧取得
            ContactFolder.GetFolderList(tv, Customer.CustomerId)

            '先頭要素を選択
            If 0 < tv.Nodes.Count Then
                ' Selecting the node fires the tree's AfterSelect handler, and that handler is
                ' what loads the grid.
                tv.SelectedNode = tv.Nodes(0)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tvContactFolder_AfterSelect(sender As Object, e As TreeViewEventArgs)
        SearchContactFromFolderData()
    End Sub

    'フォルダ選択に合わせたデータ検索
    Private Sub SearchContactFromFolderData()
        ' No folder is selected, so the grid and attachment list are emptied and the browser keeps
        ' its content.
        If tv.SelectedNode Is Nothing Then
            dgv.Rows.Clear()
            uaAttachment.Clear()
            Exit Sub
        End If

        Dim node = tv.SelectedNode
        ' The node's Tag is the folder id. The "all" node has a Nothing Tag, which means no folder
        ' filter is applied.
        GetContactUsData(node.Tag)
    End Sub

    'お問合せ一覧取得(サブ関数)
    Private Sub GetContactUsData(Optional contact_folder_id As Object = Nothing)
        '選択項目
        RemoveHandler dgv.SelectionChanged, AddressOf dgv_SelectionChanged
        ' The SelectionChanged handler is detached while rows are cleared, added, sorted and
        ' deselected, so these bulk changes do not each redraw the detail view.
        dgv.Rows.Clear()
        wb.DocumentText = ""
        uaAttachment.Clear()

        '取得
        GetCustomerContactUsData(Customer.CustomerId, contact_folder_id)

        '対応期限の降順ソート
        dgv.Sort(colContactSDate, System.ComponentModel.ListSortDirection.Descending)

        '選択項目
        dgv.ClearSelection()
        ' The handler is re-attached only after ClearSelection, so the first selection event it
        ' sees is the one made just below.
        AddHandler dgv.SelectionChanged, AddressOf dgv_SelectionChanged

        ' Setting Selected to False and then True makes the top row a fresh selection, so
        ' SelectionChanged fires and its detail is shown. After the sort, the top row holds the
        ' newest entry: the date cell is a "yyyy/MM/dd(ddd) HH:mm" string, which sorts in time
        ' order, and rows with an empty date sort last.
        If dgv.Rows.Count > 0 Then
            dgv.Rows(0).Selected = False
            dgv.Rows(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Builds one grid row per contact header of the customer. For each header, a second reader
    ''' over the contact's body entries produces the HTML detail page and the date and writer of the
    ''' latest entry.
    ''' </summary>
    Public Sub GetCustomerContactUsData(customer_id As Long, Optional contact_folder_id As Object = Nothing)

        Dim params As New Dictionary(Of String, Object)
        params("@wh_CUSTOMER_ID") = customer_id

        Dim sql As String = "" & vbLf & _
                            " SELECT" & vbLf & _
                            "   TCH.CONTACT_ID" & vbLf & _
                            "  ,TCH.STATUS" & vbLf & _
                            "  ,TCH.CUSTOMER_ID" & vbLf & _
                            "  ,MC.CUSTOMER_CODE" & vbLf & _
                            "  ,MC.CUSTOMER_NAME" & vbLf & _
                            "  ,TCH.CONTACT_FOLDER_ID" & vbLf & _
                            "  ,MCF.CONTACT_FOLDER_NAME" & vbLf & _
                            "  ,TCH.TITLE" & vbLf & _
                            "  ,TCH.FILE_PATH" & vbLf & _
                            "  ,TCH.LIMIT_DATE" & vbLf & _
                            "  ,TCH.TANTOU_ID" & vbLf & _
                            "  ,TCH.OFFICIAL_NAME" & vbLf & _
                            " FROM" & vbLf & _
                            "   ( T_CONTACT_HEAD TCH" & vbLf & _
                            "     LEFT OUTER JOIN" & vbLf & _
                            "     M_CUSTOMER MC" & vbLf & _
                            "     ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID" & vbLf & _
                            "   ) LEFT OUTER JOIN" & vbLf & _
                            "   M_CONTACT_FOLDER MCF" & vbLf & _
                            "   ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID" & vbLf & _
                            "   " & vbLf & _
                            " WHERE" & vbLf & _
                            "   TCH.CUSTOMER_ID = @wh_CUSTOMER_ID" & vbLf & _
                            " " & vbLf & _
                            " "

        ' A negative folder id (for example -1) selects unfiled contacts, meaning those with a
        ' negative or NULL folder id. A Nothing folder id adds no folder condition at all.
        If contact_folder_id IsNot Nothing Then
            If CInt(contact_folder_id) < 0 Then
                sql &= "   AND (TCH.CONTACT_FOLDER_ID < 0 OR TCH.CONTACT_FOLDER_ID IS NULL)"

            Else
                ' The folder parameter is added only in this branch, because only this SQL text
                ' refers to it.
                sql &= "   AND TCH.CONTACT_FOLDER_ID = @wh_CONTACT_FOLDER_ID"
                params("@wh_CONTACT_FOLDER_ID") = contact_folder_id
            End If
        End If

        Dim params_x As New List(Of Object)

        ' Two connections are needed because the outer header reader stays open while each
        ' header's body query runs on mdb_x.
        Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadFile)
            Using mdb_x As New MDBAssist(MDBAssist.OpenMode.ReadFile)
                mdb.ExecuteReader(sql, params)
                While mdb.Read()
                    params_x.Clear()

                    Dim id As Long = CType(mdb.Item("CONTACT_ID", -1), Long)
                    Dim customer_code As String = CType(mdb.Item("CUSTOMER_CODE", ""), String)
                    Dim customer_name As String = CType(mdb.Item("CUSTOMER_NAME", ""), String)
                    Dim file_path As String
                    Dim folder_id As Long = CType(mdb.Item("CONTACT_FOLDER_ID", -1), Long)
                    Dim folder_name As String = CType(mdb.Item("CONTACT_FOLDER_NAME", ""), String)
                    Dim title As String = CType(mdb.Item("TITLE", ""), String)
                    file_path = CType(mdb.Item("FILE_PATH", ""), String)
                    Dim limit_date As String = CType(mdb.Item("LIMIT_DATE", ""), String)
                    Dim official_name As String = CType(mdb.Item("OFFICIAL_NAME", ""), String)
                    ' The TANTOU_ID text goes to GetTantouNames, and the returned names are joined
                    ' with ", " into bkTantou.
                    Dim tantouId As String = CType(mdb.Item("TANTOU_ID", "<-1>"), String)

                    Dim sdate As String = ""
                    Dim tantouName As String = ""

                    Dim detailhtml As String = ""
                    ' Each contact gets its own complete HTML document. The styles here apply to
                    ' the header table and to the body blocks appended later.
                    detailhtml &= "<html>" & _
                    "<head>" & _
                    "<title></title>" & _
                    "<style type=""text/css""><!--" & _
                    "body th, body td, body p {line-height:1.3;color: #333;font-size: 12px;font-family:""ＭＳ ゴシック"";}" & _
                    "body th {padding:5px;border:1px #e3e3e3 solid;border-width:0 0 1px 1px;background:#f5f5f5;font-weight:bold;text-align:center;}" & _
                    "body td {padding:5px;border:1px #e3e3e3 solid;border-width:0 0 1px 1px;background:#ffffff;}" & _
                    "body table {border:1px #e3e3e3 solid;border-collapse: collapse;border-spacing:0;}" & _
                    ".w1 {border:1px solid #666;margin-top:10px;}" & _
                    ".d1,.d2 {padding:10px;}" & _
                    ".d1 {background:#fff;}" & _
                    ".d2 {background:#efe;}" & _
                    "--></style>" & _
                    "</head>" & _
                    "<body>"

                    ' isLoop marks the first body row. The body query orders by SDATE DESC, so the
                    ' first row read is the newest entry, and its date and writer are captured.
                    Dim isLoop As Boolean = True
                    Dim index As Integer = 0
                    Dim lst_tantou_name() As String = DataBase.Master.GetTantouNames(mdb_x, tantouId)
                    Dim bkTantou As String = String.Join(", ", lst_tantou_name)

                    ' STATUS = 1 means completed. It is shown as 済 in the HTML, and any other
                    ' value is shown as 未.
                    Dim status As Boolean = CInt(mdb.Item("STATUS", 0)) = 1
                    Dim include_file As Boolean = False

                    Dim tmpDate As DateTime
                    ' A limit date that parses is normalised to yyyy/MM/dd. Anything that does not
                    ' parse becomes an empty string in both the HTML and the grid.
                    If IsDate(limit_date) Then
                        tmpDate = CType(limit_date, DateTime)
                        limit_date = tmpDate.ToString("yyyy/MM/dd")
                    Else
                        limit_date = ""
                    End If

                    ' Every value is HTML-encoded before insertion. The closing "w1" div is not
                    ' written here; it is closed after the body entries are appended, at the end
                    ' of the page.
                    detailhtml &= String.Format("<div><table>" & _
                                                "<tr><th>顧客名</td><td>{0}</td><th>ご担当</td><td>{1}</td></tr>" & _
                                                "<tr><th>概要</td><td colspan=""3"">{2}</td></tr>" & _
                                                "<tr><th>対応分類</td><td>{3}</td><th>担当者</td><td>{4}</td></tr>" & _
                                                "<tr><th>対応期限</td><td>{5}</td><th>完了状態</td><td>{6}</td></tr>" & _
                                                "</table></div>" & _
                                                "<div class=""w1"">", _
                                                Utility.Format.ToHtmlEncode(customer_name), _
                                                Utility.Format.ToHtmlEncode(official_name), _
                                                Utility.Format.ToHtmlEncode(title), _
                                                Utility.Format.ToHtmlEncode(folder_name), _
                                                Utility.Format.ToHtmlEncode(bkTantou), _
                                                Utility.Format.ToHtmlEncode(limit_date), _
                                                Utility.Format.ToHtmlEncode(If(status, "済", "未")))

                    ' One query per contact joins each body entry to its writer's name, newest
                    ' first. The id is a Long formatted into the SQL text.
                    Dim sql_x As String = "SELECT * FROM {0} T1 LEFT OUTER JOIN {1} T2 ON T1.WRITER_ID = T2.TANTOU_ID WHERE CONTACT_ID = {2} ORDER BY SDATE DESC"
                    sql_x = String.Format(sql_x, "T_CONTACT_BODY", "M_TANTOU", id)

                    mdb_x.ExecuteReader(sql_x)
                    While mdb_x.Read()
                        If isLoop Then
                            sdate = CType(mdb_x.Item("SDATE", ""), String)
                            tantouName = CType(mdb_x.Item("TANTOU_NAME", ""), String)

                            isLoop = False
                        End If

                        Dim nameAttachFile As String = ""
                        Dim vsdate As Object = mdb_x.Item("SDATE", Utility.MySetting.MinDate)
                        Dim vwriter_name As String = CType(mdb_x.Item("TANTOU_NAME", ""), String)
                        Dim vdetail As String = CType(mdb_x.Item("DETAIL", ""), String)
                        ' index counts body entries from 0 within the current contact and is
                        ' passed on to CreateDetailHtml.
                        detailhtml &= ComConst.ContactHtml.CreateDetailHtml(index, CType(vsdate, Date), vwriter_name, vdetail)

                        index += 1
                    End While

                    detailhtml &= "</div></body></html>"

                    '対応日,担当,内容
                    If IsDate(sdate) Then
                        tmpDate = CType(sdate, DateTime)
                        sdate = tmpDate.ToString("yyyy/MM/dd(ddd) HH:mm")
                    Else
                        sdate = ""
                    End If

                    ' Rows.Add places these 12 values by position, so their order must match the
                    ' grid's column order.
                    params_x.Add(id) 'contact_id
                    params_x.Add(status)
                    params_x.Add(official_name)
                    params_x.Add(sdate)
                    params_x.Add(folder_name)
                    params_x.Add(title)
                    params_x.Add(detailhtml)
                    params_x.Add(file_path)
                    params_x.Add(limit_date)
                    params_x.Add(bkTantou)
                    params_x.Add(tantouName)
                    params_x.Add(folder_id)

                    Dim index2 As Integer = dgv.Rows.Add(params_x.ToArray())
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The browser and attachment list are cleared first, so an empty or multi-row selection leaves
    ''' both blank.
    ''' </summary>
    Private Sub dgv_SelectionChanged(sender As Object, e As EventArgs)
        wb.DocumentText = Nothing
        uaAttachment.Clear()

        If dgv.SelectedRows.Count <> 1 Then
            Exit Sub
        End If

        Dim dgvRow As DataGridViewRow = dgv.SelectedRows(0)
        Dim file_path As String = CType(dgvRow.Cells(colContactFilePath.Index).Value, String)
        Dim detailhtml As String = CType(dgvRow.Cells(colContactDetail.Index).Value, String)

        wb.DocumentText = detailhtml

        uaAttachment.Clear()
        ' Attachments are loaded only when the row has a non-empty FILE_PATH.
        If file_path <> "" Then
            uaAttachment.SetItems(file_path)
        End If
    End Sub
    ''' <summary>
    ''' The status checkbox is written to the database as soon as it is clicked.
    ''' GetEditedFormattedValue reads the toggled value, because the cell's own Value is not
    ''' committed yet at this point.
    ''' </summary>
    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        If e.RowIndex < 0 Then
            'ヘッダ
            Exit Sub
        End If

        If Me.colContactStatus.Index <> e.ColumnIndex Then
            Exit Sub
        End If

        If dgv.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        Dim id As Long = CType(dgv.Rows(e.RowIndex).Cells(colContactId.Index).Value, Long)
        Dim status As Boolean = CType(dgv.Rows(e.RowIndex).Cells(colContactStatus.Index).GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display), Boolean)
        Utility.Update.SetContactStatus(id, status)
    End Sub

    ''' <summary>
    ''' Double-clicking a data row opens the update dialog for the selected contact.
    ''' </summary>
    Private Sub dgv_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If e.RowIndex < 0 Then
            'ヘッダ
            Exit Sub
        End If

        UpdateData()
    End Sub

    ''' <summary>
    ''' Each handler is removed before it is added, so calling this more than once does not attach
    ''' duplicates.
    ''' </summary>
    Private Sub AddEventHandler()
        '既存イベント削除
        RemoveHandler dgv.BeforeCellMouseDown, AddressOf dgv_CellMouseDown
        RemoveHandler tv.AfterSelect, AddressOf tvFolder_AfterSelect

        'イベントハンドラの追加
        RemoveHandler dgv.SelectionChanged, AddressOf dgv_SelectionChanged    'SelectionChanged
        AddHandler dgv.SelectionChanged, AddressOf dgv_SelectionChanged    'SelectionChanged

        '対応履歴一覧のマウスイベント
        AddHandler tv.AfterSelect, AddressOf tvFolder_AfterSelect
        AddHandler dgv.BeforeCellMouseDown, AddressOf dgv_CellMouseDown
    End Sub

    ''' <summary>
    ''' Starts a drag of the selected rows onto the folder tree. The Ctrl and Shift state comes from
    ''' the KeyDown and KeyUp handlers.
    ''' </summary>
    Private Sub dgv_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs)
        'Ctrl + クリックした時の動作
        ContactFolder.DataGridView_CellMouseDown(sender, e, ctrlKey, shiftKey, lastIndex)

        'これを実施しないとマウスダウンで選択リセットが発生する
        If ctrlKey AndAlso e.RowIndex >= 0 Then
            'Ctrl + クリック時更新
            dgv.Rows(e.RowIndex).Selected = Not dgv.Rows(e.RowIndex).Selected
        End If

        If e.RowIndex < 0 Then
            'ヘッダ
            Exit Sub
        End If

        ' Clicks on the status checkbox column are left to CellContentClick and never start a
        ' drag.
        If e.ColumnIndex = colContactStatus.Index Then
            Exit Sub
        End If

        If 1 < e.Clicks Then
            'ダブルクリックは１回目クリックでドラッグ動作になる
            Exit Sub
        End If

        If e.Button <> MouseButtons.Left Then
            Exit Sub
        End If

        If dgv.SelectedRows.Count <= 0 Then
            'データ無し / 複数選択
            Exit Sub
        End If

        ' A drag starts only when the pressed row is already part of the selection.
        If dgv.Rows(e.RowIndex).Selected <> True Then
            Exit Sub
        End If

        isDragging = True
        isDropped = False

        '先頭を選択状態に
        If tv.SelectedNode Is Nothing Then
            If 0 < tv.Nodes.Count Then tv.SelectedNode = tv.Nodes(0)
        End If

        ' This is the folder shown before the drag. DragOver moves tv.SelectedNode to whichever
        ' node the cursor passes over, so this node is used to restore the view afterwards.
        Dim selectedNode As TreeNode = tv.SelectedNode

        '選択行退避
        Dim selectedRows As New List(Of DataGridViewRow)
        ' The selected rows are copied into a list so they can still be removed from the grid
        ' after the drop changes the selection.
        For Each dgvRowX As DataGridViewRow In dgv.SelectedRows
            selectedRows.Add(dgv.Rows(dgvRowX.Index))
        Next

        ' DoDragDrop blocks until the drop or cancel, and the tree's DragOver and DragDrop
        ' handlers run while it waits.
        dgv.DoDragDrop(selectedRows.ToArray(), DragDropEffects.Move)
        If isDropped = True Then
            Dim changeNode As TreeNode = tv.SelectedNode

            ' When dragging from the "all" node, the moved rows still belong in that view. So
            ' every child folder's name is refreshed and the grid is requeried.
            If selectedNode.Tag Is Nothing Then
                '全ての場合
                dgv.ClearSelection()

                Using mdb As MDBAssist = New MDBAssist(MDBAssist.OpenMode.ReadFile)
                    'フォルダ全てを反映させる
                    For Each node As TreeNode In selectedNode.Nodes
                        ContactFolder.RefreshFolderName(mdb, node, Me.Customer.CustomerId)
                    Next
                End Using

                tv.SelectedNode = selectedNode
                dgv.MouseDownCancel = True

                ' The grid is reloaded explicitly because isDragging is still true, which makes
                ' AfterSelect skip the reload for the selection set just above.
                SearchContactFromFolderData()

            Else
                ' When the target folder differs from the source, the moved rows no longer belong
                ' in the source view. They are removed locally instead of requerying, and the
                ' source folder's name is refreshed. A drop onto the same folder changes nothing.
                If changeNode.Tag <> selectedNode.Tag Then
                    'フォルダが異なるなら、dgv 削除 & フォルダカウント更新
                    For Each dgvRowX As DataGridViewRow In selectedRows
                        dgv.Rows.Remove(dgvRowX)
                    Next
                    dgv.ClearSelection()

                    ContactFolder.RefreshFolderName(selectedNode, Me.Customer.CustomerId)
                    tv.SelectedNode = selectedNode
                    dgv.MouseDownCancel = True
                End If
            End If
        Else
            ' With no drop, because the drag was cancelled or writing was refused, only the tree
            ' selection moved by DragOver is restored. The grid is untouched.
            tv.SelectedNode = selectedNode
        End If

        isDragging = False
    End Sub

    Private Sub tvFolder_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs)
        If isDragging Then
            Exit Sub
        End If

        SearchContactFromFolderData()
    End Sub

    ''' <summary>
    ''' The drop target is tv.SelectedNode, because DragOver selects the node under the cursor.
    ''' </summary>
    Private Sub tvContactFolder_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles tv.DragDrop
        If tv.SelectedNode Is Nothing Then
            dgv.Rows.Clear()
            Exit Sub
        End If

        If DataBase.CheckWritePermission(True) = False Then
            Exit Sub
        End If

        ' This is set after the permission check. Because of that, the drag source keeps its rows
        ' and restores its folder selection when writing is refused.
        isDropped = True

        Dim treeNode As TreeNode = tv.SelectedNode

        ' A node with a Nothing Tag is the "all" node, so a drop on it moves nothing.
        If treeNode.Tag IsNot Nothing Then
            Dim newFolderId As Long = CType(treeNode.Tag, Long)

            Dim selectedDataGridRows() As DataGridViewRow = CType(e.Data.GetData(GetType(DataGridViewRow())), DataGridViewRow())
            Dim selectedContactIdList As New List(Of Long)
            For Each dgvRowX As DataGridViewRow In selectedDataGridRows
                selectedContactIdList.Add(CType(dgvRowX.Cells(colContactId.Index).Value, Long))
            Next

            ' The rows carried by the drag are moved to the new folder; their ids are read from
            ' the given column index.
            ContactFolder.ChangeContactFolderId(newFolderId, selectedDataGridRows, colContactId.Index)

            'ノード選択数更新
            tv.BeginUpdate()
            ContactFolder.RefreshFolderName(treeNode, Me.Customer.CustomerId)
            tv.EndUpdate()
        End If
    End Sub

    Private Sub tvContactFolder_DragOver(sender As Object, e As DragEventArgs) Handles tv.DragOver
        ' Move is allowed only for a DataGridViewRow array, and only over a node that has a folder
        ' id.
        e.Effect = DragDropEffects.None
        If e.Data.GetDataPresent(GetType(DataGridViewRow())) Then
            e.Effect = DragDropEffects.Move
        End If

        Dim p As Point = tv.PointToClient(New Point(e.X, e.Y))
        Dim treeNode As TreeNode = tv.GetNodeAt(p)

        If treeNode Is Nothing OrElse treeNode.Tag Is Nothing Then
            '全ての(Tag == Nothing)の場合は、処理を通過させる
            e.Effect = DragDropEffects.None

        Else
            ' The hovered node is selected without running tvContactFolder_AfterSelect, so
            ' hovering does not reload the grid.
            RemoveHandler tv.AfterSelect, AddressOf tvContactFolder_AfterSelect
            tv.SelectedNode = treeNode
            AddHandler tv.AfterSelect, AddressOf tvContactFolder_AfterSelect
        End If
    End Sub

    ''' <summary>
    ''' Modifier-key state filled by the KeyDown and KeyUp helpers. dgv_CellMouseDown reads it,
    ''' together with lastIndex, to handle Ctrl-clicks.
    ''' </summary>
    Private shiftKey As Boolean = False
    Private ctrlKey As Boolean = False
    Private lastIndex As Integer = -1
    Private Sub dgvContactList_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        ContactFolder.DataGridView_KeyDown(sender, e, shiftKey, ctrlKey)
    End Sub
    Private Sub dgvContactList_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ContactFolder.DataGridView_KeyUp(sender, e, shiftKey, ctrlKey)
    End Sub

#Region "Contact CRUD"
    ''' <summary>
    ''' After a successful insert, the grid is reloaded with -1, which leaves the default top-row
    ''' selection in place.
    ''' </summary>
    Public Sub InsertData()

        Using frmEdit As New FormEditContact(EditMode.Insert, Customer.CustomerId, -1)
            If frmEdit.ShowDialog(OwnerForm) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ReloadData(-1)
    End Sub

    Public Sub UpdateData()
        If SelectedContactId < 0 Then
            Exit Sub
        End If

        Dim id As Long = SelectedContactId

        Using frmEdit As New FormEditContact(EditMode.Update, Customer.CustomerId, id)
            If frmEdit.ShowDialog(OwnerForm) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ReloadData(id)
    End Sub

    Public Sub DeleteData()
        If SelectedContactId < 0 Then
            Exit Sub
        End If

        Dim id As Long = SelectedContactId

        Using frmEdit As New FormEditContact(EditMode.Delete, Customer.CustomerId, id)
            If frmEdit.ShowDialog(OwnerForm) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ' After a delete, the id is no longer found, so ReloadData ends with no row selected and
        ' an empty detail view.
        ReloadData(id)
    End Sub

    ''' <summary>
    ''' Requeries the current folder, then reselects and scrolls to selected_id if it is positive.
    ''' Last, it refreshes the root node and each child folder's name over one shared connection.
    ''' </summary>
    Private Sub ReloadData(selected_id As Long)

        Dim folder_id As Object = Nothing
        If tv.SelectedNode IsNot Nothing Then
            folder_id = tv.SelectedNode.Tag
        End If

        GetContactUsData(folder_id)

        ' ClearSelection also removes the top-row selection that GetContactUsData made, even when
        ' the id is not found.
        If 0 < selected_id Then
            dgv.ClearSelection()
            For Each dgvRow As DataGridViewRow In dgv.Rows
                If dgvRow.Cells(colContactId.Index).Value = selected_id Then
                    dgvRow.Selected = True
                    dgv.FirstDisplayedScrollingRowIndex = dgvRow.Index
                    Exit For
                End If
            Next
        End If

        If 0 < tv.Nodes.Count Then
            Dim parentNode As TreeNode = tv.Nodes(0)
            Using mdb As MDBAssist = New MDBAssist(MDBAssist.OpenMode.ReadFile)
                ContactFolder.RefreshFolderName(mdb, parentNode, Me.Customer.CustomerId)

                For Each node As TreeNode In parentNode.Nodes
                    ContactFolder.RefreshFolderName(mdb, node, Me.Customer.CustomerId)
                Next
            End Using
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Remembers the current folder id, opens the folder master dialog, and on OK rebuilds the
    ''' tree. It then reselects the child folder with the same id, or falls back to the root node.
    ''' </summary>
    Private Sub btnFolder_Click(sender As Object, e As EventArgs) Handles btnFolder.Click
        Dim current_id As Long = -1
        If tv.SelectedNode IsNot Nothing Then
            ' CType of a Nothing Tag to Long gives 0, so the "all" node leaves current_id at 0.
            current_id = CType(tv.SelectedNode.Tag, Long)
        End If

        Using frmFolder As New FormMasterContactFolder(Customer.CustomerId)
            If frmFolder.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ContactFolder.GetFolderList(tv, Customer.CustomerId)

        ' tv.Nodes(0) is taken as the root, whose children are the folder nodes.
        Dim parentNode As TreeNode = tv.Nodes(0)
        For Each childNode As TreeNode In parentNode.Nodes
            If childNode.Tag = current_id Then
                tv.SelectedNode = childNode
                Exit Sub
            End If
        Next

        tv.SelectedNode = parentNode

    End Sub
End Class
