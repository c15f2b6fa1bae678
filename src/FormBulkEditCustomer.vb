''' <summary>
''' 顧客一括編集・一括削除画面（選択された顧客の共通項目をまとめて変更する）
''' </summary>
Public Class FormBulkEditCustomer

    ''' <summary>
    ''' Update shows the edit fields; Delete disables them and swaps Save for Delete.
    ''' </summary>
    Private mode As EditMode = EditMode.Update
    Private customers As List(Of CustomerData)
    ''' <summary>選択した担当者（"&lt;1&gt;&lt;3&gt;"の形）</summary>
    Private tantouId As String = "<-1>"

    ''' <param name="mode">編集モード（Update:一括編集 / Delete:一括削除）</param>
    ''' <param name="customers">対象の顧客</param>
    Public Sub New(ByVal mode As EditMode, ByVal customers As List(Of CustomerData))

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        Me.mode = mode
        Me.customers = customers

        ' SpecialItem is reloaded so the captions below use the current names.
        SpecialItem.Reload()
        chkGroup.Text = SpecialItem.Master1 & "："
        chkJob.Text = SpecialItem.Master2 & "："
        DataBase.Master.InitGroupComboBox(cmbGroup, "")
        DataBase.Master.InitJobComboBox(cmbJob, "")

        For Each cd As CustomerData In customers
            lstCustomer.Items.Add(cd.CustomerCode & "　" & cd.CustomerName)
        Next
        lblCount.Text = String.Format("選択された顧客：{0:N0} 件", customers.Count)

        If mode = EditMode.Delete Then
            Me.Text = "顧客一括削除"
            gbItems.Enabled = False
            tsbSave.Visible = False
            tsbDelete.Visible = True
        Else
            Me.Text = "顧客一括編集"
        End If
        ' Syncs each field's Enabled state with its checkbox before the form is shown.
        setEnabled()
    End Sub

    Private Sub setEnabled()
        rdoCustomerType0.Enabled = chkCustomerType.Checked
        rdoCustomerType1.Enabled = chkCustomerType.Checked
        cmbGroup.Enabled = chkGroup.Checked
        cmbJob.Enabled = chkJob.Checked
        btnSelectTantou.Enabled = chkTantou.Checked
    End Sub

    ''' <summary>
    ''' Each edit field is enabled only while its checkbox is checked, and only checked items are
    ''' written by SaveData.
    ''' </summary>
    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles chkCustomerType.CheckedChanged, chkGroup.CheckedChanged, chkJob.CheckedChanged, chkTantou.CheckedChanged
        setEnabled()
    End Sub

    Private Sub btnSelectTantou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectTantou.Click
        Using dlg As New DialogSelectCustomerTantou(-1, tantouId)
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            tantouId = dlg.TantouId
            ' The stored id string is replaced only on OK, and the displayed names are rebuilt
            ' from it.
            txtTantouNames.Text = String.Join(", ", DataBase.Master.GetTantouNames(tantouId))
        End Using
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsbDelete.Click, tsbExit.Click
        Select Case True
            Case sender Is tsbSave
                ' At least one checkbox must be checked, otherwise there is nothing to write.
                If Not (chkCustomerType.Checked OrElse chkGroup.Checked OrElse chkJob.Checked OrElse chkTantou.Checked) Then
                    MsgBox("変更する項目にチェックを付けてください。", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                SaveData()

            Case sender Is tsbDelete
                Dim msg As String = String.Format("選択された {0:N0} 件の顧客を削除します。", customers.Count) & vbCrLf & _
                                    "対応履歴・スケジュール・お知らせ・購買も削除されます。" & vbCrLf & vbCrLf & "よろしいですか？"
                ' The count and the related data to be removed are shown before anything is
                ' deleted.
                If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
                DeleteData()

            Case sender Is tsbExit
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' チェックした項目を選択された全顧客に書き込んで閉じる
    ''' </summary>
    Private Sub SaveData()
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        ' 最新の内容を読み直してから変更する
        Dim targets As New List(Of CustomerData)
        For Each c As CustomerData In customers
            targets.Add(FormEditCustomer.LoadCustomer(c.CustomerId))
        Next

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            For Each cd As CustomerData In targets
                ' Customers whose reloaded CustomerId is negative are skipped and not saved.
                If cd.CustomerId < 0 Then Continue For
                ' Unchecked items keep the reloaded values, so only the checked fields change.
                If chkCustomerType.Checked Then cd.CustomerTypeId = If(rdoCustomerType1.Checked, 1, 0)
                ' With no selection, SelectedValue is Nothing and the id is set to -1.
                If chkGroup.Checked Then cd.GroupId = If(cmbGroup.SelectedValue, -1)
                If chkJob.Checked Then cd.JobId = If(cmbJob.SelectedValue, -1)
                ' Every customer gets the same id string chosen in btnSelectTantou_Click, or
                ' "<-1>" if none was chosen.
                If chkTantou.Checked Then cd.TantouId = tantouId
                cd.Save(ma)
            Next
            ' All customers are saved through one session and committed once after the loop.
            ma.Commit()
        End Using

        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' 選択された全顧客と関連データを削除して閉じる（確認は呼び出し側）
    ''' </summary>
    Public Sub DeleteData()
        ' DeleteData is Public and does no confirmation itself; the confirmation lives in
        ' tsbFunction_Click.
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            For Each cd As CustomerData In customers
                ' Uses the CustomerData objects passed in, without reloading them as SaveData
                ' does.
                cd.Delete(ma)
            Next
            ma.Commit()
        End Using

        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
