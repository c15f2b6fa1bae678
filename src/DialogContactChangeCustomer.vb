Imports Fensavex.DB

''' <summary>
''' 対応履歴の顧客変更。選択された対応履歴を、別の顧客へ移す。
''' </summary>
Public Class DialogContactChangeCustomer

    ''' <summary>一覧に表示する対応履歴</summary>
    Public Class Detail
        Public Property ContactId() As Long
        Public Property SDate() As Object
        Public Property Status() As Object
        Public Property CustomerName() As String
        Public Property Title() As String
        Public Property ContactFolder() As String
        Public Property LimitDate() As Object
        Public Property TantouName() As String
        Public Property WriterName() As String
    End Class

    ''' <summary>
    ''' The contacts to move, kept as passed in; btnOK_Click updates each one by its ContactId.
    ''' </summary>
    Private items As List(Of Detail)
    ''' <summary>
    ''' -1 means no customer has been chosen yet, and btnOK_Click rejects any value of 0 or less.
    ''' </summary>
    Private newCustomerId As Long = -1

    Public Sub New(ByVal items As List(Of Detail))
        InitializeComponent()

        Me.items = items
        For Each item As Detail In items
            ' Values are added positionally, so their order must match the grid's column order.
            ' ContactId is not shown in the grid.
            Me.dgv.Rows.Add(item.Status, item.SDate, item.CustomerName, item.Title, item.ContactFolder, _
                            item.LimitDate, item.TantouName, item.WriterName)
        Next
        Me.EscapeButton = btnCancel
    End Sub

    Private Sub btnSelectCustomer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectCustomer.Click
        Using dlg As New DialogSelectCustomer
            dlg.MultiSelect = False
            ' On cancel, any previously chosen customer and its displayed name stay in effect.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Me.newCustomerId = dlg.SelectedCustomerData.CustomerId
            Me.txtCustomerName.Text = dlg.SelectedCustomerData.CustomerName
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If Me.newCustomerId <= 0 Then
            MsgBox("変更先の顧客を選択してください。", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' DB書込権限チェック
        If DataBase.CheckWritePermission(True) = False Then Exit Sub

        Dim values As New Dictionary(Of String, Object)
        Dim where As New Dictionary(Of String, Object)
        ' values is built once and reused for every row, so all moved contacts get the same
        ' customer id and the same timestamp string.
        values("CUSTOMER_ID") = Me.newCustomerId
        values("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            For Each item As Detail In Me.items
                ' The single CONTACT_ID key is overwritten on each pass, so each UpdateData call
                ' targets one contact.
                where("CONTACT_ID") = item.ContactId
                ma.UpdateData("T_CONTACT_HEAD", values, where, True, False)
            Next
            ' One commit after the loop writes all moves through a single ReadWrite session.
            ma.Commit()
        End Using

        System.Media.SystemSounds.Asterisk.Play()
        ' OK is returned only after the commit, so callers can refresh their lists on OK.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
