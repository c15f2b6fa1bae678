Imports System.Reflection

''' <summary>
''' Contacts (対応履歴): the editor, a second entry, the change of customer, delete, and opening the list by id.
''' </summary>
Public Class ContactTests

    ''' <summary>
    ''' Takes the first tool strip placed directly on the form that has an item with this key, then
    ''' clicks that item. This works whichever strip carries the button. First throws if no strip
    ''' has the key.
    ''' </summary>
    Friend Shared Sub Click(f As Form, name As String)
        f.Controls.OfType(Of ToolStrip)().First(Function(t) t.Items.ContainsKey(name)).Items(name).PerformClick()
    End Sub

    ''' <summary>
    ''' Converts the first value the query returns to Integer, with an empty parameter set and 0
    ''' passed as the fallback. AddEntry uses it to read an id rather than a count.
    ''' </summary>
    Private Shared Function Count(sql As String) As Integer
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            Return CInt(ma.ExecuteScalar(sql, New Dictionary(Of String, Object), 0))
        End Using
    End Function

    ''' <summary>Writes one entry through the editor and returns the contact id.</summary>
    Private Shared Function AddEntry(customerId As Long, contactId As Long, title As String, detail As String) As Long
        ' A contact id of -1 starts a new contact. An existing id adds a further entry to that
        ' contact, which is what SecondEntryJoinsTheSameContact relies on.
        Using f As New FormEditContact(EditMode.Insert, customerId, contactId)
            f.Show()
            Ctl(Of TextBox)(f, "txtTitle").Text = title
            Ctl(Of TextBox)(f, "txtDetail").Text = detail
            Click(f, "tsbSave")
            ' Saving must close the editor with OK before the row is looked up.
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' The contact is found by its title, so each test picks its own title. The two entries in
        ' SecondEntryJoinsTheSameContact share one head row, so the lookup still yields a single
        ' id.
        Return Count("SELECT CONTACT_ID FROM T_CONTACT_HEAD WHERE TITLE = '" & title & "'")
    End Function

    <Fact>
    Public Sub ContactAddedInTheEditorIsStoredAndListedForItsCustomer()
        TestDb.Fresh()
        Dim id As Long = AddEntry(1, -1, "見積の件", "電話で説明した")
        ' A fresh database already holds contact 1 from the sample data, so a newly added contact
        ' must get an id above 1.
        Assert.True(1 < id)
        Assert.Equal(1, Count("SELECT CUSTOMER_ID FROM T_CONTACT_HEAD WHERE CONTACT_ID = " & id))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM T_CONTACT_BODY WHERE CONTACT_ID = " & id & " AND DETAIL = '電話で説明した'"))

        Using f As New FormContact(id)
            f.Show()
            ' Lets pending messages run so the grid is filled and a row selected before it is
            ' read.
            Application.DoEvents()
            ' The list opened with an id must select that contact's row. Its first cell holds the
            ' contact id and its second the value 1.
            Dim row As DataGridViewRow = Ctl(Of DataGridView)(f, "dgv").SelectedRows(0)
            Assert.Equal(id, CLng(row.Cells(0).Value))
            Assert.Equal(1L, CLng(row.Cells(1).Value))
        End Using
    End Sub

    <Fact>
    Public Sub SecondEntryJoinsTheSameContact()
        TestDb.Fresh()
        Dim id As Long = AddEntry(1, -1, "修理の件", "受付")
        Dim heads As Integer = Count("SELECT COUNT(*) FROM T_CONTACT_HEAD")
        ' Adding with the existing id must return the same id and leave the head count unchanged,
        ' so only a body row is added.
        Assert.Equal(id, AddEntry(1, id, "修理の件", "部品を手配"))
        Assert.Equal(heads, Count("SELECT COUNT(*) FROM T_CONTACT_HEAD"))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM T_CONTACT_BODY WHERE CONTACT_ID = " & id))
        ' BODY_ID counts within one contact: the first entry gets 1 and this second entry gets 2.
        Assert.Equal(2, Count("SELECT BODY_ID FROM T_CONTACT_BODY WHERE DETAIL = '部品を手配'"))
    End Sub

    <Fact>
    Public Sub ChangeOfCustomerMovesTheContact()
        TestDb.Fresh()
        Dim id As Long = AddEntry(1, -1, "移動の件", "内容")
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            ' Customer 2 is written and committed first, so the dialog's own connection can see it
            ' as the target.
            ma.InsertData("M_CUSTOMER", New Dictionary(Of String, Object) From {{"CUSTOMER_ID", 2}, {"CUSTOMER_NAME", "移動先"}, {"ENABLED", 1}}, True, False)
            ma.Commit()
        End Using
        Dim items As New List(Of DialogContactChangeCustomer.Detail) From {New DialogContactChangeCustomer.Detail With {.ContactId = id}}
        Using f As New DialogContactChangeCustomer(items)
            f.Show()
            ' what the customer picker would set
            GetType(DialogContactChangeCustomer).GetField("newCustomerId", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 2L)
            Ctl(Of Button)(f, "btnOK").PerformClick()
        End Using
        Assert.Equal(2, Count("SELECT CUSTOMER_ID FROM T_CONTACT_HEAD WHERE CONTACT_ID = " & id))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheContactAndItsEntries()
        TestDb.Fresh()
        Dim id As Long = AddEntry(1, -1, "削除の件", "内容")
        Using f As New FormEditContact(EditMode.Delete, 1, id)
            f.Show()
            ' the part after the question box
            GetType(FormEditContact).GetMethod("DeleteData", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        End Using
        Assert.Equal(0, Count("SELECT COUNT(*) FROM T_CONTACT_HEAD WHERE CONTACT_ID = " & id))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM T_CONTACT_BODY WHERE CONTACT_ID = " & id))
    End Sub

End Class
