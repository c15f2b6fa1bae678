' Builds and refreshes a WinForms TreeView of contact folders from the database, each node
' labelled with a contact count, and moves contacts between folders. GetFolderList rebuilds the
' whole tree: a root "全て" node holding the tray node, then the folders read by MakeNormalNodes.
' AppendPersonalContactFolder later swaps in one customer's personal folders, and
' RefreshFolderName recounts a single node. Every routine depends on the same node conventions:
' root Tag Nothing, tray Tag -1, folder Tag equal to its folder ID, and image index 4 marking
' personal folders. The row-selection helpers at the end pass Shift/Ctrl state and the last
' clicked row back to the caller through ByRef arguments.
Imports System.Windows.Forms
Imports Dsr.DB

Public Class ContactFolder
    ''' <summary>
    ''' フォルダ構成取得・作成.
    ''' </summary>
    ''' <param name="tv">作成するTreeView</param>
    ''' <param name="share_type">フォルダ種別</param>
    ''' <remarks></remarks>
    Public Shared Sub GetFolderList(ByVal tv As System.Windows.Forms.TreeView, _
                                    Optional ByVal share_type As Integer = -1)
        'SQL取得
        Dim sql_normal, sql_corresponding, sql_styture As String
        ' The array is positional, so the three SQL templates must be read back in the order
        ' GetFolderSql returns them.
        Dim sqls() As String = GetFolderSql()
        sql_normal = sqls(0)
        sql_corresponding = sqls(1)
        sql_styture = sqls(2)
        ' "1 = 1" matches every row, so with no customer filter the count queries cover all
        ' contacts.
        Dim share_type_w As String = "1 = 1"
        '件数算出
        Dim cnt As Integer = 0
        ' The tree is cleared and rebuilt rather than merged: key "-2" is the root and key "-1" is
        ' the tray.
        tv.Nodes.Clear()
        '全て、及び通常フォルダ作成
        Dim root As TreeNode = tv.Nodes.Add("-2", "全て", 0, 0)
        '全てのフォルダはタグ無し
        root.Tag = Nothing
        '対応トレイ
        Dim tn_father As TreeNode = root.Nodes.Add("-1", "対応トレイ", 1, 1)
        tn_father.Tag = -1

        ' Only a positive share_type filters by customer; for example, 5 gives "CUSTOMER_ID = 5",
        ' while 0 or the default -1 keeps the match-all clause.
        If 0 < share_type Then share_type_w = "CUSTOMER_ID = " & share_type.ToString()

        ' The template has two holes, so it is filled in two passes. This pass writes the literal
        ' "{0}" back into {0} and puts share_type into {1}; with 5, the outer WHERE becomes
        ' "SHARE_TYPE = -1 OR SHARE_TYPE = 5", and with the default -1 only shared folders are
        ' returned.
        sql_normal = String.Format(sql_normal, "{0}", share_type)
        ' The second pass fills the surviving {0}, the WHERE of the count subquery, with the
        ' customer filter.
        sql_normal = String.Format(sql_normal, share_type_w)
        sql_corresponding = String.Format(sql_corresponding, share_type_w)
        sql_styture = String.Format(sql_styture, share_type_w)

        Using ma As New MDBAssist
            Dim params As New Dictionary(Of String, Object)
            '件数取得
            cnt = ma.ExecuteScalar(sql_corresponding, params)
            root.Text &= String.Format("({0:N0})", cnt)
            cnt = ma.ExecuteScalar(sql_styture, params)
            tn_father.Text &= String.Format("({0:N0})", cnt)
            'Primary Folder取得
            ma.ExecuteReader(sql_normal)
            MakeNormalNodes(ma, root)
        End Using
        root.ExpandAll()
    End Sub

    ''' <summary>
    ''' Returns the folder list, total-count and tray-count templates at indexes 0, 1 and 2; {0} and
    ''' {1} are String.Format holes filled by the caller.
    ''' </summary>
    Private Shared Function GetFolderSql() As String()
        Dim sql_normal, sql_corresponding, sql_styture As String
        ' The LEFT OUTER JOIN keeps folders with no contacts, whose CNT is NULL. VAL orders codes
        ' numerically, so code "10" sorts after "9" instead of after "1".
        sql_normal = _
        "" & vbLf & _
        " SELECT" & vbLf & _
        "   MCF.CONTACT_FOLDER_ID" & vbLf & _
        "  ,CONTACT_FOLDER_CODE" & vbLf & _
        "  ,CONTACT_FOLDER_NAME" & vbLf & _
        "  ,SHARE_TYPE" & vbLf & _
        "  ,CNT" & vbLf & _
        " FROM" & vbLf & _
        "   M_CONTACT_FOLDER MCF" & vbLf & _
        "   LEFT OUTER JOIN" & vbLf & _
        "   ( SELECT" & vbLf & _
        "       CONTACT_FOLDER_ID" & vbLf & _
        "      ,COUNT(CONTACT_ID) AS CNT" & vbLf & _
        "     FROM" & vbLf & _
        "       T_CONTACT_HEAD" & vbLf & _
        "     WHERE" & vbLf & _
        "       {0}" & vbLf & _
        "     GROUP BY" & vbLf & _
        "       CONTACT_FOLDER_ID" & vbLf & _
        "   ) GTC" & vbLf & _
        "   ON MCF.CONTACT_FOLDER_ID = GTC.CONTACT_FOLDER_ID" & vbLf & _
        " WHERE" & vbLf & _
        "   ( SHARE_TYPE = -1" & vbLf & _
        "     OR SHARE_TYPE = {1} )" & vbLf & _
        "   AND ENABLED = 1" & vbLf & _
        " ORDER BY" & vbLf & _
        "   SHARE_TYPE ASC" & vbLf & _
        "  ,VAL(CONTACT_FOLDER_CODE) ASC" & vbLf & _
        " " & vbLf & _
        " "
        sql_corresponding = _
        "" & vbLf & _
        " SELECT" & vbLf & _
        "   COUNT(CONTACT_ID) AS CNT" & vbLf & _
        " FROM" & vbLf & _
        "   T_CONTACT_HEAD" & vbLf & _
        " WHERE" & vbLf & _
        "   {0}" & vbLf & _
        " " & vbLf & _
        " "
        ' Counts contacts that sit in no real folder (ID -1 or NULL); {0} adds the customer
        ' filter.
        sql_styture = _
        "" & vbLf & _
        " SELECT" & vbLf & _
        "   COUNT(CONTACT_ID) AS CNT" & vbLf & _
        " FROM" & vbLf & _
        "   T_CONTACT_HEAD" & vbLf & _
        " WHERE" & vbLf & _
        "   ( CONTACT_FOLDER_ID = -1" & vbLf & _
        "     OR CONTACT_FOLDER_ID IS NULL)" & vbLf & _
        "   AND {0}" & vbLf & _
        " "
        Dim sqls() As String = {sql_normal, sql_corresponding, sql_styture}
        Return sqls
    End Function

    ''' <summary>
    ''' Adds one child of tn_root per reader row, in query order, using the folder ID string as the
    ''' node key.
    ''' </summary>
    Private Shared Sub MakeNormalNodes(ByVal ma As MDBAssist, ByVal tn_root As TreeNode)
        While ma.Read()
            Dim folder_id As Integer = ma("CONTACT_FOLDER_ID", -1)
            Dim folder_name As String = ma("CONTACT_FOLDER_NAME", "")
            Dim share_type As Integer = ma("SHARE_TYPE", -1)
            Dim tn_folder As TreeNode = Nothing
            ' CNT is read with 0 as the default argument, which covers NULL counts from the outer
            ' join; the name then gets a thousands-separated suffix such as "(1,234)".
            Dim cnt As Integer = ma("CNT", 0)
            folder_name &= String.Format("({0:N0})", cnt)
            ' A positive SHARE_TYPE marks a personal folder and gets image 4, which
            ' AppendPersonalContactFolder later searches for. Shared folders use image 2, or 3
            ' when selected.
            If 0 < share_type Then
                'パーソナルフォルダ
                tn_folder = tn_root.Nodes.Add(folder_id.ToString, folder_name, 4, 4)
            Else
                '共通フォルダ
                tn_folder = tn_root.Nodes.Add(folder_id.ToString, folder_name, 2, 3)
            End If

            ' The Tag holds the folder ID that RefreshFolderName and the duplicate check in
            ' AppendPersonalContactFolder rely on.
            tn_folder.Tag = folder_id
        End While
    End Sub

    ''' <summary>
    ''' 個人パーソナルフォルダ追加.
    ''' </summary>
    ''' <param name="tv">TreeView</param>
    ''' <param name="customer_id">個人ID(customer_id)</param>
    ''' <remarks></remarks>
    Public Shared Sub AppendPersonalContactFolder(ByVal tv As TreeView, ByVal customer_id As Integer)
        Dim sql As String = GetPersonalFolderSql()
        ' The customer ID fills SHARE_TYPE = {0}. Because the query also requires 0 < SHARE_TYPE,
        ' a customer_id of 0 or less returns no rows, and the existing personal folders are then
        ' removed.
        sql = String.Format(sql, customer_id)
        Try
            ' BeginUpdate is paired with EndUpdate in the Finally block, so the tree repaints even
            ' on the early Exit Sub or an exception.
            tv.BeginUpdate()
            Dim tn_father As TreeNode = Nothing
            If 0 < tv.Nodes.Count Then
                ' The first top-level node is taken to be the root built by GetFolderList.
                tn_father = tv.Nodes(0)
            Else
                '無い場合たたき台は作る.
                tn_father = tv.Nodes.Add("-2", "全て", 0, 0)
            End If
            Dim first As Boolean = True
            'Primary Folder取得
            Using ma As New MDBAssist()
                ma.ExecuteReader(sql)
                While ma.Read()
                    Dim folder_id As Integer = ma("CONTACT_FOLDER_ID", -1)
                    Dim folder_name As String = ma("CONTACT_FOLDER_NAME", "")
                    Dim share_type As String = ma("SHARE_TYPE", -1)
                    Dim cnt As Integer = ma("CONTACT_COUNT", 0)
                    Dim tn_folder As TreeNode = Nothing
                    folder_name &= String.Format("({0:N0})", cnt)
                    ' Only the first row decides: if its folder is already a child of the root,
                    ' this customer's folders are assumed loaded and nothing changes; otherwise
                    ' all image-4 nodes are removed before the new rows are added.
                    If first Then
                        first = False
                        '既に読み込まれているか探す.
                        Dim existed As Boolean = False
                        For Each node As TreeNode In tn_father.Nodes
                            If node.Tag = folder_id Then
                                existed = True
                                Exit For
                            End If
                        Next
                        '既に追加されている場合は処理しない.
                        If existed Then
                            ' Leaving here still disposes ma and runs EndUpdate.
                            Exit Sub
                        Else
                            'クリア
                            For i As Integer = tn_father.Nodes.Count - 1 To 0 Step -1
                                Dim tn As TreeNode = tn_father.Nodes(i)
                                'パーソナルフォルダ(共通フォルダは確認の為含める)
                                If 4 = tn.ImageIndex Then tn_father.Nodes.RemoveAt(i)
                            Next
                        End If
                    End If
                    ' Personal folders are appended after the shared folders and the tray, always
                    ' with image 4 so a later call can find and replace them.
                    tn_folder = tn_father.Nodes.Add(folder_id.ToString, folder_name, 4, 4)
                    tn_folder.Tag = folder_id
                End While
                ' No row was read, so the loop never cleared anything; previous personal folders
                ' are removed here so the tree does not keep another customer's folders.
                If first Then
                    'クリア
                    For i As Integer = tn_father.Nodes.Count - 1 To 0 Step -1
                        Dim tn As TreeNode = tn_father.Nodes(i)
                        'パーソナルフォルダ(共通フォルダは確認の為含める)
                        If 4 = tn.ImageIndex Then tn_father.Nodes.RemoveAt(i)
                    Next
                End If
            End Using
            tn_father.ExpandAll()
        Catch ex As Exception
            If ex Is Nothing Then
            Else
                ' Any caught exception is rethrown unchanged after Finally ends the update.
                Throw
            End If
        Finally
            tv.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the GetFolderList query, the count subquery has no customer filter, so each personal
    ''' folder's count covers all of its contacts.
    ''' </summary>
    Private Shared Function GetPersonalFolderSql() As String
        Dim sql_normal As String = _
        "" & vbLf & _
        " SELECT" & vbLf & _
        "   MCF.CONTACT_FOLDER_ID" & vbLf & _
        "  ,CONTACT_FOLDER_CODE" & vbLf & _
        "  ,CONTACT_FOLDER_NAME" & vbLf & _
        "  ,SHARE_TYPE" & vbLf & _
        "  ,CONTACT_COUNT" & vbLf & _
        " FROM" & vbLf & _
        "   M_CONTACT_FOLDER MCF" & vbLf & _
        "   LEFT OUTER JOIN" & vbLf & _
        "   ( SELECT" & vbLf & _
        "       CONTACT_FOLDER_ID" & vbLf & _
        "      ,COUNT(CONTACT_ID) AS CONTACT_COUNT" & vbLf & _
        "     FROM" & vbLf & _
        "       T_CONTACT_HEAD" & vbLf & _
        "     GROUP BY" & vbLf & _
        "       CONTACT_FOLDER_ID" & vbLf & _
        "   ) GTC" & vbLf & _
        "   ON MCF.CONTACT_FOLDER_ID = GTC.CONTACT_FOLDER_ID" & vbLf & _
        " WHERE" & vbLf & _
        "   SHARE_TYPE = {0}" & vbLf & _
        "   AND 0 < SHARE_TYPE" & vbLf & _
        "   AND ENABLED = 1" & vbLf & _
        " ORDER BY" & vbLf & _
        "   SHARE_TYPE ASC" & vbLf & _
        "  ,VAL(CONTACT_FOLDER_CODE) ASC" & vbLf & _
        " " & vbLf & _
        " "
        Return sql_normal
    End Function

    ''' <summary>
    ''' フォルダ名更新.
    ''' </summary>
    ''' <param name="ma">MDBAssist</param>
    ''' <param name="tn">更新対象TreeNode</param>
    ''' <param name="share_type">個人ID</param>
    ''' <remarks></remarks>
    Public Shared Sub RefreshFolderName( _
                                      ByVal ma As MDBAssist _
                                    , ByVal tn As System.Windows.Forms.TreeNode _
                                    , Optional ByVal share_type As Integer = -1)
        ' The node's Tag chooses the query: Nothing means the root, a negative value means the
        ' tray, and anything else is a folder ID.
        If tn Is Nothing Then Exit Sub
        'SQL取得
        Dim sql As String = ""
        Dim share_type_w As String = "1 = 1"
        Dim folder_name As String = ""
        Dim cnt As Integer = 0
        Dim params As New Dictionary(Of String, Object)
        If 0 < share_type Then share_type_w = "CUSTOMER_ID = " & share_type.ToString
        If tn.Tag Is Nothing Then
            '全て
            sql = GetRefreshSql(0)
            sql = String.Format(sql, share_type_w)
            cnt = ma.ExecuteScalar(sql, params)
            folder_name = String.Format("全て({0})", cnt)
            tn.Text = folder_name
        ElseIf CLng(tn.Tag) < 0 Then
            '対応トレイ
            sql = GetRefreshSql(1)
            sql = String.Format(sql, share_type_w)
            cnt = ma.ExecuteScalar(sql, params)
            folder_name = String.Format("対応トレイ({0})", cnt)
            tn.Text = folder_name
        Else
            'Primary Folder取得
            sql = GetRefreshSql(2)
            sql = String.Format(sql, share_type_w)
            ' The folder ID is passed as a parameter rather than formatted into the SQL; only the
            ' customer filter goes in through String.Format.
            params("@wh_CONTACT_FOLDER_ID") = tn.Tag
            ma.ExecuteReader(sql, params)
            ' If the folder is disabled or missing, no row is read and the node text stays
            ' unchanged.
            While ma.Read()
                folder_name = ma("CONTACT_FOLDER_NAME", "")
                cnt = ma("CNT", 0)
                folder_name &= String.Format("({0})", cnt)
                tn.Text = folder_name
            End While
        End If
    End Sub

    ''' <summary>
    ''' フォルダ名更新.
    ''' </summary>
    ''' <param name="tn">更新対象TreeNode</param>
    ''' <param name="share_type">個人ID</param>
    ''' <remarks></remarks>
    Public Shared Sub RefreshFolderName(ByVal tn As System.Windows.Forms.TreeNode, _
                               Optional ByVal share_type As Integer = -1)
        ' A convenience overload for a single node: it opens its own MDBAssist, while the other
        ' overload lets callers refresh several nodes on one connection.
        Using ma As New MDBAssist()
            RefreshFolderName(ma, tn, share_type)
        End Using
    End Sub

    ''' <summary>
    ''' Index 0 counts all contacts, 1 counts tray contacts, and 2 reads one enabled folder with its
    ''' count. Any other index returns an empty string.
    ''' </summary>
    Private Shared Function GetRefreshSql(ByVal i As Integer) As String
        Dim sql As String = ""
        Select Case i
            Case 0
                sql = _
                "" & vbLf & _
                " SELECT" & vbLf & _
                "   COUNT(CONTACT_ID) AS CNT" & vbLf & _
                " FROM" & vbLf & _
                "   T_CONTACT_HEAD" & vbLf & _
                " WHERE" & vbLf & _
                "   {0}" & vbLf & _
                " "
            Case 1
                sql = _
                "" & vbLf & _
                " SELECT" & vbLf & _
                "   COUNT(CONTACT_ID) AS CNT" & vbLf & _
                " FROM" & vbLf & _
                "   T_CONTACT_HEAD" & vbLf & _
                " WHERE" & vbLf & _
                "   ( CONTACT_FOLDER_ID = -1" & vbLf & _
                "     OR CONTACT_FOLDER_ID IS NULL)" & vbLf & _
                "   AND {0}" & vbLf & _
                " "
            Case 2
                sql = _
                "" & vbLf & _
                " SELECT" & vbLf & _
                "   MCF.CONTACT_FOLDER_ID" & vbLf & _
                "  ,CONTACT_FOLDER_CODE" & vbLf & _
                "  ,CONTACT_FOLDER_NAME" & vbLf & _
                "  ,SHARE_TYPE" & vbLf & _
                "  ,CNT" & vbLf & _
                " FROM" & vbLf & _
                "   M_CONTACT_FOLDER MCF" & vbLf & _
                "   LEFT OUTER JOIN" & vbLf & _
                "   ( SELECT" & vbLf & _
                "       CONTACT_FOLDER_ID" & vbLf & _
                "      ,COUNT(CONTACT_ID) AS CNT" & vbLf & _
                "     FROM" & vbLf & _
                "       T_CONTACT_HEAD" & vbLf & _
                "     WHERE" & vbLf & _
                "       {0}" & vbLf & _
                "     GROUP BY" & vbLf & _
                "       CONTACT_FOLDER_ID" & vbLf & _
                "   ) GTC" & vbLf & _
                "   ON MCF.CONTACT_FOLDER_ID = GTC.CONTACT_FOLDER_ID" & vbLf & _
                " WHERE" & vbLf & _
                "   MCF.CONTACT_FOLDER_ID = @wh_CONTACT_FOLDER_ID" & vbLf & _
                "   AND MCF.ENABLED = 1" & vbLf & _
                " " & vbLf & _
                " "
        End Select
        Return sql
    End Function

    ''' <summary>
    ''' フォルダIDを変更する.
    ''' </summary>
    ''' <param name="to_folder_id">変更先フォルダID</param>
    ''' <param name="selected_rows">選択行</param>
    ''' <param name="column_index">CONTACT_IDカラムインデックス</param>
    ''' <remarks></remarks>
    Public Shared Sub ChangeContactFolderId(ByVal to_folder_id As Integer, _
                                     ByVal selected_rows As DataGridViewSelectedRowCollection, _
                                     ByVal column_index As Integer)
        Dim head_params As New Dictionary(Of String, Object)
        Dim where_params As New Dictionary(Of String, Object)
        'head
        head_params("CONTACT_FOLDER_ID") = to_folder_id
        'where
        Using ma As New MDBAssist(MDBAssist.OpenMode.UPDATABLE)
            For Each dgvr As DataGridViewRow In selected_rows
                ' where_params is reused, and each row overwrites its CONTACT_ID with the value in
                ' column column_index.
                where_params("CONTACT_ID") = dgvr.Cells(column_index).Value
                ma.UpdateData("T_CONTACT_HEAD", head_params, where_params, True)
            Next
            ma.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' フォルダIDを変更する.
    ''' </summary>
    ''' <param name="to_folder_id">変更先フォルダID</param>
    ''' <param name="selected_rows">選択行</param>
    ''' <param name="column_index">CONTACT_IDカラムインデックス</param>
    ''' <remarks></remarks>
    Public Shared Sub ChangeContactFolderId(ByVal to_folder_id As Integer, _
                                     ByVal selected_rows() As DataGridViewRow, _
                                     ByVal column_index As Integer)
        Dim head_params As New Dictionary(Of String, Object)
        Dim where_params As New Dictionary(Of String, Object)
        'head
        head_params("CONTACT_FOLDER_ID") = to_folder_id
        'where
        Using ma As New MDBAssist(MDBAssist.OpenMode.UPDATABLE)
            For Each dgvr As DataGridViewRow In selected_rows
                where_params("CONTACT_ID") = dgvr.Cells(column_index).Value
                ma.UpdateData("T_CONTACT_HEAD", head_params, where_params, True)
            Next
            ma.Commit()
        End Using
    End Sub

#Region "マウス処理"
    ''' <summary>
    ''' KeyDown時のマウス処理.
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">KeyEventArgs</param>
    ''' <param name="shift">Shift押下フラグ</param>
    ''' <param name="ctrl">Ctrl押下フラグ</param>
    ''' <remarks>
    ''' 処理はDataGridView_CellMouseDownに移管
    ''' </remarks>
    Public Shared Sub DataGridView_KeyDown( _
                          ByVal sender As Object _
                        , ByVal e As System.Windows.Forms.KeyEventArgs _
                        , ByRef shift As Boolean _
                        , ByRef ctrl As Boolean)
        ' The modifier state goes back to the caller through the ByRef flags.
        shift = e.Shift
        ctrl = e.Control
    End Sub

    ''' <summary>
    ''' KeyUp時のマウス処理.
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">KeyEventArgs</param>
    ''' <param name="shift">Shift押下フラグ</param>
    ''' <param name="ctrl">Ctrl押下フラグ</param>
    ''' <remarks></remarks>
    Public Shared Sub DataGridView_KeyUp( _
                          ByVal sender As Object _
                        , ByVal e As System.Windows.Forms.KeyEventArgs _
                        , ByRef shift As Boolean _
                        , ByRef ctrl As Boolean)
        ' Any key release clears both flags, whichever key was released.
        shift = False
        ctrl = False
    End Sub

    ''' <summary>
    ''' マウスクリック時の選択処理.
    ''' </summary>
    ''' <param name="sender">DataGridView</param>
    ''' <param name="e">MouseEventArgs</param>
    ''' <remarks></remarks>
    Public Shared Sub DataGridView_CellMouseDown( _
                                      ByVal sender As Object _
                                    , ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs _
                                    , ByVal ctrl As Boolean _
                                    , ByVal shift As Boolean _
                                    , ByRef last As Integer)
        ' A click on the header row (index -1) is ignored, and last keeps its old value.
        If e.RowIndex < 0 Then Exit Sub

        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        dgv.SuspendLayout()
        ' Modifiers are read from Control.ModifierKeys at click time, not from the ctrl and shift
        ' arguments. With Shift held, no selection is changed here.
        If Not ((Control.ModifierKeys And Keys.Shift) = Keys.Shift) Then
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                dgv.Rows(e.RowIndex).Selected = Not dgv.Rows(e.RowIndex).Selected
            Else
                ' A plain click on an already selected row keeps the whole multi-row selection; a
                ' plain click on an unselected row clears every row first and then selects it.
                If dgv.Rows(e.RowIndex).Selected = False Then
                    For Each dgvr As DataGridViewRow In dgv.Rows
                        dgvr.Selected = False
                    Next
                End If
                dgv.Rows(e.RowIndex).Selected = True
            End If
        End If
        dgv.ResumeLayout()

        ' The clicked row index is returned through last.
        last = e.RowIndex
    End Sub

#End Region


End Class
