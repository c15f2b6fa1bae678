Imports TelreLin.Utility

''' <summary>
''' Master windows, settings, list columns, database switch and the sales password, each through its own save path.
''' </summary>
Public Class MasterTests

    Private Shared Sub Click(f As Form, name As String)
        ' Find searches nested controls; a match is taken to be a Button.
        Dim c As Control() = f.Controls.Find(name, True)
        If c.Length > 0 Then
            DirectCast(c(0), Button).PerformClick()
        Else
            ' Otherwise the name must belong to an item on a ToolStrip placed directly on the
            ' form; First throws when nothing matches.
            f.Controls.OfType(Of ToolStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Name = name).PerformClick()
        End If
    End Sub

    ''' <summary>Clicks button on the list window; the editor it opens modally gets name and is saved.</summary>
    Private Shared Sub EditInList(list As Form, button As String, name As String)
        ' The editor opens modally from the list, so this timer, ticking inside that modal loop,
        ' is what fills it in.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As FormEditMasterCommon In Application.OpenForms.OfType(Of FormEditMasterCommon)().ToList()
                                       If Not f.Visible Then Continue For
                                       ' Stopped before typing, so an editor that stays up for
                                       ' another tick while it saves is not filled and saved
                                       ' twice.
                                       t.Stop()
                                       Ctl(Of TextBox)(f, "txtName").Text = name
                                       ' Saving closes the editor, and control returns to the
                                       ' Click below.
                                       Click(f, "tsbSave")
                                   Next
                               End Sub
            t.Start()
            Click(list, button)
        End Using
    End Sub

    <Fact>
    Public Sub GroupAddedAndRenamedInTheListIsInMGroupAndTheCombo()
        TestDb.Fresh()
        Using list As New FormMasterCommon(MasterType.Group)
            list.Show()
            EditInList(list, "tsbInsert", "新規グループ")
            Dim dgv As DataGridView = Ctl(Of DataGridView)(list, "dgv")
            ' Single fails unless exactly one row carries the new name in column 2.
            Dim row As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(2).Value) = "新規グループ")
            ' Setting the current cell picks this row for the update button.
            dgv.CurrentCell = row.Cells(1)
            EditInList(list, "tsbUpdate", "改名グループ")
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(2).Value) = "改名グループ")
            list.Close()
            ' After an insert and an update, the list closes with OK.
            Assert.Equal(DialogResult.OK, list.DialogResult)
        End Using
        ' The rename changes the same row. One enabled row has the new name, and none is left with
        ' the old one.
        Assert.Equal(1, ImportTests.Count("SELECT COUNT(*) FROM M_GROUP WHERE GROUP_NAME = '改名グループ' AND ENABLED = 1"))
        Assert.Equal(0, ImportTests.Count("SELECT COUNT(*) FROM M_GROUP WHERE GROUP_NAME = '新規グループ'"))
        ' A ComboBox outside any form has no BindingContext of its own, so one is given for the
        ' binding InitGroupComboBox sets up.
        Using cmb As New ComboBox With {.BindingContext = New BindingContext()}
            DataBase.Master.InitGroupComboBox(cmb, "")
            Assert.Contains(cmb.Items.Cast(Of ComboItem)(), Function(i) i.Name = "改名グループ")
        End Using
    End Sub

    <Fact>
    Public Sub HolidayAddedShowsInHoliday()
        TestDb.Fresh()
        Dim d As New Date(2030, 5, 7)
        Using f As New FormMasterHoliday()
            f.Show()
            Ctl(Of DateTimePicker)(f, "dtpDate").Value = d
            Ctl(Of TextBox)(f, "txtName").Text = "創立記念日"
            ' The form is disposed after the save, so Holiday can only read the new day back from
            ' the database.
            Click(f, "btnSave")
        End Using
        Assert.True(Holiday.IsHoliday(d))
        Assert.Equal("創立記念日", Holiday.Names(d))
    End Sub

    <Fact>
    Public Sub TaxRateAddedIsWhatSalesConfigUsesFromItsDate()
        TestDb.Fresh()
        Using f As New FormMasterTax()
            f.Show()
            Ctl(Of DateTimePicker)(f, "dtpDate").Value = New Date(2019, 10, 1)
            Ctl(Of NumericUpDown)(f, "nudValue").Value = 10
            ' Index 2 of the rounding combo is the one that SalesConfig reads back as
            ' RoundType.Round.
            Ctl(Of ComboBox)(f, "cmbRound").SelectedIndex = 2
            Click(f, "btnSave")
        End Using
        ' Load picks the rate in force on the given date. It gives 10 % from 2019/10/1 and the
        ' older 8 % a day earlier, so the new row starts exactly on its date.
        SalesConfig.Load(New Date(2019, 10, 1))
        Assert.Equal(10D, SalesConfig.Tax)
        Assert.Equal(SalesConfig.RoundType.Round, SalesConfig.TaxRound)
        SalesConfig.Load(New Date(2019, 9, 30))
        Assert.Equal(8D, SalesConfig.Tax)
    End Sub

    <Fact>
    Public Sub RenamedSpecialItemIsWhatSpecialItemReturns()
        TestDb.Fresh()
        Using f As New FormEditMasterSpecialItems()
            f.Show()
            ' Only Master1 and Text2 are renamed; Master2 keeps its default name.
            Ctl(Of TextBox)(f, "txtMaster1").Text = "地区"
            Ctl(Of TextBox)(f, "txtText2").Text = "趣味"
            Click(f, "btnSave")
        End Using
        ' Reload rereads the names, so SpecialItem reflects the save and not values held from
        ' before.
        SpecialItem.Reload()
        Assert.Equal("地区", SpecialItem.Master1)
        Assert.Equal("趣味", SpecialItem.Text2)
        Assert.Equal("マスター２", SpecialItem.Master2)
    End Sub

    <Fact>
    Public Sub OptionSaveIsReadBackAndStartUpPasswordIsEnabled()
        TestDb.Fresh()
        ' WeekWidth starts with every day on, so only the Saturday box decides the result.
        Ini.Schedule.WeekWidth = "1111111"
        ' The dialog is never shown. SaveSettings is called on it directly and returns True when
        ' it saved.
        Using f As New DialogOption(DialogOption.TabKind.Schedule)
            Ctl(Of NumericUpDown)(f, "nudRowsLimit").Value = 250
            Ctl(Of CheckBox)(f, "chkSat").Checked = False
            Ctl(Of TextBox)(f, "txtPassword").Text = "pass"
            Assert.True(f.SaveSettings())
        End Using
        ' The in-memory values are overwritten before Load, so the asserts prove that both came
        ' back from the settings file.
        Ini.Customer.RowsLimit = 1
        Ini.Schedule.WeekWidth = ""
        Ini.Load()
        Assert.Equal(250, Ini.Customer.RowsLimit)
        ' With Saturday unchecked, the seventh character turns to 0, and 1111111 becomes 1111110.
        Assert.Equal("1111110", Ini.Schedule.WeekWidth)
        ' ReloadPassword rereads the stored start-up password, so HasPassword reflects the one
        ' just saved.
        DialogConfirmPassword.ReloadPassword()
        Assert.True(DialogConfirmPassword.HasPassword)
    End Sub

    <Fact>
    Public Sub SelectedColumnsAreTheListColumns()
        TestDb.Fresh()
        Using f As New DialogSelectColumns()
            f.Show()
            Dim all As ListBox = Ctl(Of ListBox)(f, "lstAll")
            ' The Url column is picked from the all-columns list by its property name.
            all.SelectedItem = all.Items.Cast(Of ColumnInfo)().First(Function(c) c.PropertyName = "Url")
            Click(f, "btnAdd")
            Click(f, "btnOK")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' The saved customer list columns end with the added column, written as its property name
        ' and -1.
        Assert.Equal("Url,-1", ColumnInfo.GetCustomerListColumns().Last())
        Using dgv As New DataGridView()
            ' A new grid takes its columns from the saved setting, so the added column comes last,
            ' headed URL.
            ColumnInfo.GetColumnsSetting(dgv)
            Assert.Equal("URL", dgv.Columns(dgv.Columns.Count - 1).HeaderText)
        End Using
    End Sub

    <Fact>
    Public Sub NewDataBaseIsUpgradedCurrentAndInTheHistory()
        TestDb.Fresh()
        ' A unique path under the temp folder, so the dialog makes a new file there.
        Dim p As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        Using f As New DialogNewDataBase()
            f.Show()
            ' rdoOpen is left unchecked, unlike in the refusal case, so OK makes a new database at
            ' this path.
            Ctl(Of TextBox)(f, "txtPath").Text = p
            ' The upgrade of the new file asks once whether to go on.
            TestDb.Answering(DialogResult.Yes, Sub() Click(f, "btnOK"))
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' OK switches the program to the new file, upgraded to the current version, with no
        ' customers, and records the path in the history.
        Assert.Equal(p, Ini.Basic.DataBasePath)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            Assert.Equal("2.7.0.5", CStr(ma.ExecuteScalar("DATABASE_VERSION", "M_INFO", "", "", "")))
        End Using
        Assert.Equal(0, ImportTests.Count("SELECT COUNT(*) FROM M_CUSTOMER"))
        Assert.Contains(p, MySetting.GetHistories())
    End Sub

    <Fact>
    Public Sub FileThatIsNotADataBaseIsRefusedAndTheCurrentOneStays()
        ' Fresh returns the current database path, which must still be in use after the refusal.
        Dim current As String = TestDb.Fresh()
        Dim p As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        ' Plain text under an .mdb name, so no database version can be read from it.
        File.WriteAllText(p, "not a database")
        Using f As New DialogNewDataBase()
            f.Show()
            Ctl(Of RadioButton)(f, "rdoOpen").Checked = True
            Ctl(Of TextBox)(f, "txtPath").Text = p
            ' The single message, answered OK, must begin with the version-read error.
            Dim texts As List(Of String) = TestDb.Answering(DialogResult.OK, Sub() Click(f, "btnOK"))
            Assert.StartsWith("データベースのバージョン情報が読み取れません。", texts.Single())
            Assert.NotEqual(DialogResult.OK, f.DialogResult)
        End Using
        Assert.Equal(current, Ini.Basic.DataBasePath)
        Assert.DoesNotContain(p, MySetting.GetHistories())
        ' The current database is untouched and still holds its one customer.
        Assert.Equal(1, ImportTests.Count("SELECT COUNT(*) FROM M_CUSTOMER"))
    End Sub

    <Fact>
    Public Sub SalesPasswordRefusesAWrongEntryAndGrantsAdminOnTheRightOne()
        TestDb.Fresh()
        ' SALES_PASSWORD is written into M_INFO with an empty condition, and GetSalesPassword then
        ' loads it for the dialog.
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ma.UpdateData("M_INFO", New Dictionary(Of String, Object) From {{"SALES_PASSWORD", "uriage"}}, "", True, False)
            ma.Commit()
        End Using
        DialogConfirmSalesPassword.GetSalesPassword()
        ' Preset to User, so the assert after the wrong entry shows that the permission was left
        ' as it was.
        DialogConfirmSalesPassword.LastSalesPermission = DialogConfirmSalesPassword.SalesPermission.User
        Using f As New DialogConfirmSalesPassword()
            f.Show()
            Ctl(Of TextBox)(f, "txtPassword").Text = "wrong"
            ' A wrong password raises exactly one message, answered OK, and the dialog does not
            ' close with OK.
            Assert.Single(TestDb.Answering(DialogResult.OK, Sub() Click(f, "btnOK")))
            Assert.NotEqual(DialogResult.OK, f.DialogResult)
            Assert.Equal(DialogConfirmSalesPassword.SalesPermission.User, DialogConfirmSalesPassword.LastSalesPermission)
            Ctl(Of TextBox)(f, "txtPassword").Text = "uriage"
            Click(f, "btnOK")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' The right password grants Admin and keeps the typed text in LastInputPassword.
        Assert.Equal(DialogConfirmSalesPassword.SalesPermission.Admin, DialogConfirmSalesPassword.LastSalesPermission)
        Assert.Equal("uriage", DialogConfirmSalesPassword.LastInputPassword)
    End Sub

End Class
