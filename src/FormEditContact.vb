Imports Fensavex.DB
Imports TelreLin.Utility

''' <summary>
''' 対応履歴編集画面。対応(T_CONTACT_HEAD)と、その対応内容(T_CONTACT_BODY)を編集する。
''' Insert with a contact id adds a new entry to that contact.
''' </summary>
Public Class FormEditContact

#Region "メンバー変数"
    ''' <summary>
    ''' Chooses how saving treats the entry. Insert always appends a new content row. Update
    ''' rewrites the row selected in the grid. Delete hides save and offers only deletion of the
    ''' whole contact.
    ''' </summary>
    Private mode As EditMode = EditMode.Insert
    ''' <summary>
    ''' -1 means no customer is chosen. CheckInputData refuses to save while this is zero or below.
    ''' GetData replaces it with the stored customer, and the customer dialog replaces it with the
    ''' user's pick.
    ''' </summary>
    Private customerId As Long = -1
    ''' <summary>
    ''' Zero or below means the head row does not exist yet. Load then skips GetData, and SaveData
    ''' numbers a new head and stores the new id back here, so the content row is written under it.
    ''' </summary>
    Private contactId As Long = -1
    ''' <summary>編集中の対応内容(-1 = 新しい対応内容)</summary>
    Private bodyId As Long = -1
    ''' <summary>
    ''' Kept as one string and passed unchanged to GetTantouNames, the tantou dialog and the
    ''' TANTOU_ID column. "&lt;-1&gt;" is both the starting value and the fallback GetData uses when
    ''' the column is null.
    ''' </summary>
    Private tantouId As String = "<-1>"
    ''' <summary>
    ''' Finished state as loaded. SaveData compares it with the checkbox to decide whether
    ''' FINISH_DATE is rewritten.
    ''' </summary>
    Private wasFinished As Boolean = False
#End Region

#Region "コンストラクタ"
    ''' <param name="mode">編集モード</param>
    ''' <param name="customerId">顧客ID(-1 = 未選択)</param>
    ''' <param name="contactId">対応履歴ID(-1 = 新規の対応)</param>
    Public Sub New(ByVal mode As EditMode, ByVal customerId As Long, ByVal contactId As Long)
        InitializeComponent()

        Me.mode = mode
        Me.customerId = customerId
        Me.contactId = contactId
        ' Escape is routed to the exit button, which closes the form with Cancel.
        Me.EscapeButton = tsbExit
    End Sub
#End Region

#Region "イベント"
    Private Sub FormEditContact_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The combos are filled before any value is assigned. The assignments below, in GetData
        ' and in the grid handler match SelectedValue against existing items.
        DataBase.Master.InitContactFolderComboBox(Me.cmbContactFolder, -1L, "")
        DataBase.Master.InitTantouComboBox(Me.cmbWriter, "")
        ' These are the defaults for a new entry: no folder, the current user as writer and the
        ' current time as start. GetData or a selected content row overwrite them.
        Me.cmbContactFolder.SelectedIndex = -1
        Me.cmbWriter.SelectedValue = User.Current.Id
        Me.dtpSDate.Value = Now

        ' Only an existing contact (positive id) is read back. Otherwise only the customer name is
        ' looked up, and it is empty for -1; the default tantou string is shown as names.
        If 0 < Me.contactId Then
            Me.GetData()
        Else
            Me.SetCustomerName()
            Me.txtTantouNames.Text = String.Join(", ", DataBase.Master.GetTantouNames(Me.tantouId))
        End If

        ' The title text acts as a format string whose placeholder receives the mode word.
        Select Case Me.mode
            Case EditMode.Insert
                Me.Text = String.Format(Me.Text, "追加")
            Case EditMode.Update
                Me.Text = String.Format(Me.Text, "修正")
            Case EditMode.Delete
                Me.Text = String.Format(Me.Text, "削除")
                Me.tsbSave.Visible = False
                Me.tsbDelete.Visible = True
                ' Every control is disabled for Delete mode, and then the form itself is enabled
                ' again so it stays usable.
                ComFunction.DisableControls(Me)
                Me.Enabled = True
        End Select
        ' Reset after all controls are filled, so the loaded values start out as unchanged.
        Me.IsChanged = False
    End Sub

    Private Sub FormEditContact_NeedToSave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.NeedToSave
        ' Answers the base form's save request through the toolbar button, so the same permission
        ' and input checks run.
        Me.tsbSave.PerformClick()
    End Sub

    ''' <summary>
    ''' One handler serves three buttons; sender tells them apart.
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSave.Click, tsbDelete.Click, tsbExit.Click
        If sender Is tsbSave Then
            Me.Save()
        ElseIf sender Is tsbDelete Then
            Me.Delete()
        ElseIf sender Is tsbExit Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnSelectCustomer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectCustomer.Click
        Using dlg As New DialogSelectCustomer
            dlg.MultiSelect = False
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' Only the customer is replaced. tantouId is left as it was, even though it was chosen
            ' under the previous customer.
            Me.customerId = dlg.SelectedCustomerData.CustomerId
            Me.SetCustomerName()
        End Using
    End Sub

    Private Sub btnSelectTantou_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectTantou.Click
        ' The dialog receives the current customer and tantou string. On OK its TantouId replaces
        ' tantouId and the name list is rebuilt.
        Using dlg As New DialogSelectCustomerTantou(Me.customerId, Me.tantouId)
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Me.tantouId = dlg.TantouId
            Me.txtTantouNames.Text = String.Join(", ", DataBase.Master.GetTantouNames(Me.tantouId))
        End Using
    End Sub

    ''' <summary>
    ''' In Update and Delete mode the chosen entry of the thread is shown for editing. In Insert
    ''' mode the thread is only shown, and a new entry is written.
    ''' </summary>
    Private Sub dgvBody_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvBody.SelectionChanged
        ' Insert mode ignores grid selection. The edit fields keep the new entry's values and
        ' bodyId stays -1, so SaveData appends.
        If Me.mode = EditMode.Insert OrElse Me.dgvBody.SelectedRows.Count <= 0 Then Exit Sub
        Dim row As DataGridViewRow = Me.dgvBody.SelectedRows(0)
        ' A row being added is selected before its values are set.
        If row.Cells(colBodyId.Index).Value Is Nothing Then Exit Sub
        ' bodyId set here selects the content row that SaveData updates in Update mode.
        Me.bodyId = CLng(row.Cells(colBodyId.Index).Value)
        Me.dtpSDate.Value = CDate(row.Cells(colBodySDate.Index).Value)
        Me.cmbWriter.SelectedValue = row.Cells(colBodyWriterId.Index).Value
        Me.txtDetail.Text = CStr(row.Cells(colBodyDetail.Index).Value)
    End Sub
#End Region

#Region "内部関数"
    Private Sub SetCustomerName()
        Dim params As New Dictionary(Of String, Object)
        params("@wh_CUSTOMER_ID") = Me.customerId
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' The third argument is the value used when no customer matches, so a -1 customer
            ' shows an empty name.
            Me.txtCustomerName.Text = CStr(ma.ExecuteScalar("SELECT CUSTOMER_NAME FROM M_CUSTOMER WHERE CUSTOMER_ID = @wh_CUSTOMER_ID", params, ""))
        End Using
    End Sub

    ''' <summary>
    ''' 対応履歴と対応内容の取得
    ''' </summary>
    Private Sub GetData()
        Dim params As New Dictionary(Of String, Object)
        params("@wh_CONTACT_ID") = Me.contactId

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' The left join keeps the head even without a matching customer; CUSTOMER_NAME then
            ' falls back to "".
            ma.ExecuteReader("SELECT TCH.*, MC.CUSTOMER_NAME FROM T_CONTACT_HEAD TCH LEFT OUTER JOIN M_CUSTOMER MC ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID WHERE TCH.CONTACT_ID = @wh_CONTACT_ID", params)
            If ma.Read() Then
                Me.customerId = CLng(ma("CUSTOMER_ID", -1))
                Me.txtCustomerName.Text = CStr(ma("CUSTOMER_NAME", ""))
                Me.txtOfficialName.Text = CStr(ma("OFFICIAL_NAME", ""))
                Me.txtTitle.Text = CStr(ma("TITLE", ""))
                Me.cmbContactFolder.SelectedValue = CInt(ma("CONTACT_FOLDER_ID", -1))
                Me.tantouId = CStr(ma("TANTOU_ID", "<-1>"))
                ' LIMIT_DATE is read as text and applied only when IsDate accepts it; otherwise
                ' the limit box keeps its initial state.
                Dim limitDate As String = CStr(ma("LIMIT_DATE", ""))
                If IsDate(limitDate) Then Me.ctbLimitDate.Value = CDate(limitDate)
                ' Only STATUS 1 counts as finished; any other value or null is unfinished.
                Me.wasFinished = (CInt(ma("STATUS", 0)) = 1)
                Me.chkStatus.Checked = Me.wasFinished
                Me.uaAttachment.SetItems(CStr(ma("FILE_PATH", "")))
            End If

            ' This runs even when no head row was read; tantouId then still holds its "<-1>"
            ' default.
            Me.txtTantouNames.Text = String.Join(", ", DataBase.Master.GetTantouNames(ma, Me.tantouId))

            ' 対応内容は新しい順
            ma.ExecuteReader("SELECT TCB.*, MT.TANTOU_NAME FROM T_CONTACT_BODY TCB LEFT OUTER JOIN M_TANTOU MT ON TCB.WRITER_ID = MT.TANTOU_ID WHERE TCB.CONTACT_ID = @wh_CONTACT_ID ORDER BY TCB.SDATE DESC", params)
            Do While ma.Read()
                ' A null SDATE is shown as the current time.
                Dim sdate As Date = CDate(ma("SDATE", Now))
                ' Rows.Add fills cells by position, so these values must follow the grid's column
                ' order. The raw Date and the writer id are kept beside the display text for the
                ' selection handler to read back.
                Me.dgvBody.Rows.Add(ma("BODY_ID", -1), sdate, sdate.ToString("yyyy/MM/dd(ddd) HH:mm"), _
                                    CInt(ma("WRITER_ID", -1)), ma("TANTOU_NAME", ""), ma("DETAIL", ""))
            Loop
        End Using

        ' Adding rows can leave a row selected, so the selection is cleared first. Update and
        ' Delete then select row 0, which the DESC order makes the newest entry, and its values
        ' fill the edit fields through SelectionChanged.
        Me.dgvBody.ClearSelection()
        If 0 < Me.dgvBody.Rows.Count AndAlso Me.mode <> EditMode.Insert Then Me.dgvBody.Rows(0).Selected = True
    End Sub

    Private Function CheckInputData() As Boolean
        Dim msg As String = ""
        ' The title is trimmed in place, so the saved title has no outer spaces. Detail is only
        ' tested trimmed and is saved as typed.
        Me.txtTitle.Text = Me.txtTitle.Text.Trim
        ' Only the first failing check is reported, in the order customer, title, detail, and
        ' focus moves to that field.
        If Me.customerId <= 0 Then
            msg = "顧客が選択されていません。"
            Me.btnSelectCustomer.Focus()
        ElseIf Me.txtTitle.Text = "" Then
            msg = "概要が入力されていません。"
            Me.txtTitle.Focus()
        ElseIf Me.txtDetail.Text.Trim = "" Then
            msg = "対応内容が入力されていません。"
            Me.txtDetail.Focus()
        End If
        If msg = "" Then Return True
        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
        Return False
    End Function

    ''' <summary>
    ''' If the permission check or the input check fails, nothing is written and the form stays
    ''' open.
    ''' </summary>
    Private Sub Save()
        ' DB書込権限チェック
        If DataBase.CheckWritePermission(True) = False Then Exit Sub
        ' 入力チェック
        If Me.CheckInputData() = False Then Exit Sub

        Me.SaveData()

        Me.IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        ' Closing with OK, rather than the Cancel from exit, tells the caller that data changed.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' 対応履歴の書込。新規の対応はCONTACT_ID、新しい対応内容はBODY_IDを最大値+1で採番する。
    ''' </summary>
    Private Sub SaveData()
        ' One timestamp is shared by the head and content LST_UPD_DATE, and by LST_ADD_DATE when
        ' inserting.
        Dim nowd As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim head As New Dictionary(Of String, Object)
        head("CUSTOMER_ID") = Me.customerId
        head("TITLE") = Me.txtTitle.Text
        head("OFFICIAL_NAME") = Me.txtOfficialName.Text
        ' A null SelectedValue, meaning no folder chosen, is stored as -1.
        head("CONTACT_FOLDER_ID") = If(Me.cmbContactFolder.SelectedValue, -1)
        head("TANTOU_ID") = Me.tantouId
        ' CObj gives both branches type Object, so either the yyyy/MM/dd text or DBNull can be
        ' stored.
        head("LIMIT_DATE") = If(Me.ctbLimitDate.IsDate, CObj(CDate(Me.ctbLimitDate.Value).ToString("yyyy/MM/dd")), DBNull.Value)
        head("STATUS") = If(Me.chkStatus.Checked, 1, 0)
        ' An entry already done keeps its finish date.
        If Not (Me.chkStatus.Checked AndAlso Me.wasFinished) Then
            head("FINISH_DATE") = If(Me.chkStatus.Checked, CObj(Now.ToString("yyyy/MM/dd HH:mm:00")), DBNull.Value)
        End If
        head("FILE_PATH") = Me.uaAttachment.GetXmlString()
        head("LST_UPD_DATE") = nowd

        Dim body As New Dictionary(Of String, Object)
        ' Seconds are forced to 00, matching the minute-only picker display.
        body("SDATE") = Me.dtpSDate.Value.ToString("yyyy/MM/dd HH:mm:00")
        body("WRITER_ID") = If(Me.cmbWriter.SelectedValue, -1)
        body("DETAIL") = Me.txtDetail.Text
        body("LST_UPD_DATE") = nowd

        Dim where As New Dictionary(Of String, Object)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            If Me.contactId <= 0 Then
                ' The new head id is the highest existing CONTACT_ID plus one, or 1 for an empty
                ' table. For example, 41 becomes 42. It is stored back before the content insert
                ' below uses it.
                Me.contactId = CLng(ma.ExecuteScalar("CONTACT_ID", "T_CONTACT_HEAD", "", "CONTACT_ID DESC", 0)) + 1
                head("CONTACT_ID") = Me.contactId
                head("LST_ADD_DATE") = nowd
                ma.InsertData("T_CONTACT_HEAD", head, True, False)
            Else
                where("CONTACT_ID") = Me.contactId
                ma.UpdateData("T_CONTACT_HEAD", head, where, True, False)
            End If

            ' BODY_ID is numbered per contact as that contact's highest plus one. Bodies 1, 2 and
            ' 5 give 6; a new contact gets 1.
            If Me.mode = EditMode.Insert OrElse Me.bodyId < 0 Then
                Dim params As New Dictionary(Of String, Object)
                params("@wh_CONTACT_ID") = Me.contactId
                Me.bodyId = CLng(ma.ExecuteScalar("SELECT TOP 1 BODY_ID FROM T_CONTACT_BODY WHERE CONTACT_ID = @wh_CONTACT_ID ORDER BY BODY_ID DESC", params, 0)) + 1
                body("CONTACT_ID") = Me.contactId
                body("BODY_ID") = Me.bodyId
                body("LST_ADD_DATE") = nowd
                ma.InsertData("T_CONTACT_BODY", body, True, False)
            Else
                ' Both keys are set so that only the one content row of this contact is rewritten.
                where("CONTACT_ID") = Me.contactId
                where("BODY_ID") = Me.bodyId
                ma.UpdateData("T_CONTACT_BODY", body, where, True, False)
            End If

            ' The commit is reached only after both the head and content writes have run.
            ma.Commit()
        End Using
    End Sub

    Private Sub Delete()
        ' DB書込権限チェック
        If DataBase.CheckWritePermission(True) = False Then Exit Sub

        Dim msg As String = "現在表示中の対応履歴を削除します。" & vbCrLf _
                          & "この対応履歴の対応内容も全て削除されますが、よろしいですか？"
        ' Only Yes continues. The permission check comes first, so without write permission no
        ' question is asked.
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub

        Me.DeleteData()

        Me.IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub DeleteData()
        Dim where As New Dictionary(Of String, Object)
        where("CONTACT_ID") = Me.contactId
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ' Content rows are removed before their head, both by CONTACT_ID, and are committed
            ' together.
            ma.DeleteData("T_CONTACT_BODY", where, True, False)
            ma.DeleteData("T_CONTACT_HEAD", where, True, False)
            ma.Commit()
        End Using
    End Sub
#End Region

End Class
