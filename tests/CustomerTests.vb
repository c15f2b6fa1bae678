Imports TelreLin.Utility

''' <summary>
''' Customers: the search panel's WHERE part, the customer window (add, edit, delete), bulk edit and the
''' postal code lookup.
''' </summary>
Public Class CustomerTests

    ''' <summary>
    ''' Unlike ContactTests.Click, this searches nested controls too, for the strip named
    ''' ToolStrip1, and uses the first match.
    ''' </summary>
    Private Shared Sub Click(f As Form, name As String)
        DirectCast(f.Controls.Find("ToolStrip1", True)(0), ToolStrip).Items(name).PerformClick()
    End Sub

    ''' <summary>
    ''' Returns the raw first value, with Nothing as the fallback, so each caller converts it to the
    ''' Long, Integer or String it expects.
    ''' </summary>
    Private Shared Function Scalar(sql As String) As Object
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            Return ma.ExecuteScalar(sql, New Dictionary(Of String, Object), Nothing)
        End Using
    End Function

    ''' <summary>
    ''' Writes the M_CUSTOMER row with the matching M_CUSTOMER_DETAIL and M_CUSTOMER_OTHER rows in
    ''' one committed write. The customer is type 0 and enabled, with a code of "C" plus the id; for
    ''' example, 101 gives C101.
    ''' </summary>
    Friend Shared Sub AddCustomer(id As Long, name As String, kana As String, tel1 As String, tel2 As String)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            ma.InsertData("M_CUSTOMER", New Dictionary(Of String, Object) From {{"CUSTOMER_ID", id}, {"CUSTOMER_TYPE", 0}, {"CUSTOMER_CODE", "C" & id},
                {"CUSTOMER_NAME", name}, {"CUSTOMER_KANA", kana}, {"TEL1", tel1}, {"TEL2", tel2}, {"ENABLED", 1}}, True, False)
            ma.InsertData("M_CUSTOMER_DETAIL", New Dictionary(Of String, Object) From {{"CUSTOMER_ID", id}}, True, False)
            ma.InsertData("M_CUSTOMER_OTHER", New Dictionary(Of String, Object) From {{"CUSTOMER_ID", id}}, True, False)
            ma.Commit()
        End Using
    End Sub

    ''' <summary>Runs the list's query with the panel's conditions, as FormCustomer joins them.</summary>
    Private Shared Function Find(u As ucSearchCustomerCondition) As List(Of CustomerData)
        Dim param As New Dictionary(Of String, Object)
        ' The list's SQL is filled with an empty string, MySetting.MinDate and Date.MaxValue. The
        ' panel's condition is then appended after AND, and GetWhere puts its parameters into
        ' param, which ExecuteReader binds.
        Dim sql As String = String.Format(CustomerData.GetSql(), "", MySetting.MinDate, Date.MaxValue) & " AND " & u.GetWhere(param)
        Dim list As New List(Of CustomerData)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ma.ExecuteReader(sql, param)
            While ma.Read()
                list.Add(New CustomerData(ma))
            End While
        End Using
        Return list
    End Function

    Private Shared Function Names(u As ucSearchCustomerCondition) As String
        ' Names are sorted ordinally and joined with commas, so the expected strings do not depend
        ' on the row order of the query. No match gives "".
        Return String.Join(",", Find(u).Select(Function(c) c.CustomerName).OrderBy(Function(s) s, StringComparer.Ordinal))
    End Function

    <Fact>
    Public Sub SearchPanelFindsByNameTelephoneAndKana()
        TestDb.Fresh()
        AddCustomer(101, "山田商店", "ﾔﾏﾀﾞｼｮｳﾃﾝ", "03-1111-2222", "")
        AddCustomer(102, "佐藤工務店", "ｻﾄｳｺｳﾑﾃﾝ", "", "06-3333-4444")
        AddCustomer(103, "山本佐藤事務所", "ﾔﾏﾓﾄｼﾞﾑｼｮ", "", "")
        Using u As New ucSearchCustomerCondition
            ' The name matches anywhere inside a name, so 山本佐藤事務所 is found as well as 佐藤工務店.
            u.CustomerName = "佐藤"
            Assert.Equal("佐藤工務店,山本佐藤事務所", Names(u))
            ' Reset clears the earlier condition; without it the conditions of successive cases
            ' would combine.
            u.Reset()
            ' "3333-44" is only part of customer 102's second number, so the search covers TEL2
            ' and partial text.
            u.Tel = "3333-44"
            Assert.Equal("佐藤工務店", Names(u))
            u.Reset()
            u.CustomerKana = "ﾔﾏ"
            Assert.Equal("山本佐藤事務所,山田商店", Names(u))
            ' All three added customers are type 0, so clearing the type-0 box leaves no match
            ' even though the kana condition still holds.
            u.CustomerType0 = False
            Assert.Equal("", Names(u))
            u.Reset()
            ' After Reset the panel must not filter at all, so the result equals the whole
            ' M_CUSTOMER count, sample customer included.
            Assert.Equal(CInt(Scalar("SELECT COUNT(*) FROM M_CUSTOMER")), Find(u).Count)
        End Using
    End Sub

    <Fact>
    Public Sub CustomerAddedInTheWindowIsStoredWithItsRows()
        TestDb.Fresh()
        Using f As New FormEditCustomer(EditMode.Insert, -1)
            f.Show()
            ' The name box sits inside the ucBasic child control, so it is found in two steps.
            Ctl(Of TextBox)(Ctl(Of Control)(f, "ucBasic"), "txtCustomerName").Text = "新規顧客"
            Ctl(Of TextBox)(f, "txtMemo1").Text = "メモ"
            Click(f, "tsbSave")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Dim id As Long = CLng(Scalar("SELECT CUSTOMER_ID FROM M_CUSTOMER WHERE CUSTOMER_NAME = '新規顧客'"))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM M_CUSTOMER_DETAIL WHERE CUSTOMER_ID = " & id)))
        Assert.Equal("メモ", CStr(Scalar("SELECT MEMO1 FROM M_CUSTOMER_OTHER WHERE CUSTOMER_ID = " & id)))
        ' M_SEQUENCE's CUSTOMER_ID must equal the id the new customer received.
        Assert.Equal(id, CLng(Scalar("SELECT CUSTOMER_ID FROM M_SEQUENCE")))
    End Sub

    <Fact>
    Public Sub CustomerEditedInTheWindowIsSavedAndDeletedWithItsRows()
        TestDb.Fresh()
        Using f As New FormEditCustomer(EditMode.Update, 1)
            f.Show()
            Ctl(Of TextBox)(Ctl(Of Control)(f, "ucBasic"), "txtCustomerName").Text = "変更後の名前"
            Click(f, "tsbSave")
        End Using
        Assert.Equal("変更後の名前", CStr(Scalar("SELECT CUSTOMER_NAME FROM M_CUSTOMER WHERE CUSTOMER_ID = 1")))

        Using f As New FormEditCustomer(EditMode.Delete, 1)
            f.Show()
            ' DeleteData is public here and is called directly. The loop then checks every table
            ' that held rows for customer 1, its contacts included.
            f.DeleteData()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        For Each table As String In {"M_CUSTOMER", "M_CUSTOMER_DETAIL", "M_CUSTOMER_OTHER", "T_CONTACT_HEAD"}
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM " & table & " WHERE CUSTOMER_ID = 1")))
        Next
    End Sub

    <Fact>
    Public Sub SummaryListsTheContactWhenItsTabIsShown()
        TestDb.Fresh()
        ' The summary tab is reached in two ways: chosen before Show through the initializer, and
        ' switched after the form is shown. Both must fill the label with the one sample contact.
        Using f As New FormEditCustomer(EditMode.Update, 1) With {.SelectedTabIndex = CustomerTabIndex.Summary}
            f.Show()
            Application.DoEvents()
            Assert.Equal("全 1 件", Ctl(Of Label)(f, "lblAllCount").Text)
        End Using
        Using f As New FormEditCustomer(EditMode.Update, 1)
            f.Show()
            Application.DoEvents()
            f.SelectedTabIndex = CustomerTabIndex.Summary
            Assert.Equal("全 1 件", Ctl(Of Label)(f, "lblAllCount").Text)
        End Using
    End Sub

    <Fact>
    Public Sub LinkedFilesAndFolderAreListedWithIconsAndStoredAsXml()
        ' A unique temporary folder holds one file and one subfolder, so both kinds of link are
        ' listed.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "フォルダ"))
        File.WriteAllText(Path.Combine(dir, "a.txt"), "a")
        Using lv As New ListView(), ils As New ImageList(), ill As New ImageList()
            Utility.Attachment.SetItemToListView({Path.Combine(dir, "a.txt"), Path.Combine(dir, "フォルダ")}, lv, ils, ill, False, Nothing)
            ' Each image list gains one image per item: two items give two images in each list.
            Assert.Equal(2, ils.Images.Count)
            Assert.Equal(2, ill.Images.Count)
            ' Round trip: the list view is turned into XML and back into file infos, which must
            ' keep the order and the bare names.
            Dim fis = Utility.Attachment.GetFileInfos(Utility.Attachment.GetXMLFromListView(lv))
            Assert.Equal({"a.txt", "フォルダ"}, fis.Select(Function(fi) fi.FileName))
        End Using
    End Sub

    <Fact>
    Public Sub SecondClickOnALinkStartsItsRename()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        IO.File.WriteAllText(file, "a")
        Using f As New Form(), ua As New ucAttachment(), lvXml As New ListView(), ils As New ImageList(), ill As New ImageList()
            ' This second list view only builds the XML that SetItems takes.
            Utility.Attachment.SetItemToListView({file}, lvXml, ils, ill, False, Nothing)
            ua.ReadOnly = False
            f.Controls.Add(ua)
            ' The control is made editable and placed on a shown form before its items are loaded.
            f.Show()
            ua.SetItems(Utility.Attachment.GetXMLFromListView(lvXml))
            Dim lv As ListView = Ctl(Of ListView)(ua, "lv")
            Dim edited As Boolean = False
            AddHandler lv.BeforeLabelEdit, Sub() edited = True
            lv.Items(0).Selected = True
            ' OnClick is protected on Control, so it is invoked by reflection to raise Click. The
            ' first click on the selected item must not start editing; the second must raise
            ' BeforeLabelEdit.
            Dim click As Reflection.MethodInfo = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            click.Invoke(lv, {EventArgs.Empty})
            Assert.False(edited)
            click.Invoke(lv, {EventArgs.Empty})
            Assert.True(edited)
        End Using
    End Sub

    <Fact>
    Public Sub BulkEditChangesEverySelectedCustomer()
        TestDb.Fresh()
        AddCustomer(101, "一", "ｲﾁ", "", "")
        AddCustomer(102, "二", "ﾆ", "", "")
        Dim customers As List(Of CustomerData)
        Using u As New ucSearchCustomerCondition
            ' The selection is built from two kana searches joined into one list, so both
            ' customers are passed to the bulk editor.
            u.CustomerKana = "ﾆ"
            customers = Find(u)
            u.CustomerKana = "ｲﾁ"
            customers.AddRange(Find(u))
        End Using
        Using f As New FormBulkEditCustomer(EditMode.Update, customers)
            f.Show()
            ' The check box marks the type for change and the radio button picks type 1. Saving
            ' must then write CUSTOMER_TYPE 1 for both selected customers.
            Ctl(Of CheckBox)(f, "chkCustomerType").Checked = True
            Ctl(Of RadioButton)(f, "rdoCustomerType1").Checked = True
            Click(f, "tsbSave")
        End Using
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM M_CUSTOMER WHERE CUSTOMER_ID IN (101, 102) AND CUSTOMER_TYPE = 1")))
    End Sub

    <Fact>
    Public Sub AddressLookupReturnsPrefectureAndAddressFromTheShippedIndex()
        ' The constructor looks the code up at once, so results are read without showing the
        ' dialog. A code given without a hyphen comes back as 100-0001.
        Using f As New DialogSearchAddress("1000001")
            Assert.Equal("100-0001", f.SelectedZipcode)
            Assert.Equal(13, f.SelectedPrefNumber)
            Assert.Equal("千代田区千代田", f.SelectedAddress)
        End Using
        ' a code without a town gives the city alone
        Using f As New DialogSearchAddress("100-0000")
            Assert.Equal("千代田区", f.SelectedAddress)
        End Using
    End Sub

End Class
