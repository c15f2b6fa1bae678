' Lists contact-history records in a grid and reaches them three ways: by the customer picked in
' usc, by search conditions on the tpSearch page, or by a folder in tvFolder. Each way builds a
' WHERE fragment and passes it to GetContactList, which runs GetSql and calls SetRow once per
' record; SetRow reads that record's body entries and builds an HTML detail held in a hidden cell.
' A selection change shows that HTML and the attachments and enables the toolbar buttons. The
' toolbar handler opens edit dialogs and then re-runs the search of the current page. Dragging
' rows onto a folder node moves them, using the isDragging and isDropped fields shared by the
' mouse-down and tree drag handlers, while the initializing flag holds back queries as Shown sets
' default controls.
Imports TelreLin.Utility
Imports Fensavex.DB

Public Class FormContact
    ''' <summary>
    ''' When greater than zero at Shown, the form opens on tpCustomer and asks usc for only this
    ''' customer. It takes priority over TargetContactId.
    ''' </summary>
    Public Property TargetCustomerId() As Long
    ''' <summary>
    ''' Used at Shown. With no target customer it loads just this contact. With a target customer it
    ''' only picks the matching row out of that customer's list.
    ''' </summary>
    Public Property TargetContactId() As Long
    ''' <summary>
    ''' Defaults to False. Shown sets it True while it applies default radio and combo values, so
    ''' every search those changes trigger stops at the top of GetContactList. One explicit search
    ''' runs afterwards.
    ''' </summary>
    Dim initializing As Boolean
    Dim PanelPosition1 As Point
    Dim PanelPosition2 As Point
    Dim PanelSize1 As Size
    Dim PanelSize2 As Size
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>一覧を開き、指定の対応履歴を選択する</summary>
    Public Sub New(ByVal contactId As Long)
        ' Chains to the parameterless constructor so InitializeComponent has run before the id is
        ' stored.
        Me.New()
        Me.TargetContactId = contactId
    End Sub
    Private Sub FormContact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The grid mouse-down, selection and tree AfterSelect handlers are attached here rather
        ' than by Handles, so the drag code can detach AfterSelect temporarily.
        AddEventHandler()

        '担当者名をセット
        DataBase.Master.InitTantouComboBox(Me.cmbTantou, "")
        '記録者をセット
        DataBase.Master.InitTantouComboBox(Me.cmbWriter, "")
        'コンタクトフォルダをセット
        DataBase.Master.InitContactFolderComboBox(Me.cmbContactFolder, -1L, "")
        'フォルダの検索
        ContactFolder.GetFolderList(Me.tvFolder, -1)
    End Sub
    Private Sub FormContact_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Registers the opened window with Utility.Limitter under WindowTypes.ContactUs before any
        ' data is loaded.
        Utility.Limitter.CountOpenWindow(WindowTypes.ContactUs)

        ' Cleared before the branches so the contact-id branch can query straight away. The
        ' default branch sets it again while it prepares controls.
        Me.initializing = False
        Me.Refresh()

        'IDを指定されていたらそれにフォーカス、そうでない場合は通常通り
        If 0 < TargetCustomerId Then
            Me.tc.SelectedTab = Me.tpCustomer
            ' Only usc receives a filter here. The grid fills only if usc raises
            ' SelectionCustomerChanged, whose handler calls SearchContactFromCustomer.
            usc.GetCustomerList("MC.CUSTOMER_ID = " & TargetCustomerId)
            If 0 < TargetContactId Then
                '対象行があればそれを選択する
                dgv.ClearSelection()
                For Each row As DataGridViewRow In dgv.Rows
                    ' The cell holds an Object that is compared late-bound with the Long id. The
                    ' first match wins, which suits ids that are unique in the grid.
                    If row.Cells(colContactId.Index).Value = TargetContactId Then
                        row.Selected = True
                        ' Scrolls the matched row to the top so it is visible even in a long
                        ' customer list.
                        dgv.FirstDisplayedScrollingRowIndex = row.Index
                        Exit For
                    End If
                Next
            End If
        ElseIf 0 < TargetContactId Then
            Dim where As String
            ' For example, a TargetContactId of 42 gives "CONTACT_ID = 42". That returns at most
            ' one head record, so the loop below finds one row or none.
            where = "CONTACT_ID = " & TargetContactId
            Me.GetContactList(where)

            '対象行があればそれを選択する
            dgv.ClearSelection()
            For Each row As DataGridViewRow In dgv.Rows
                If row.Cells(colContactId.Index).Value = TargetContactId Then
                    row.Selected = True
                    dgv.FirstDisplayedScrollingRowIndex = row.Index
                    Exit For
                End If
            Next
        Else
            ' Raised so that checking a radio button (its CheckedChanged clicks btnSearch) and
            ' setting cmbTantou do not each run a query. Only the click at the end of this branch
            ' searches.
            Me.initializing = True

            Me.tc.SelectedTab = Me.tpSearch

            Select Case Utility.Ini.Contact.DefaultSearchType
                Case SearchTypes.UnFinishData
                    Me.rdoSearchType1.Checked = True
                Case SearchTypes.Recent
                    Me.rdoSearchType2.Checked = True

                    ' The Recent default fills the body-date range from one month before now up to
                    ' now, formatted with the mask of a date box.
                    Me.dttSDate1S.Text = Now.AddMonths(-1).ToString(Me.dttLimitDate2S.MaskedFormat)
                    Me.dttSDate1E.Text = Now.ToString(Me.dttLimitDate2S.MaskedFormat)
                Case SearchTypes.Condition
                    ' This repeats the Case test, so only the admin check decides here. A
                    ' non-admin gets cmbTantou preset to their own id, and the condition search
                    ' then adds the TANTOU_ID LIKE filter for that id.
                    If Utility.Ini.Contact.DefaultSearchType = SearchTypes.Condition _
                        AndAlso Not Utility.User.Current.IsAdmin Then
                        'デフォルトで条件検索を設定している場合、
                        '管理者でないユーザーは
                        '自分の対応のみを見ることができる
                        Me.cmbTantou.SelectedValue = Utility.User.Current.Id
                    End If
                    Me.rdoSearchType3.Checked = True
                    ' Leaves chkStatus0 as it is. When chkStatus0 is checked, the two boxes
                    ' differ, and SearchContactFromCondition limits results to STATUS = 0.
                    Me.chkStatus1.Checked = False
            End Select

            Me.initializing = False
            ' This is the single search for the default branch, run after initializing is back to
            ' False so GetContactList does not return early.
            Me.btnSearch.PerformClick()
            Me.dgv.ClearSelection()

            ' Pending messages are processed first. Then row 0 is set False and True so that
            ' SelectionChanged is raised for it and fills the detail pane and button states.
            System.Windows.Forms.Application.DoEvents()

            If 0 < Me.dgv.Rows.Count Then
                Me.dgv.Rows(0).Selected = False
                Me.dgv.Rows(0).Selected = True
            End If
        End If

        If moveEditForm AndAlso dgv.Rows.Count = 1 Then
            dgv.Rows(0).Selected = True
            tsbUpdate.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' One handler serves every toolbar button and branches on which button is the sender. Insert,
    ''' Update, Delete and Import go on to reload the current page and reselect. Move, Export,
    ''' Print, Setting and Exit leave early.
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsbInsert.Click, _
        tsbUpdate.Click, _
        tsbDelete.Click, tsbMove.Click, _
        tsbImport.Click, _
        tsbExport.Click, tsbPrint.Click, _
        tsbSetting.Click, _
        tsbExit.Click

        Dim row As DataGridViewRow
        Dim customerId As Long = -1L

        Dim fm As FormEditContact = Nothing

        ' A contact id is taken only when exactly one row is selected; otherwise it is -1. Update,
        ' Delete and Move stop on -1. Insert passes whatever id it has, -1 included, to the edit
        ' form.
        Dim selected_row As DataGridViewRow = _
            If(dgv.SelectedRows.Count = 1, dgv.SelectedRows(0), Nothing)
        Dim contactId As Long = If(selected_row IsNot Nothing, _
                            selected_row.Cells(colContactId.Index).Value, -1)

        Select Case True
            Case sender Is tsbInsert
                ' Insert takes the customer from usc's current selection on every page, not from
                ' the grid row.
                customerId = usc.SelectionCustomerData.CustomerId
                fm = New FormEditContact(EditMode.Insert, customerId, contactId)
            Case sender Is tsbUpdate
                If contactId < 0L Then Exit Sub
                customerId = selected_row.Cells(colCustomerId.Index).Value
                fm = New FormEditContact(EditMode.Update, customerId, contactId)
            Case sender Is tsbDelete
                If contactId < 0L Then Exit Sub
                customerId = selected_row.Cells(colCustomerId.Index).Value
                fm = New FormEditContact(EditMode.Delete, customerId, contactId)
            Case sender Is tsbMove
                If contactId < 0L Then Exit Sub
                customerId = selected_row.Cells(colCustomerId.Index).Value
                ' Queues a customer edit form opened on its contact tab in MoveForm.List, then
                ' closes this form with Cancel. Nothing is shown from here.
                MoveForm.List.Add(New FormEditCustomer( _
                    EditMode.Update, customerId) With _
                    {.SelectedTabIndex = CustomerTabIndex.Contact})

                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
            Case sender Is tsbImport
                ' Import leaves fm as Nothing, so control falls through to the reload below with
                ' no dialog-result check.
                ImportCsv()
            Case sender Is tsbExport
                ' Export and print end here without reloading the grid, because they do not change
                ' data.
                Call ExportData(True)

                Exit Sub
            Case sender Is tsbPrint
                Call ExportData(False)

                Exit Sub
            Case sender Is Me.tsbSetting
                Using dlg As New DialogOption(DialogOption.TabKind.Contact)
                    dlg.ShowDialog(Me)
                End Using
                Exit Sub
            Case sender Is tsbExit
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
        End Select

        ' A result other than OK leaves the grid as it was. Only OK leads to the reload below.
        If fm IsNot Nothing Then
            Using fm
                If fm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
        End If

        Select Case True
            ' Reloads with the search that fits the visible page, so the grid shows saved changes.
            Case Me.tc.SelectedTab Is tpCustomer
                SearchContactFromCustomer()
            Case Me.tc.SelectedTab Is tpSearch
                SearchContactFromCondition()
            Case Me.tc.SelectedTab Is tpFolder
                ContactFolder.GetFolderList(Me.tvFolder, -1)
                If 0 < Me.tvFolder.Nodes.Count Then
                    ' Setting the node to Nothing and then to the root is a real selection change
                    ' even if the root was already selected, so AfterSelect fires and the folder
                    ' search runs.
                    Me.tvFolder.SelectedNode = Nothing
                    Me.tvFolder.SelectedNode = Me.tvFolder.Nodes(0)
                End If
        End Select


        '登録できたら行を選択する
        dgv.ClearSelection()
        ' Reselects the row whose id matches contactId. For Insert that is the row selected before
        ' the dialog, not the new record. If no row matches, row 0 is selected.
        For Each row In dgv.Rows
            If row.Cells(colContactId.Index).Value = contactId Then
                row.Selected = True
                Exit Sub
            End If
        Next row
        If 0 < Me.dgv.Rows.Count Then
            Me.dgv.Rows(0).Selected = True
        End If
    End Sub
    Private Sub usc_CustomerDoubleClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles usc.CustomerDoubleClicked
        ' Double-clicking a customer starts a new contact for that customer through the Insert
        ' path.
        tsbInsert.PerformClick()
    End Sub
    Private Sub tc_Selecting(ByVal sender As Object, _
                             ByVal e As System.Windows.Forms.TabControlCancelEventArgs) _
                             Handles tc.Selecting
        ' Hides the customer-name column on tpCustomer, where every row belongs to the one chosen
        ' customer. The column shows on the other pages.
        colCustomerName.Visible = Not e.TabPage Is tpCustomer
        If e.TabPage Is tpFolder Then
            ' The folder tree is rebuilt each time tpFolder is about to show, so folder names are
            ' current.
            ContactFolder.GetFolderList(Me.tvFolder, -1)
        End If
    End Sub

    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles tc.SelectedIndexChanged
        Select Case True
            Case Me.tc.SelectedTab Is Me.tpCustomer
                ' One pnlMain, which holds the grid and the detail area, is re-parented into the
                ' panel of whichever page is visible, so all three pages share it.
                Me.pnlMain.Parent = Me.pnlCustomer
            Case Me.tc.SelectedTab Is Me.tpSearch
                Me.pnlMain.Parent = Me.pnlSearch
            Case Me.tc.SelectedTab Is Me.tpFolder
                Me.pnlMain.Parent = Me.pnlFolder
        End Select

        ' Switching pages clears the results and then runs the default action for the new page.
        Me.AllClear()
    End Sub
    ''' <summary>
    ''' Empties the grid and usc, resets every condition control through btnReset, and updates the
    ''' count label. Then it reloads according to the page now visible.
    ''' </summary>
    Private Sub AllClear()
        Me.dgv.Rows.Clear()
        Me.usc.Clear()
        Me.btnReset.PerformClick()
        Utility.Format.SetLabelCount(lblCount, dgv.Rows.Count)

        Select Case True
            ' The customer page loads nothing until the user picks a customer in usc.
            Case Me.tc.SelectedTab Is Me.tpCustomer

            Case Me.tc.SelectedTab Is Me.tpSearch
                Select Case Utility.Ini.Contact.DefaultSearchType
                    Case SearchTypes.UnFinishData
                        Me.rdoSearchType1.Checked = True
                    Case SearchTypes.Recent
                        Me.rdoSearchType2.Checked = True

                        Me.dttSDate1S.Text = Now.AddMonths(-1).ToString(Me.dttSDate1S.MaskedFormat)
                        Me.dttSDate1E.Text = Now.ToString(Me.dttSDate1S.MaskedFormat)
                    Case SearchTypes.Condition
                        Me.rdoSearchType3.Checked = True
                End Select
                ' An explicit search is needed because re-checking a radio that was already
                ' checked raises no CheckedChanged. When the radio does change, its handler has
                ' already searched once.
                Me.btnSearch.PerformClick()
            Case Me.tc.SelectedTab Is Me.tpFolder
                ' The folder page selects the root through Nothing so AfterSelect fires even if
                ' the root was selected before.
                If 0 < Me.tvFolder.Nodes.Count Then
                    Me.tvFolder.SelectedNode = Nothing
                    Me.tvFolder.SelectedNode = Me.tvFolder.Nodes(0)
                End If

        End Select
    End Sub
    Private Sub usc_SelectionCustomerChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usc.SelectionCustomerChanged
        SearchContactFromCustomer()
    End Sub
    Private Sub rdoSearchType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rdoSearchType1.CheckedChanged, rdoSearchType2.CheckedChanged, rdoSearchType3.CheckedChanged
        Dim rdo As RadioButton = CType(sender, RadioButton)
        ' Unchecking a radio also raises CheckedChanged. Only the newly checked one acts, so one
        ' switch runs one search.
        If Not rdo.Checked Then Exit Sub

        ' Only the panel of the active search type can be edited. SearchContactFromCondition reads
        ' only the controls of the checked type.
        Me.pnlSearchType1.Enabled = Me.rdoSearchType1.Checked
        Me.pnlSearchType2.Enabled = Me.rdoSearchType2.Checked
        Me.gbSearchType3.Enabled = Me.rdoSearchType3.Checked
        Me.btnSearch.PerformClick()
    End Sub
    ''' <summary>
    ''' Reset and Search share this handler. Reset clears filters and the grid but does not search
    ''' afterwards.
    ''' </summary>
    Private Sub _btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click, btnSearch.Click
        Select Case True
            Case sender Is Me.btnReset
                Me.dttLimitDate1S.Text = ""
                Me.dttLimitDate1E.Text = ""
                Me.dttLimitDate2S.Text = ""
                Me.dttLimitDate2E.Text = ""
                Me.dttSDate1S.Text = ""
                Me.dttSDate1E.Text = ""
                Me.dttSDate2S.Text = ""
                Me.dttSDate2E.Text = ""
                ' Index 0 in each combo is taken as "no filter". The condition search filters on a
                ' combo only when its SelectedValue is positive.
                Me.cmbContactFolder.SelectedIndex = 0
                Me.cmbTantou.SelectedIndex = 0
                Me.cmbWriter.SelectedIndex = 0
                Me.txtsTitle.Text = ""
                Me.txtsDetail.Text = ""
                Me.txtsOfficialName.Text = ""
                Me.chkStatus0.Checked = True
                Me.chkStatus1.Checked = True

                Me.dgv.Rows.Clear()
            Case sender Is Me.btnSearch
                SearchContactFromCondition()
        End Select
    End Sub
    ''' <summary>
    ''' True while the mouse-down handler runs a drag. AfterSelect then skips its folder search, and
    ''' SelectionChanged skips the personal-folder refresh.
    ''' </summary>
    Private isDragging As Boolean

    Private Sub tvFolder_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        ' During a drag, DragOver moves the tree selection to the node under the pointer. This
        ' guard stops each hover from reloading the grid.
        If isDragging Then Exit Sub

        SearchContactFromFolderData()
    End Sub

    Private Sub tvContactFolder_DragOver(ByVal sender As System.Object, _
                                         ByVal e As System.Windows.Forms.DragEventArgs) _
                                         Handles tvFolder.DragOver
        ' Refuses by default. Move is allowed only for a DataGridViewRow array, which only the
        ' mouse-down handler's folder-page drag supplies.
        e.Effect = DragDropEffects.None

        If e.Data.GetDataPresent(GetType(DataGridViewRow())) Then
            e.Effect = DragDropEffects.Move
        End If

        With Me.tvFolder
            'マウスポインタ位置の取得
            Dim pt As Point = .PointToClient(New Point(e.X, e.Y))
            'マウスポインタの位置にあるNodeを取得
            Dim tn As TreeNode = .GetNodeAt(pt)

            ' Nodes without a Tag, which the folder search treats as "all contacts", cannot take a
            ' drop.
            If tn Is Nothing OrElse tn.Tag Is Nothing Then
                e.Effect = DragDropEffects.None
            Else
                ' The hovered node is selected so it shows as the target. AfterSelect is detached
                ' around the change so no search runs during the hover.
                RemoveHandler .AfterSelect, AddressOf tvFolder_AfterSelect
                .SelectedNode = tn
                AddHandler .AfterSelect, AddressOf tvFolder_AfterSelect
            End If
        End With
    End Sub

    Private Sub tvContactFolder_DragDrop(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.DragEventArgs) _
                                         Handles tvFolder.DragDrop
        ' The drop goes to SelectedNode as DragOver set it, not to a point computed from the drop
        ' event.
        If Me.tvFolder.SelectedNode Is Nothing Then Me.dgv.Rows.Clear() : Exit Sub

        ' Tells the mouse-down handler, which is still waiting inside DoDragDrop, that a drop took
        ' place.
        isDropped = True

        '書き込み可能かチェック
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        'フォルダ下に移動できる
        Dim tn As TreeNode = Me.tvFolder.SelectedNode
        If tn.Tag Is Nothing Then Exit Sub

        ' The node Tag holds the folder id and is converted to Long here.
        Dim folderId As Long = tn.Tag

        Dim data As DataGridViewRow() = _
            CType(e.Data.GetData(GetType(DataGridViewRow())), DataGridViewRow())

        Dim list As New List(Of Long)
        For Each row In data
            list.Add(row.Cells(colContactId.Index).Value)
        Next

        ' Rewrites the folder of every dragged contact. The rows and the index of the contact-id
        ' column are passed so their ids can be read.
        ContactFolder.ChangeContactFolderId(folderId, data, colContactId.Index)

        Me.tvFolder.BeginUpdate()
        ' Refreshes only the target node's label. BeginUpdate and EndUpdate keep the tree from
        ' repainting partway through.
        ContactFolder.RefreshFolderName(tn, -1)
        Me.tvFolder.EndUpdate()
    End Sub
    ''' <summary>
    ''' Modifier-key state the ContactFolder key handlers keep for the grid. The mouse-down handler
    ''' reads it to toggle rows with Ctrl.
    ''' </summary>
    Private shiftKey As Boolean
    Private ctrlKey As Boolean
    Private lastIndex As Integer

    Private Sub dgvContactList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgv.KeyDown
        ContactFolder.DataGridView_KeyDown(sender, e, shiftKey, ctrlKey)
    End Sub

    Private Sub dgvContactList_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgv.KeyUp
        ContactFolder.DataGridView_KeyUp(sender, e, shiftKey, ctrlKey)
    End Sub

    ''' <summary>
    ''' Attached to dgv.BeforeCellMouseDown in AddEventHandler, so it runs before the grid's own
    ''' mouse-down handling.
    ''' </summary>
    Private Sub dgvmde_CellMouseDown(ByVal sender As Object, ByVal e As _
       System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ContactFolder.DataGridView_CellMouseDown(sender, e, ctrlKey, shiftKey, lastIndex)


        ' A Ctrl-click flips the clicked row's selection. Row headers, with index -1, are left
        ' out.
        If ctrlKey = True AndAlso 0 <= e.RowIndex Then
            dgv.Rows(e.RowIndex).Selected = Not dgv.Rows(e.RowIndex).Selected
        End If

        If e.RowIndex < 0 Then Exit Sub '行ヘッダの場合、処理を行わない
        ' Clicks on the status checkbox column go to CellContentClick, and double clicks go to
        ' CellDoubleClick. Neither starts a drag.
        If e.ColumnIndex = colStatus.Index Then Exit Sub
        If 1 < e.Clicks Then Exit Sub

        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If dgv.SelectedRows.Count <= 0 Then Exit Sub
        ' A drag starts only from a left click on a row that is already selected, so the whole
        ' selection is dragged.
        If Not dgv.Rows(e.RowIndex).Selected Then Exit Sub

        isDragging = True
        isDropped = False

        ' When the selected index is not 2, the drag carries an empty string with no allowed
        ' effect. DragOver never accepts that, so nothing can be dropped.
        If Me.tc.SelectedIndex <> 2 Then
            dgv.DoDragDrop("", DragDropEffects.None)
        Else
            ' The source node is kept because DragOver moves SelectedNode to each hovered node
            ' during the drag.
            Dim node As TreeNode = Me.tvFolder.SelectedNode
            Dim selectedItem As New List(Of DataGridViewRow)
            For Each sel_row As DataGridViewRow In dgv.SelectedRows
                selectedItem.Add(dgv.Rows(sel_row.Index))
            Next

            ' DoDragDrop returns only after the drop or cancel. The DragDrop handler runs inside
            ' it and sets isDropped.
            dgv.DoDragDrop(selectedItem.ToArray(), DragDropEffects.Move)

            If isDropped Then
                Dim dropped_node As TreeNode = Me.tvFolder.SelectedNode
                ' When the source is the untagged node, the moved rows still belong to its
                ' listing. Child folder names are refreshed, the source node is selected again,
                ' and the search runs again.
                If node.Tag Is Nothing Then
                    dgv.ClearSelection()
                    Using ma1 As New MDBAssist(MDBAssist.OpenMode.Read)
                        For Each child_node As TreeNode In node.Nodes
                            ContactFolder.RefreshFolderName(ma1, child_node, -1)
                        Next
                    End Using
                    Me.tvFolder.SelectedNode = node
                    dgv.MouseDownCancel = True

                    SearchContactFromFolderData()
                ElseIf dropped_node.Tag <> node.Tag Then
                    For Each sel_item In selectedItem
                        dgv.Rows.Remove(sel_item)
                    Next

                    dgv.ClearSelection()
                    ContactFolder.RefreshFolderName(node, -1)
                    Me.tvFolder.SelectedNode = node
                    dgv.MouseDownCancel = True
                End If
            End If
        End If

        ' Cleared whether the drag ended in a drop or not, so AfterSelect and SelectionChanged
        ' behave normally again.
        isDragging = False
    End Sub

    Private Sub dgvmde_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles dgv.SelectionChanged
        ' On the folder page, the selected rows are reduced to one customer id: rows of customers
        ' 5 and 5 give 5, but 5 and 7 give -1. That id goes to AppendPersonalContactFolder.
        If Me.tc.SelectedTab Is Me.tpFolder AndAlso 0 < Me.dgv.SelectedRows.Count AndAlso Not isDragging Then
            Dim customerId As Long = -1L
            Dim tempCustomerId As Long = -1L
            For Each row As DataGridViewRow In dgv.SelectedRows
                customerId = row.Cells(colCustomerId.Index).Value
                If tempCustomerId <> -1L AndAlso tempCustomerId <> customerId Then
                    customerId = -1L
                    Exit For
                End If
                tempCustomerId = customerId
            Next

            ContactFolder.AppendPersonalContactFolder(Me.tvFolder, customerId)
        End If

        ' Update, Delete and Move act on a single contact, so they are enabled only when exactly
        ' one row is selected.
        Dim once As Boolean = dgv.SelectedRows.Count = 1
        Me.tsbUpdate.Enabled = once
        Me.tsbDelete.Enabled = once
        Me.tsbMove.Enabled = once


        ' The detail is cleared first, so a multiple selection or an empty selection leaves the
        ' pane empty.
        Me.ClearDetail()

        If Not once Then Exit Sub

        Dim row1 As DataGridViewRow = Me.dgv.SelectedRows(0)

        ' The hidden detail cell holds the full HTML page that SetRow built for this contact.
        Dim d As String = CStr(row1.Cells(colDetail.Index).Value)
        Me.wb.DocumentText = d

        '関連ファイル
        Dim filePath As String = CStr(row1.Cells(colFilePath.Index).Value)
        Me.ucAttachment.SetItems(filePath)
    End Sub

    Private Sub dgvmde_CellDoubleClick(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        '選択行以外ならだめ
        If e.RowIndex < 0 Then Exit Sub

        ' Opens the edit dialog through the Update button, which checks again that exactly one row
        ' is selected.
        Me.tsbUpdate.PerformClick()
    End Sub
    Private Sub btnFolderMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnFolderMaster.Click
        Dim selected_node_id As Long = -1L
        ' A node without a Tag converts to 0 here and is unlikely to match a child after the
        ' reload.
        If Me.tvFolder.SelectedNode IsNot Nothing Then selected_node_id = Me.tvFolder.SelectedNode.Tag

        ' When the folder master dialog is closed without OK, the tree is not reloaded.
        Using fm As New FormMasterContactFolder(-1L)
            If fm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using

        ContactFolder.GetFolderList(Me.tvFolder, -1)

        ' Expects the reloaded tree to have a root node. Only its direct children are searched for
        ' the remembered folder id.
        Dim root_node As TreeNode = Me.tvFolder.Nodes(0)
        For Each node As TreeNode In root_node.Nodes
            If node.Tag = selected_node_id Then
                Me.tvFolder.SelectedNode = node
                Exit Sub
            End If
        Next
        ' When the folder is gone, the selection is cleared and the grid keeps its rows.
        Me.tvFolder.SelectedNode = Nothing
    End Sub


    Private Sub dgvmde_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
        Handles dgv.CellContentClick
        '選択行以外ならだめ
        If e.RowIndex < 0 Then Exit Sub
        ' Status changes only when the click lands in the status column of the single selected
        ' row.
        If dgv.SelectedRows.Count <> 1 Then Exit Sub
        If e.ColumnIndex <> colStatus.Index Then Exit Sub

        Dim row As DataGridViewRow = dgv.SelectedRows(0)
        Dim sid As Long = row.Cells(colContactId.Index).Value

        ' Reads the checkbox through GetEditedFormattedValue, which gives the state the click just
        ' set before it is committed to the cell.
        Dim status As Boolean = _
            row.Cells(colStatus.Index).GetEditedFormattedValue(e.RowIndex, _
                                                        DataGridViewDataErrorContexts.Display)

        ' The new status is written to the database at once. A finished record (True) then gets
        ' the default row style, and an unfinished one gets the highlight colours.
        Utility.Update.SetContactStatus(sid, status)
        If status Then
            row.DefaultCellStyle = Nothing
        Else
            row.DefaultCellStyle.BackColor = ComConst.MyColor.Mine
            row.DefaultCellStyle.SelectionBackColor = ComConst.MyColor.SelectionMine
        End If
    End Sub

    Private Sub wb_PreviewKeyDown(ByVal sender As System.Object, _
                                  ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) _
                                  Handles wb.PreviewKeyDown
        '第2引数のPreviewKeyDownEventArgsのIsInputKeyプロパティをFalseにします
        e.IsInputKey = False
    End Sub

    Private Sub chkLimitFolder_CheckedChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles chkLimitFolder.CheckedChanged
        ' Clearing and restoring the node forces AfterSelect, so the folder search runs again with
        ' or without the 100-row limit.
        Dim node As TreeNode = Me.tvFolder.SelectedNode
        Me.tvFolder.SelectedNode = Nothing
        Me.tvFolder.SelectedNode = node
    End Sub


    Private moveEditForm As Boolean
    Private isDropped As Boolean

    ''' <summary>
    ''' Each handler is removed before it is added, so repeated calls leave one attachment each.
    ''' Handlers attached this way can also be detached temporarily, as DragOver does.
    ''' </summary>
    Private Sub AddEventHandler()
        RemoveHandler Me.dgv.BeforeCellMouseDown, AddressOf Me.dgvmde_CellMouseDown
        RemoveHandler Me.tvFolder.AfterSelect, AddressOf Me.tvFolder_AfterSelect
        RemoveHandler Me.dgv.SelectionChanged, AddressOf Me.dgvmde_SelectionChanged
        AddHandler Me.dgv.SelectionChanged, AddressOf Me.dgvmde_SelectionChanged
        AddHandler Me.tvFolder.AfterSelect, AddressOf Me.tvFolder_AfterSelect
        AddHandler Me.dgv.BeforeCellMouseDown, AddressOf Me.dgvmde_CellMouseDown

    End Sub
#Region "Export"
    ''' <summary>
    ''' Exports or prints the selected rows in grid order. Without a selection it shows a message
    ''' and returns False; cancelling the CSV confirmation also returns False. Printing asks its own
    ''' questions in PrintData.
    ''' </summary>
    Private Function ExportData(ByVal isCsv As Boolean) As Boolean
        If dgv.SelectedRows.Count <= 0 Then
            Dim msg As String = "対応履歴が選択されていません。"
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Return False
        End If

        Dim msg1 As String = ""
        If isCsv Then
            msg1 = "選択中の{0:N0}件のデータをCSV形式で出力します。"
            ' N0 formats the count with thousands separators, so 1234 selected rows read as 1,234.
            msg1 = String.Format(msg1, dgv.SelectedRows.Count)
            If MsgBox(msg1, MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, _
                      Me.Text) <> MsgBoxResult.Ok Then
                Return False
            End If
        End If

        Dim selected_rows As New List(Of DataGridViewRow)
        For Each row As DataGridViewRow In dgv.Rows
            If row.Selected Then selected_rows.Add(row)
        Next

        Dim sql As String = GetExportDataSql()

        If isCsv Then
            ExportCsv(sql, selected_rows.ToArray())
        Else
            PrintData(sql, selected_rows.ToArray())
        End If
    End Function
    Private Function GetExportDataSql() As String
        Dim sql As String = ""
        sql += " SELECT"
        sql += "   TCB.CONTACT_ID"
        sql += "  ,MC.CUSTOMER_CODE"
        sql += "  ,MC.CUSTOMER_NAME"
        sql += "  ,TCH.OFFICIAL_NAME"
        sql += "  ,TCH.TITLE"
        sql += "  ,MCF.CONTACT_FOLDER_NAME"
        sql += "  ,TCH.TANTOU_ID"
        sql += "  ,TCH.LIMIT_DATE"
        sql += "  ,TCH.STATUS"
        sql += "  ,TCB.SDATE"
        sql += "  ,TCB.DETAIL"
        sql += "  ,MT.TANTOU_NAME AS WRITER_NAME"
        sql += "  ,TCH.FILE_PATH"
        sql += " FROM"
        sql += "   ( ( ( T_CONTACT_BODY TCB"
        sql += "         LEFT OUTER JOIN"
        sql += "         T_CONTACT_HEAD TCH"
        sql += "         ON TCB.CONTACT_ID = TCH.CONTACT_ID"
        sql += "       ) LEFT OUTER JOIN"
        sql += "       M_CUSTOMER MC"
        sql += "       ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql += "     ) LEFT OUTER JOIN"
        sql += "     M_CONTACT_FOLDER MCF"
        sql += "     ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID"
        sql += "   ) LEFT OUTER JOIN"
        sql += "   M_TANTOU MT"
        sql += "   ON TCB.WRITER_ID = MT.TANTOU_ID"
        sql += "   "
        sql += " WHERE"
        sql += "   TCB.CONTACT_ID = @wh_ID"
        sql += " ORDER BY"
        sql += "   SDATE DESC"
        sql += " "
        sql += " "
        Return sql
    End Function
    ''' <summary>
    ''' Reads every body entry of each selected contact with ma1 and writes one CSV line per entry.
    ''' ma2 is a second connection used for staff-name lookups while ma1's reader is still open. The
    ''' Finally block restores the menu, cursor and progress bar even when the save dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub ExportCsv(ByVal sql As String, ByVal row_array() As DataGridViewRow)
        Dim str_list As New List(Of String)
        Dim title As String = "CSVファイルの保存先を選択してください。"
        Dim init_file_name As String = "対応履歴.csv"
        Dim filter As String = "CSV形式(*.csv)|*.csv"
        Dim msg As String
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.tsMenu.Enabled = False
            If Not Utility.FileIO.SaveFileDialog(Me, title, filter, init_file_name, "") Then Exit Sub
            Me.tslProgress.Text = "CSV出力開始"
            Me.tspbProgress.Value = 0
            Me.tspbProgress.Maximum = row_array.Length
            Me.tslProgress.Visible = True
            Me.tspbProgress.Visible = True

            Dim param As New Dictionary(Of String, Object)
            Dim csv_list As New List(Of String)
            Dim sid As Long
            Dim status As Integer
            Dim sdate As String
            Dim limit_date As String
            Dim tantou_id As String
            Dim files As Attachment.FileInfo()
            Dim tantou_names As String()
            Dim tantou_name As String
            Dim row As DataGridViewRow
            Dim file_string As String
            Dim file_path As String
            Using ma1 As New MDBAssist(MDBAssist.OpenMode.Read)
                Using ma2 As New MDBAssist(MDBAssist.OpenMode.Read)
                    For Each row In row_array
                        sid = row.Cells(colContactId.Index).Value
                        param("@wh_ID") = sid
                        ma1.ExecuteReader(sql, param)
                        While ma1.Read
                            ' STATUS defaults to 0 when it is null. Only 1 is shown as finished in
                            ' the status column below.
                            status = ma1("STATUS", 0)
                            sdate = ma1("SDATE", "")
                            limit_date = ma1("LIMIT_DATE", "")
                            tantou_id = ma1("TANTOU_ID", "")
                            If IsDate(sdate) Then
                                ' Entry dates become year/month/day with the weekday name and
                                ' hour:minute. Values that are not dates become empty text.
                                sdate = CDate(sdate).ToString("yyyy/MM/dd(ddd) HH:mm")
                            Else
                                sdate = ""
                            End If
                            If IsDate(limit_date) Then
                                limit_date = CDate(limit_date).ToString("yyyy/MM/dd")
                            Else
                                limit_date = ""
                            End If

                            ' TANTOU_ID is text that can hold several staff ids, which the
                            ' condition search matches as '%<id>%'. The looked-up names are joined
                            ' with ", ".
                            tantou_names = DataBase.Master.GetTantouNames(ma2, tantou_id)
                            tantou_name = String.Join(", ", tantou_names)

                            file_path = ma1("FILE_PATH", "")
                            file_string = ""

                            If file_path <> "" Then
                                files = Attachment.GetFileInfos(file_path)
                                For Each file As Attachment.FileInfo In files
                                    ' All attachment paths of a contact go into one CSV field,
                                    ' separated by CRLF.
                                    If file_string <> "" Then file_string &= vbCrLf

                                    file_string &= file.FilePath
                                Next file
                            End If

                            str_list.Clear()

                            str_list.Add(Format.CSVEscape(ma1("CUSTOMER_CODE", "")))
                            str_list.Add(Format.CSVEscape(ma1("CUSTOMER_NAME", "")))
                            str_list.Add(Format.CSVEscape(If(status = 1, "済", "未")))
                            str_list.Add(Format.CSVEscape(sdate))
                            str_list.Add(Format.CSVEscape(ma1("CONTACT_FOLDER_NAME", "")))
                            str_list.Add(Format.CSVEscape(tantou_name))
                            str_list.Add(Format.CSVEscape(ma1("WRITER_NAME", "")))
                            str_list.Add(Format.CSVEscape(ma1("OFFICIAL_NAME", "")))
                            str_list.Add(Format.CSVEscape(ma1("TITLE", "")))
                            str_list.Add(Format.CSVEscape("'" + ma1("DETAIL", "")))
                            str_list.Add(Format.CSVEscape(file_string))

                            csv_list.Add(String.Join(",", str_list.ToArray()))
                        End While
                    Next
                End Using
            End Using

            ' The bar is measured again by lines written, because one contact can produce several
            ' lines.
            Me.tspbProgress.Maximum = csv_list.Count
            Using sw As New System.IO.StreamWriter(init_file_name, False, _
                                                    Utility.MySetting.ShiftJisEncoding)
                str_list.Clear()
                str_list.Add(Format.CSVEscape("顧客コード"))
                str_list.Add(Format.CSVEscape("顧客名"))
                str_list.Add(Format.CSVEscape("完了状態"))
                str_list.Add(Format.CSVEscape("対応日"))
                str_list.Add(Format.CSVEscape("対応分類"))
                str_list.Add(Format.CSVEscape("担当者名"))
                str_list.Add(Format.CSVEscape("記録者名"))
                str_list.Add(Format.CSVEscape("関係者名"))
                str_list.Add(Format.CSVEscape("概要"))
                str_list.Add(Format.CSVEscape("内容"))
                str_list.Add(Format.CSVEscape("関連ファイルパス"))
                sw.WriteLine(String.Join(",", str_list.ToArray()))

                For Each csv In csv_list
                    tspbProgress.Value += 1
                    Me.tslProgress.Text = String.Format("CSV出力中 {0:N0}件 / {1:N0}件中：", _
                                                        Me.tspbProgress.Value, _
                                                        Me.tspbProgress.Maximum)
                    sw.WriteLine(csv)
                Next
            End Using

            ' The system Asterisk sound signals that the export has finished.
            System.Media.SystemSounds.Asterisk.Play()
        Catch ex As System.IO.IOException
            msg = "ファイルにアクセスできません。"
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
        Finally
            Me.tslProgress.Visible = False
            Me.tspbProgress.Visible = False
            Me.tsMenu.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The dialog, given the row count, returns the print type. Type 2 prints with
    ''' rptContactListOld and type 1 with rptContactListPortrait. Any other value prints nothing.
    ''' </summary>
    Private Sub PrintData(ByVal sql As String, ByVal row_array As IEnumerable(Of DataGridViewRow))
        Dim param As New Dictionary(Of String, Object)
        Dim kind As Integer = 1
        Using fm As New DialogSelectContactPrintType(row_array.Count())
            If fm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            kind = fm.PrintType
        End Using

        If kind = 2 Then
            Dim list As New List(Of rptContactListOld.PrintData)
            Using ma1 As New MDBAssist(MDBAssist.OpenMode.Read)
                For Each row As DataGridViewRow In row_array
                    Dim sid As Long
                    sid = row.Cells(colContactId.Index).Value
                    param("@wh_ID") = sid
                    ma1.ExecuteReader(sql, param)
                    While ma1.Read
                        Dim data As New rptContactListOld.PrintData(ma1)
                        list.Add(data)
                    End While
                Next
                ' Each record's TantouName is passed to GetTantouNames, and the value is replaced
                ' by the joined names before the report is built.
                For Each record As rptContactListOld.PrintData In list
                    Dim names() As String = DataBase.Master.GetTantouNames(record.TantouName)
                    record.TantouName = String.Join(", ", names)
                Next
            End Using

            Using rpt As New rptContactListOld(list)
                Using fm As New DialogPrint("対応履歴印刷", rpt, False)
                    fm.ShowDialog(Me)
                End Using
            End Using
        ElseIf kind = 1 Then
            Dim list As New List(Of rptContactListPortrait.PrintData)
            Using ma1 As New MDBAssist(MDBAssist.OpenMode.Read)
                Dim sid As Long
                For Each row As DataGridViewRow In row_array
                    sid = row.Cells(colContactId.Index).Value
                    param("@wh_ID") = sid
                    ma1.ExecuteReader(sql, param)
                    While ma1.Read
                        Dim data As New rptContactListPortrait.PrintData(ma1)
                        list.Add(data)
                    End While
                Next
                For Each record As rptContactListPortrait.PrintData In list
                    Dim names() As String = DataBase.Master.GetTantouNames(record.TantouName)
                    record.TantouName = String.Join(", ", names)
                Next
            End Using

            Using rpt As New rptContactListPortrait(list)
                Using fm As New DialogPrint("対応履歴印刷", rpt, False)
                    fm.ShowDialog(Me)
                End Using
            End Using

        End If
    End Sub
    ''' <summary>
    ''' Fills the grid from GetSql in two formatting passes. The first pass puts where into {1} and
    ''' writes a literal {0} back. The second fills {0} with "TOP n" or nothing. For example, where
    ''' "CONTACT_ID = 42" with select_top 100 gives SELECT TOP 100 ... WHERE CONTACT_ID = 42. where
    ''' must contain no braces.
    ''' </summary>
    Private Sub GetContactList(ByVal where As String, _
                               Optional ByVal param As Dictionary(Of String, Object) = Nothing, _
                               Optional ByVal select_top As Integer = 0)
        ' While the form is initializing, the grid and its count are left untouched.
        If Me.initializing Then Exit Sub

        Dim sql As String = ""
        sql = Me.GetSql()
        sql = String.Format(sql, "{0}", where)
        If 0 < select_top Then
            sql = String.Format(sql, "TOP " + select_top.ToString())
        Else
            sql = String.Format(sql, "")
        End If

        Me.dgv.Rows.Clear()

        Using ma1 As New MDBAssist(MDBAssist.OpenMode.Read)
            ' The parameter dictionary is passed only when it has entries. Searches built from
            ' literals use the plain overload.
            If param Is Nothing OrElse param.Count <= 0 Then
                ma1.ExecuteReader(sql)
            Else
                ma1.ExecuteReader(sql, param)
            End If

            ' One second connection serves all rows, because SetRow runs its own queries while
            ' ma1's reader is still open.
            Using ma2 As New MDBAssist(MDBAssist.OpenMode.Read)
                While ma1.Read
                    SetRow(ma1, ma2)
                End While
            End Using
        End Using

        ' The SQL has no ORDER BY, so the grid sorts by the date text. That text starts with
        ' zero-padded year/month/day, so text order is date order. Rows with no body entries have
        ' empty text and sort last.
        Me.dgv.Sort(Me.colSDate, System.ComponentModel.ListSortDirection.Descending)
        Me.dgv.ClearSelection()

        ' Pending messages are processed before row 0 is selected, which raises SelectionChanged
        ' and fills the detail pane.
        Application.DoEvents()

        If 0 < Me.dgv.Rows.Count Then Me.dgv.Rows(0).Selected = True

        ' The count label shows the number of rows loaded, which is at most 100 when a limit
        ' applied.
        Format.SetLabelCount(lblCount, dgv.Rows.Count)
    End Sub
    ''' <summary>
    ''' Returns a head-table query with two placeholders: {0} for an optional TOP clause and {1} for
    ''' the WHERE condition. Only head, customer and folder columns are available to conditions.
    ''' </summary>
    Private Function GetSql() As String
        Dim sql As String = ""
        sql += " SELECT {0}"
        sql += "   TCH.CONTACT_ID"
        sql += "  ,TCH.STATUS"
        sql += "  ,TCH.FINISH_DATE"
        sql += "  ,TCH.CUSTOMER_ID"
        sql += "  ,MC.CUSTOMER_CODE"
        sql += "  ,MC.CUSTOMER_NAME"
        sql += "  ,TCH.CONTACT_FOLDER_ID"
        sql += "  ,MCF.CONTACT_FOLDER_NAME"
        sql += "  ,TCH.TITLE"
        sql += "  ,TCH.FILE_PATH"
        sql += "  ,TCH.LIMIT_DATE"
        sql += "  ,TCH.TANTOU_ID"
        sql += "  ,TCH.OFFICIAL_NAME"
        sql += " FROM"
        sql += "   ( T_CONTACT_HEAD TCH"
        sql += "     LEFT OUTER JOIN"
        sql += "     M_CUSTOMER MC"
        sql += "     ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql += "   ) LEFT OUTER JOIN"
        sql += "   M_CONTACT_FOLDER MCF"
        sql += "   ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID"
        sql += "   "
        sql += " WHERE"
        sql += "   {1}"
        sql += " "
        sql += " "

        Return sql
    End Function
    ''' <summary>
    ''' Adds one grid row for the record at ma1's cursor. Staff names are looked up through ma2, and
    ''' then all body entries are queried through ma2 newest first. Each entry is added to the HTML
    ''' detail, and the first entry supplies the date and writer columns. The values passed to
    ''' Rows.Add must follow the grid's column order.
    ''' </summary>
    Private Sub SetRow(ByVal ma1 As Fensavex.DB.MDBAssist, ByVal ma2 As Fensavex.DB.MDBAssist)
        Dim cid As Long = ma1("CONTACT_ID", -1)
        Dim cuid As Long = ma1("CUSTOMER_ID", -1)
        Dim cucode As String = ma1("CUSTOMER_CODE", "")
        Dim cuname As String = ma1("CUSTOMER_NAME", "")
        Dim fid As String = ma1("CONTACT_FOLDER_NAME", "")
        Dim t As String = ma1("TITLE", "")
        Dim f As String = ma1("FILE_PATH", "")
        Dim l As String = ma1("LIMIT_DATE", "")
        Dim os As String = ma1("OFFICIAL_NAME", "")
        ' A null TANTOU_ID becomes "<-1>" before the staff-name lookup.
        Dim tid As String = ma1("TANTOU_ID", "<-1>")

        Dim sid As String = ""
        Dim wid As String = ""

        Dim d As String = "<html><head><title></title><style type=""text/css""><!--body th, body td, body p {line-height:1.3;color: #333;font-size: 12px;font-family:""ＭＳ ゴシック"";}body th {padding:5px;border:1px #e3e3e3 solid;border-width:0 0 1px 1px;background:#f5f5f5;font-weight:bold;text-align:center;}body td {padding:5px;border:1px #e3e3e3 solid;border-width:0 0 1px 1px;background:#ffffff;}body table {border:1px #e3e3e3 solid;border-collapse: collapse;border-spacing:0;}.w1 {border:1px solid #666;margin-top:10px;}.d1,.d2 {padding:10px;}.d1 {background:#fff;}.d2 {background:#efe;}--></style></head><body>"

        Dim firstLine As Boolean = True
        Dim cnt As Integer = 0
        Dim names() As String = DataBase.Master.GetTantouNames(ma2, tid)
        Dim tantou_name As String = String.Join(", ", names)

        ' STATUS 1 means finished; any other value, null included, means unfinished.
        Dim stIsFinished As Boolean = CInt(ma1("STATUS", 0)) = 1
        Dim stFinishDate As Date? = ma1("FINISH_DATE", Nothing)
        Dim stFinishDateString As String = _
            If(stIsFinished, "完了", "未")
        ' A finished record with a finish date shows that date as year/month/day hour:minute
        ' followed by 完了. An unfinished record with no date shows only 未.
        If stFinishDate.HasValue Then stFinishDateString = stFinishDate.Value.ToString("yyyy/MM/dd HH:mm") & " " & stFinishDateString

        If IsDate(l) Then
            l = CDate(l).ToString("yyyy/MM/dd")
        Else
            l = ""
        End If

        'キーワードを置換（ヘッダ）
        Dim header As String = "<div><table><tr><th>顧客名</td><td>{0}</td><th>ご担当</td><td>{1}</td></tr><tr><th>概要</td><td colspan=""3"">{2}</td></tr><tr><th>対応分類</td><td>{3}</td><th>担当者</td><td>{4}</td></tr><tr><th>対応期限</td><td>{5}</td><th>完了状態</td><td>{6}</td></tr></table></div><div class=""w1"">"
        ' Every value is HTML-encoded before it goes into the header table, so its text cannot
        ' change the page markup.
        d += String.Format(header, Utility.Format.ToHtmlEncode(cuname), _
            Utility.Format.ToHtmlEncode(os), Utility.Format.ToHtmlEncode(t), _
            Utility.Format.ToHtmlEncode(fid), Utility.Format.ToHtmlEncode(tantou_name), _
            Utility.Format.ToHtmlEncode(l), Utility.Format.ToHtmlEncode(stFinishDateString))

        ' The contact id is placed in the SQL as a number. It is a Long, so only digits and a sign
        ' can appear.
        Dim sql As String = "SELECT * FROM {0} T1 LEFT OUTER JOIN {1} T2 ON T1.WRITER_ID = T2.TANTOU_ID WHERE CONTACT_ID = {2} ORDER BY SDATE DESC"
        sql = String.Format(sql, "T_CONTACT_BODY", "M_TANTOU", cid)
        ma2.ExecuteReader(sql)

        While ma2.Read
            ' Entries come newest first, so the first one read supplies the date and writer shown
            ' in the grid.
            If firstLine Then
                sid = ma2("SDATE", "")
                wid = ma2("TANTOU_NAME", "")
                firstLine = False
            End If

            'キーワードを置換
            Dim date1 As Object = ma2("SDATE", MySetting.MinDate)
            Dim tantou As String = ma2("TANTOU_NAME", "")
            Dim detail As String = ma2("DETAIL", "")

            ' The running index cnt, starting at 0, goes with each entry to the HTML builder.
            d += ComConst.ContactHtml.CreateDetailHtml(cnt, date1, tantou, detail)
            cnt += 1
        End While

        d += "</div></body></html>"


        ' A contact with no body entries keeps empty date and writer cells.
        If IsDate(sid) Then
            sid = CDate(sid).ToString("yyyy/MM/dd(ddd) HH:mm")
        Else
            sid = ""
        End If

        Dim iInd = dgv.Rows.Add( _
            cid, cuid, stIsFinished, sid, cucode, cuname, os, fid, t, d, f, l, tantou_name, wid)
    End Sub

    Private Sub SearchContactFromCustomer()
        Me.dgv.Rows.Clear()

        ' A customer id of zero or less means no customer is selected, and the grid stays empty.
        If Me.usc.SelectionCustomerData.CustomerId <= 0L Then Exit Sub

        Dim cid As Long = Me.usc.SelectionCustomerData.CustomerId
        Dim where As String = "MC.CUSTOMER_ID = " & cid.ToString()
        GetContactList(where)
    End Sub

    ''' <summary>
    ''' Gathers conditions in arrWhere and joins them with AND. The "1 = 1" seed keeps the clause
    ''' valid when nothing else is added. Conditions on body entries (entry date, writer, detail)
    ''' are first turned into a CONTACT_ID IN list, because GetSql reads only head data. Search
    ''' types 2 and 3 always add that list, so contacts with no body entries never appear in them.
    ''' </summary>
    Private Sub SearchContactFromCondition()
        Dim where As String = ""
        Dim arrWhere As New List(Of String)
        Dim param As New Dictionary(Of String, Object)

        arrWhere.Add("1 = 1")

        Select Case True
            Case Me.rdoSearchType1.Checked
                ' Type 1 shows unfinished records only. Optional limit dates cover whole days,
                ' from 00:00:00 on the first day to 23:59:59 on the last.
                where = " STATUS = 0"
                arrWhere.Add(where)

                If Me.dttLimitDate1S.IsDate Then
                    where = " #{0:yyyy/MM/dd} 00:00:00# <= LIMIT_DATE "
                    where = String.Format(where, CDate(Me.dttLimitDate1S.Text))
                    arrWhere.Add(where)
                End If

                If Me.dttLimitDate1E.IsDate Then
                    where = " LIMIT_DATE <= #{0:yyyy/MM/dd} 23:59:59# "
                    where = String.Format(where, CDate(Me.dttLimitDate1E.Text))
                    arrWhere.Add(where)
                End If

            Case Me.rdoSearchType2.Checked
                Dim arrcid As New List(Of String)
                Dim dateStart As Date = MySetting.MinDate
                Dim dateEnd As Date = Date.MaxValue

                Dim sql As String = "SELECT * FROM T_CONTACT_BODY WHERE 1 = 1 "
                If Me.dttSDate1S.IsDate Then
                    ' Each String.Format runs right after its own {0} is appended, so the earlier
                    ' placeholder is already filled when the end date is added.
                    sql += " AND #{0:yyyy/MM/dd} 00:00:00# <= SDATE "
                    sql = String.Format(sql, CDate(Me.dttSDate1S.Text))
                End If
                If Me.dttSDate1E.IsDate Then
                    sql += " AND SDATE <= #{0:yyyy/MM/dd} 23:59:59# "
                    sql = String.Format(sql, CDate(Me.dttSDate1E.Text))
                End If

                Using ma1 As New MDBAssist(MDBAssist.OpenMode.Read)
                    ma1.ExecuteReader(sql)
                    While ma1.Read
                        arrcid.Add(ma1("CONTACT_ID", -1))
                    End While
                End Using

                If 0 < arrcid.Count Then
                    ' Ids from matching entries become a list, such as "CONTACT_ID IN (3, 8)". A
                    ' contact with several matching entries is listed more than once, which does
                    ' not change an IN test.
                    where = String.Format("CONTACT_ID IN ({0})", String.Join(", ", arrcid.ToArray))
                Else
                    ' With no matching entries, "1 = 0" makes the search return no rows instead of
                    ' dropping the filter.
                    where = "1 = 0"
                End If
                arrWhere.Add(where)
            Case Me.rdoSearchType3.Checked
                'コンタクトフォルダIDの条件設定がある場合
                Dim arrcid As New List(Of String)
                Dim dateStart As Date = MySetting.MinDate
                Dim dateEnd As Date = Date.MaxValue

                Dim sql As String = "SELECT * FROM T_CONTACT_BODY WHERE "

                'パラメータを設定
                Dim param1 As New Dictionary(Of String, Object)

                where = "1 = 1"
                If Me.dttSDate2S.IsDate Then
                    where += " AND #{0:yyyy/MM/dd} 00:00:00# <= SDATE "
                    where = String.Format(where, CDate(Me.dttSDate2S.Text))
                End If

                If Me.dttSDate2E.IsDate Then
                    where += " AND SDATE <= #{0:yyyy/MM/dd} 23:59:59# "
                    where = String.Format(where, CDate(Me.dttSDate2E.Text))
                End If

                ' The writer filter applies only when a writer with a positive id is chosen. The
                ' value is compared late-bound.
                If Me.cmbWriter.SelectedValue IsNot Nothing AndAlso 0 < Me.cmbWriter.SelectedValue Then
                    where &= " AND WRITER_ID = " & Me.cmbWriter.SelectedValue
                End If

                If Me.txtsDetail.Text <> "" Then
                    where += " AND DETAIL LIKE @wh_DETAIL"
                    ' param1 belongs to the body-entry query, and param belongs to the head query
                    ' that GetContactList runs later. Each is used only by its own statement.
                    param1("@wh_DETAIL") = "%" & Me.txtsDetail.Text & "%"
                End If

                sql += where
                Using ma1 As New MDBAssist(MDBAssist.OpenMode.Read)
                    ma1.ExecuteReader(sql, param1)
                    While ma1.Read
                        arrcid.Add(ma1("CONTACT_ID", -1))
                    End While
                End Using

                ' Type 3 always adds this list, even with no body conditions. The body query then
                ' returns every entry, so only contacts with body entries appear.
                If 0 < arrcid.Count Then
                    where = String.Format("CONTACT_ID IN ({0})", String.Join(", ", arrcid.ToArray))
                Else
                    where = "1 = 0"
                End If
                arrWhere.Add(where)

                If Me.dttLimitDate2S.IsDate Then
                    where = "#{0:yyyy/MM/dd} 00:00:00# <= LIMIT_DATE"
                    where = String.Format(where, CDate(Me.dttLimitDate2S.Text))
                    arrWhere.Add(where)
                End If

                If Me.dttLimitDate2E.IsDate Then
                    where = "LIMIT_DATE <= #{0:yyyy/MM/dd} 23:59:59#"
                    where = String.Format(where, CDate(Me.dttLimitDate2E.Text))
                    arrWhere.Add(where)
                End If

                ' The staff filter is used only when cmbTantou is visible and holds a positive id.
                ' Wrapping the id in angle brackets makes it match whole: id 12 gives '%<12>%',
                ' which does not match <123>.
                If Me.cmbTantou.Visible AndAlso Me.cmbTantou.SelectedValue IsNot Nothing _
                    AndAlso 0 < Me.cmbTantou.SelectedValue Then
                    where = "TANTOU_ID LIKE '%<{0}>%'"
                    where = String.Format(where, Me.cmbTantou.SelectedValue)
                    arrWhere.Add(where)
                End If

                If Me.cmbContactFolder.SelectedValue IsNot Nothing AndAlso 0 < Me.cmbContactFolder.SelectedValue Then
                    ' The TCH prefix is needed because CONTACT_FOLDER_ID also comes from MCF in
                    ' GetSql's join.
                    where = "TCH.CONTACT_FOLDER_ID = " & Me.cmbContactFolder.SelectedValue.ToString()
                    arrWhere.Add(where)
                End If

                ' The trimmed text is written back to the box, so the user sees what was searched
                ' for.
                Me.txtsOfficialName.Text = txtsOfficialName.Text.Trim
                If Me.txtsOfficialName.Text <> "" Then
                    where = "OFFICIAL_NAME LIKE @wh_OFFICIAL_NAME"
                    arrWhere.Add(where)
                    param("@wh_OFFICIAL_NAME") = "%" & Me.txtsOfficialName.Text & "%"
                End If

                Me.txtsTitle.Text = txtsTitle.Text.Trim
                If Me.txtsTitle.Text <> "" Then
                    where = "TITLE LIKE @wh_TITLE"
                    arrWhere.Add(where)
                    param("@wh_TITLE") = "%" & Me.txtsTitle.Text & "%"
                End If

                ' The status filter applies only when exactly one box is checked. Both checked, or
                ' neither, adds no status condition.
                If Me.chkStatus0.Checked <> Me.chkStatus1.Checked Then
                    If Me.chkStatus0.Checked Then
                        where = "STATUS = 0"
                        arrWhere.Add(where)
                    ElseIf Me.chkStatus1.Checked Then
                        where = "STATUS = 1"
                        arrWhere.Add(where)
                    End If
                End If

        End Select

        where = String.Join(" AND ", arrWhere.ToArray)
        ' With chkLimit checked, at most 100 records are returned. The grid's date sort orders
        ' only the rows returned.
        GetContactList(where, param, If(Me.chkLimit.Checked, 100, 0))
    End Sub

    Private Sub SearchContactFromFolderData()
        Me.dgv.Rows.Clear()

        If Me.tvFolder.SelectedNode Is Nothing Then Exit Sub

        Dim selected_node As TreeNode = Me.tvFolder.SelectedNode

        '選択したノードのフォルダ配下の対応履歴を検索する
        Dim where As String = ""
        ' A node without a Tag lists every contact, while a tagged node lists only contacts in
        ' that folder id.
        If selected_node.Tag Is Nothing Then
            where = "1 = 1"
        Else
            Dim folderId As Integer = selected_node.Tag
            where = "TCH.CONTACT_FOLDER_ID = " & folderId.ToString()
        End If

        ' chkLimitFolder limits a folder listing to 100 records, in the same way chkLimit does for
        ' the condition search.
        GetContactList(where, Nothing, If(Me.chkLimitFolder.Checked, 100, 0))
    End Sub
    Private Sub ClearDetail()
        Me.wb.DocumentText = ""
        Me.ucAttachment.Clear()
    End Sub
    Private Sub ImportCsv()
        Using fm As New DialogImportContactData()
            fm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Collects the selected rows in grid order as entries for DialogContactChangeCustomer. After
    ''' OK, the grid is reloaded with the search of the current page so moved contacts show under
    ''' their new customer.
    ''' </summary>
    Private Sub tsbChangeCustomer_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles tsbChangeCustomer.Click
        'アイテムを抽出
        Dim items As New List(Of DialogContactChangeCustomer.Detail)
        For Each row As DataGridViewRow In dgv.Rows
            If Not row.Selected Then Continue For

            Dim item As New DialogContactChangeCustomer.Detail
            item.ContactId = row.Cells(colContactId.Index).Value
            item.SDate = row.Cells(colSDate.Index).Value
            item.Status = row.Cells(colStatus.Index).Value
            item.CustomerName = row.Cells(colCustomerName.Index).Value
            item.Title = row.Cells(colTitle.Index).Value
            item.ContactFolder = row.Cells(colContactType.Index).Value
            item.LimitDate = row.Cells(colLimitDate.Index).Value
            item.TantouName = row.Cells(colTantouName.Index).Value
            item.WriterName = row.Cells(colWriterName.Index).Value
            items.Add(item)
        Next

        Using fm As New DialogContactChangeCustomer(items)
            If fm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using

        If tc.SelectedIndex = 0 Then
            SearchContactFromCustomer()
        ElseIf tc.SelectedIndex = 1 Then
            btnSearch.PerformClick()
        Else
            Dim selected_node As TreeNode = tvFolder.SelectedNode
            ' Clearing and restoring the tree node forces AfterSelect, which runs the folder
            ' search again.
            tvFolder.SelectedNode = Nothing
            tvFolder.SelectedNode = selected_node
        End If
    End Sub
End Class
