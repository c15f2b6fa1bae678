''' <summary>
''' A user control that lists attachments, loading them from an XML string with SetItems and writing
''' them back with GetXmlString through the Utility.Attachment helpers. Dropping files, the Delete
''' key, the Remove menu item and label edits each raise ItemChanged, but only when the item count
''' or a label actually changes. ReadOnly turns dropping, removal and renaming on or off. The
''' drag-and-drop hint label shows only while the control is editable and empty. Click handling
''' passes the shared mb, prevSelectedItem and isEditing fields to RenameListViewItem, and the
''' mouse, selection and F2 handlers keep those fields up to date.
''' </summary>
Public Class ucAttachment

#Region "Member"
    ''' <summary>
    ''' Last mouse button pressed, set on MouseDown and passed to RenameListViewItem on the next
    ''' click.
    ''' </summary>
    Private mb As MouseButtons = MouseButtons.Left
    ''' <summary>
    ''' Cleared on a non-left press or when the selection becomes empty; otherwise it is only handed
    ''' to RenameListViewItem.
    ''' </summary>
    Private prevSelectedItem As ListViewItem = Nothing
    ''' <summary>
    ''' Toggled by F2 and passed to RenameListViewItem on click.
    ''' </summary>
    Private isEditing As Boolean = False
#End Region

#Region "Event"
    Public Event ItemChanged As EventHandler
#End Region

#Region "Propery"
    Dim _readOnly As Boolean = False
    Public Property [ReadOnly]() As Boolean
        Get
            Return _readOnly
        End Get
        Set(ByVal value As Boolean)
            _readOnly = value
            Me.lv.AllowDrop = Not value
            tsmiRemove.Enabled = Not value
            tsmiRename.Enabled = Not value
            lv.LabelEdit = Not value
            ' Example: with ReadOnly False and 0 items the hint is shown; with 1 item, or when
            ' read-only, it is hidden.
            lblDragAndDrop.Visible = Not value AndAlso lv.Items.Count <= 0
        End Set
    End Property
#End Region

#Region "Method"

    Public Sub SetItems(ByVal xml_string As String)
        ' An empty string loads nothing and leaves the current items and the hint label untouched.
        If xml_string <> "" Then
            Dim fis As Utility.Attachment.FileInfo() = Utility.Attachment.GetFileInfos(xml_string)
            Utility.Attachment.SetItemToListView(fis, lv, ils, ill, False, Nothing)
            lblDragAndDrop.Visible = (lv.Items.Count <= 0)
        End If
    End Sub

    Public Function GetXmlString() As String
        Dim xml_string As String = Utility.Attachment.GetXMLFromListView(lv)
        Return xml_string
    End Function

    Public Sub Clear()
        lv.Items.Clear()
        ' Matches the ReadOnly setter: an empty list shows the hint only when editable.
        lblDragAndDrop.Visible = Not Me.ReadOnly
        ils.Images.Clear()
        ill.Images.Clear()
    End Sub

    ''' <summary>
    ''' Only the ill image list's size changes; ils keeps its own size.
    ''' </summary>
    Public Property IconSize() As Size
        Get
            Return ill.ImageSize
        End Get
        Set(ByVal value As Size)
            ill.ImageSize = value
        End Set
    End Property

#End Region

#Region "Eventhandler"

    Private Sub lv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv.KeyDown
        ' Each case is tested in order and the first true one runs, so Ctrl+Delete takes the
        ' Delete branch, not Ctrl+A.
        Select Case True
            Case e.KeyCode = Keys.Delete
                If Me.ReadOnly Then Exit Select
                ' The count before and after removal means ItemChanged fires only if something was
                ' actually removed.
                Dim cnt As Integer = lv.Items.Count
                Utility.Attachment.RemoveLink(lv, lblDragAndDrop)
                If cnt <> lv.Items.Count Then
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If

            Case e.KeyCode = Keys.Enter
                Utility.Attachment.OpenLink(lv)

            ' Select-all is allowed even when the control is read-only.
            Case e.Control AndAlso e.KeyCode = Keys.A
                For Each item As ListViewItem In lv.Items
                    item.Selected = True
                Next

            Case e.KeyCode = Keys.F2
                ' 名称変更
                If Me.ReadOnly Then Exit Select
                If Not (0 < lv.SelectedItems.Count) Then
                    Exit Select
                End If
                ' F2 alternates: the first press starts editing, the next one only resets the flag
                ' without starting an edit.
                If Not isEditing Then
                    lv.SelectedItems(0).BeginEdit()
                    isEditing = True
                Else
                    isEditing = False
                End If
        End Select


    End Sub

    ' クリック
    Private Sub lv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.Click
        Utility.Attachment.RenameListViewItem(lv, prevSelectedItem, mb, isEditing)
    End Sub

    ' マウスボタンが押されたときの動作
    Private Sub lv_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv.MouseDown
        mb = e.Button
        ' Any non-left press forgets the remembered item.
        If e.Button <> MouseButtons.Left Then
            prevSelectedItem = Nothing
        End If
    End Sub

    ' 選択されているアイテムの変更時
    Private Sub lv_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lv.ItemSelectionChanged
        If lv.SelectedItems.Count <= 0 Then
            prevSelectedItem = Nothing
        End If
    End Sub

    Private Sub lv_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lv.DragDrop
        Dim cnt As Integer = lv.Items.Count
        ' Effect is set to Copy only after CheckDragEnter passes, and the FileDrop data is read
        ' here as an array of paths.
        Dim s() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        Utility.Attachment.SetItemToListView(s, lv, ils, ill, False, lblDragAndDrop)
        If cnt <> lv.Items.Count Then
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If

        ' Counted on every drop, even when no items were added.
        Utility.Limitter.CountOpenWindow(WindowTypes.DropItemCount)
    End Sub

    Private Sub lv_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lv.DragEnter
        If Not Utility.Attachment.CheckDragEnter(e) Then Exit Sub
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        Utility.Attachment.OpenLink(lv)
    End Sub

    Private Sub tsmiOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiOpen.Click
        Utility.Attachment.OpenLink(lv)
    End Sub

    Private Sub tsmiRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiRemove.Click
        Dim cnt As Integer = lv.Items.Count
        Utility.Attachment.RemoveLink(lv, lblDragAndDrop)
        If cnt <> lv.Items.Count Then
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub tsmiRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiRename.Click
        If 0 < lv.SelectedItems.Count Then
            ' Needs no ReadOnly check, because the setter disables this menu item; isEditing is
            ' not touched here.
            lv.SelectedItems(0).BeginEdit()
        End If
    End Sub

    Private Sub tsmiViewList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiViewList.Click, tsmiViewIcon.Click
        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The View List and View Icon items share this handler, and the boolean is True when the
        ' clicked item's Tag equals 0.
        Utility.Attachment.SwitchListViewMode(lv, tsmi.Tag = 0, tsmiViewList, tsmiViewIcon)
    End Sub

    Private prevValue As String = ""
    Private Sub lv_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lv.BeforeLabelEdit
        ' Saved so AfterLabelEdit can tell whether the text really changed.
        prevValue = lv.Items(e.Item).Text
    End Sub

    Private Sub lv_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lv.AfterLabelEdit
        ' A cancelled edit gives no label, and a label empty both before and after the edit has
        ' nothing to report.
        If e.Label Is Nothing Then Exit Sub
        If String.IsNullOrEmpty(prevValue) AndAlso String.IsNullOrEmpty(e.Label) Then Exit Sub

        ' Both sides non-empty: raise only on a difference under the case-sensitive String.Equals,
        ' so "a.txt" to "A.txt" raises but "a.txt" to "a.txt" does not. One side empty and the
        ' other not: always raise.
        If Not String.IsNullOrEmpty(prevValue) AndAlso Not String.IsNullOrEmpty(e.Label) Then
            If Not prevValue.Equals(e.Label) Then
                RaiseEvent ItemChanged(Me, EventArgs.Empty)
            End If
        Else
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If
    End Sub

#End Region


End Class
