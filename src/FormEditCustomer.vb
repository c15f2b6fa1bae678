Imports TelreLin.Utility

''' <summary>
''' 顧客情報画面（基本情報・その他・関係者・対応履歴・購買・スケジュール・お知らせ・サマリー）
''' </summary>
Public Class FormEditCustomer

    ''' <summary>
    ''' Decides the mode title, whether a new code is taken, what is read on load, and whether
    ''' record buttons can show.
    ''' </summary>
    Private mode As EditMode = EditMode.Update
    ''' <summary>
    ''' One CustomerData instance is shared by every tab control. Save, Delete and printing all work
    ''' on it.
    ''' </summary>
    Private _customer As CustomerData = Nothing
    ''' <summary>記録タブで追加・修正・削除を行った</summary>
    Private recordChanged As Boolean = False

    ''' <param name="mode">編集モード</param>
    ''' <param name="customerId">顧客ID（追加時は-1、コピー元を指定するとその複製から作成）</param>
    Public Sub New(ByVal mode As EditMode, ByVal customerId As Long)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        Me.mode = mode
        ' A negative id starts a blank customer. LoadCustomer also returns a blank one when the id
        ' is not found.
        _customer = If(customerId < 0, New CustomerData(), LoadCustomer(customerId))
        ' Insert with an existing id is a copy: the loaded data is cloned and given id -1 and the
        ' current time as RegistDate.
        If mode = EditMode.Insert AndAlso 0 <= customerId Then
            ' コピーして新規作成：IDと登録日は新しいものにする
            _customer = _customer.Clone()
            _customer.CustomerId = -1
            _customer.RegistDate = Now
        End If

        ' Owner form and customer are assigned to the controls before any Initialize call. Only
        ' basic and other are reloaded here; the record tabs wait for Load, and the summary for
        ' its own tab.
        ucBasic.OwnerForm = Me
        ucContact.OwnerForm = Me
        ucSales.OwnerForm = Me
        ucSchedule.OwnerForm = Me
        ucEvent.OwnerForm = Me
        ucBasic.Customer = _customer
        ucOther.Customer = _customer
        ucOfficial.Customer = _customer
        ucContact.Customer = _customer
        ucSales.Customer = _customer
        ucSchedule.Customer = _customer
        ucEvent.Customer = _customer
        ucSummary.Customer = _customer

        ucBasic.Initialize()
        ucOther.Initialize()
        ucOfficial.Initialize()
        ucContact.Initialize()
        ucSales.Initialize()
        ucSchedule.Initialize()
        ucEvent.Initialize()
        ucSummary.Initialize()

        ucBasic.Reload()
        ucOther.Reload()

        Select Case mode
            Case EditMode.Insert
                Me.Text = String.Format(Me.Text, "追加")
                ' Only a new customer asks for a new code. Printing is hidden because nothing has
                ' been saved yet.
                ucBasic.GetNewCode()
                tsbPrint.Visible = False
            Case EditMode.Update
                Me.Text = String.Format(Me.Text, "修正")
            Case EditMode.Delete
                Me.Text = String.Format(Me.Text, "削除")
                tsbSave.Visible = False
                tsbDelete.Visible = True
                ' In Delete mode only the basic and other tabs are disabled; the record tabs stay
                ' as they were.
                ucBasic.Enabled = False
                ucOther.Enabled = False
        End Select

        ' Run now for the starting tab and again on every tab change.
        setRecordButtons()
        Me.IsChanged = False
    End Sub

    ''' <summary>表示するタブ</summary>
    Public Property SelectedTabIndex() As CustomerTabIndex
        Get
            ' The tab index and CustomerTabIndex convert by integer value, so the enum order must
            ' match the tab order. Setting a different index raises SelectedIndexChanged.
            Return CType(tc.SelectedIndex, CustomerTabIndex)
        End Get
        Set(ByVal value As CustomerTabIndex)
            tc.SelectedIndex = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' 顧客一覧と同じSQLで1件読み込む（無い場合は空の顧客）
    ''' </summary>
    Friend Shared Function LoadCustomer(ByVal customerId As Long) As CustomerData
        Dim cd As CustomerData = Nothing
        ' The format placeholders receive "", MySetting.MinDate and Date.MaxValue, and the id
        ' filter is appended with AND, so the shared query text must end in a condition.
        Dim sql As String = String.Format(CustomerData.GetSql(), "", MySetting.MinDate, Date.MaxValue)
        sql &= " AND MC.CUSTOMER_ID = @wh_CUSTOMER_ID"
        Dim param As New Dictionary(Of String, Object)
        param("@wh_CUSTOMER_ID") = customerId
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ma.ExecuteReader(sql, param)
            If ma.Read() Then cd = New CustomerData(ma)
            ' Completion runs only when a row was read.
            If cd IsNot Nothing Then cd.Completion(ma)
        End Using
        ' Never returns Nothing; a missing customer yields a blank one.
        Return If(cd, New CustomerData())
    End Function

    Private Sub reloadRecordTabs()
        ucOfficial.Reload()
        ucContact.Reload()
        ucSales.Reload()
        ucSchedule.Reload()
        ucEvent.Reload()
        ucSummary.Reload()
    End Sub

    ''' <summary>
    ''' 記録タブ（対応履歴・購買・スケジュール・お知らせ）のときだけ追加・修正・削除を出す
    ''' </summary>
    Private Sub setRecordButtons()
        Dim visible As Boolean = False
        ' Buttons show only in Update mode and on one of the four record tabs; tss1 follows the
        ' same flag.
        If mode = EditMode.Update Then
            Select Case SelectedTabIndex
                Case CustomerTabIndex.Contact, CustomerTabIndex.Sales, CustomerTabIndex.Schedule, CustomerTabIndex.Event
                    visible = True
            End Select
        End If
        tsbInsertData.Visible = visible
        tsbUpdateData.Visible = visible
        tsbDeleteData.Visible = visible
        tss1.Visible = visible
    End Sub

    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        ' Runs on every tab change so that buttons match the tab.
        setRecordButtons()
        ' サマリーは表示中の分類だけを検索するので、タブが表示されてから読み込む
        If SelectedTabIndex = CustomerTabIndex.Summary AndAlso mode <> EditMode.Insert Then ucSummary.Reload()
    End Sub

    Private Sub FormEditCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' 記録タブは画面ができてから読み込む（新規の顧客には記録がない）
        If mode <> EditMode.Insert Then reloadRecordTabs()
    End Sub

    Private Sub FormEditCustomer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is reset only on the basic tab, and not in Delete mode where those controls are
        ' disabled. The tab handler is then called directly, so buttons and summary match the
        ' first tab, including one set through SelectedTabIndex before showing.
        If SelectedTabIndex = CustomerTabIndex.Basic AndAlso mode <> EditMode.Delete Then ucBasic.ResetFocus()
        tc_SelectedIndexChanged(tc, e)
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tsbSave.Click, tsbDelete.Click, tsbExit.Click, tsbPrint.Click
        ' Select Case True takes the first Case whose comparison with sender is True.
        Select Case True
            Case sender Is tsbSave
                SaveData()

            Case sender Is tsbDelete
                Dim msg As String = "現在表示中の顧客を削除します。" & vbCrLf & _
                                    "対応履歴・スケジュール・お知らせ・購買も削除されます。" & vbCrLf & vbCrLf & "よろしいですか？"
                ' DeleteData has no question of its own, so this confirmation is the only one.
                If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
                DeleteData()

            Case sender Is tsbPrint
                ' Both the report and the print dialog are disposed when the dialog closes.
                Using rpt As New rptCustomerDetail(_customer)
                    Using dlg As New DialogPrint("顧客情報", rpt, False)
                        dlg.ShowDialog(Me)
                    End Using
                End Using

            Case sender Is tsbExit
                ' 記録タブで変更があれば一覧を再読込させる
                Me.DialogResult = If(recordChanged, DialogResult.OK, DialogResult.Cancel)
                Me.Close()
        End Select
    End Sub

    Private Sub tsbRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tsbInsertData.Click, tsbUpdateData.Click, tsbDeleteData.Click
        ' Tabs other than the four record tabs leave before recordChanged is set. On the others
        ' recordChanged is set after any call, whatever the called control did.
        Select Case SelectedTabIndex
            Case CustomerTabIndex.Contact
                If sender Is tsbInsertData Then ucContact.InsertData()
                If sender Is tsbUpdateData Then ucContact.UpdateData()
                If sender Is tsbDeleteData Then ucContact.DeleteData()
            Case CustomerTabIndex.Sales
                If sender Is tsbInsertData Then ucSales.InsertData()
                If sender Is tsbUpdateData Then ucSales.UpdateData()
                If sender Is tsbDeleteData Then ucSales.DeleteData()
            Case CustomerTabIndex.Schedule
                If sender Is tsbInsertData Then ucSchedule.InsertData()
                If sender Is tsbUpdateData Then ucSchedule.UpdateData()
                If sender Is tsbDeleteData Then ucSchedule.DeleteData()
            Case CustomerTabIndex.Event
                If sender Is tsbInsertData Then ucEvent.InsertData()
                If sender Is tsbUpdateData Then ucEvent.UpdateData()
                If sender Is tsbDeleteData Then ucEvent.DeleteData()
            Case Else
                Exit Sub
        End Select
        recordChanged = True
        ' The summary is reloaded after each record action so that it matches the changed records.
        ucSummary.Reload()
    End Sub

    ''' <summary>
    ''' 関係者タブのリンク先顧客を開く（この画面は閉じ、一覧画面が次に表示する）
    ''' </summary>
    Private Sub ucOfficial_OfficialJumpClicked(ByVal sender As Object, ByVal e As ucCustomerOfficial.OfficialJumpEventArgs) Handles ucOfficial.OfficialJumpClicked
        ' The new form opens on the Official tab, and this form closes with OK.
        MoveForm.List.Add(New FormEditCustomer(EditMode.Update, e.CustomerId) With {.SelectedTabIndex = CustomerTabIndex.Official})
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' 入力チェック後、基本情報・その他を保存して閉じる
    ''' </summary>
    Private Function SaveData() As Boolean
        ' The permission check comes first. Only ucBasic is validated; on failure the basic tab is
        ' shown and its error field focused.
        If Not DataBase.CheckWritePermission(True) Then Return False
        If Not ucBasic.Check() Then
            SelectedTabIndex = CustomerTabIndex.Basic
            ucBasic.ErrorFocus()
            Return False
        End If

        ' The two tab controls save before _customer.Save() runs.
        ucBasic.Save()
        ucOther.Save()
        _customer.Save()

        Me.IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Return True
    End Function

    ''' <summary>
    ''' 顧客と関連データを削除して閉じる（確認は呼び出し側）
    ''' </summary>
    Public Sub DeleteData()
        ' Public and without confirmation; callers must ask first, as the delete button does.
        If Not DataBase.CheckWritePermission(True) Then Exit Sub
        _customer.Delete()

        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
