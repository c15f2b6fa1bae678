Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports TelreLin.Utility

''' <summary>
''' The program's start as the application framework runs it, and the main window's command line and export.
''' </summary>
Public Class MainWindowTests

    ''' <summary>Runs the action while a timer hands every modal form of the given type to handle.</summary>
    Private Shared Sub WhenShown(Of T As Form)(handle As Action(Of T), action As Action)
        ' The timer ticks on the UI thread every 100 ms and keeps ticking while action runs a
        ' modal loop, so handle gets each form of type T once it is visible. It is never stopped
        ' here, so a form still visible on a later tick is handled again. The Using disposes the
        ' timer once action returns.
        Using tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    ' ToList copies OpenForms first, because handle may close a
                                    ' form and change the collection during the loop.
                                    For Each f As T In Application.OpenForms.OfType(Of T)().ToList()
                                        ' Hidden forms of T are skipped, so a form that is already
                                        ' closed or not yet shown is left alone.
                                        If f.Visible Then handle(f)
                                    Next
                                End Sub
            tm.Start()
            action()
        End Using
    End Sub

    Private Shared Function Grid(f As Form) As DataGridView
        ' Searches every nested control for the name dgv and takes the first match; with no match
        ' the index throws.
        Return DirectCast(f.Controls.Find("dgv", True)(0), DataGridView)
    End Function

    Private Shared Function ShownMainWindow() As FormCustomer
        ' Turned off before the window is built, so showing it runs no automatic version check.
        Ini.Basic.AutoVersionCheck = False
        Dim f As New FormCustomer()
        f.Show()
        ' DoEvents runs the messages queued by Show, so the window's load work, such as filling
        ' the grid, is done before the caller reads it.
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub FirstStartMakesSettingsAndUpgradedDataBaseAndShowsTheSampleCustomer()
        ' With no settings file, no default database and an empty database path, the startup below
        ' meets a first run and must create both.
        File.Delete(MySetting.IniFilename)
        File.Delete(MySetting.DefaultDataBaseFilename)
        Ini.Basic.DataBasePath = ""
        ' My.MyApplication is not public, so its type is found by name and created with nonPublic
        ' = True, as the framework would create it.
        Dim appType As Type = GetType(FormCustomer).Assembly.GetType("TelreLin.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(appType, True)
        ' An empty argument list gives a start with no command line arguments.
        Dim args As New StartupEventArgs(New ReadOnlyCollection(Of String)(New String() {}))
        ' The trial dialog is answered with 試用 (起動) and the upgrade's question with Yes, as a user would.
        WhenShown(Of DialogActivate)(Sub(d) DirectCast(d.Controls.Find("btnTrial", True)(0), Button).PerformClick(),
            Sub() TestDb.Answering(DialogResult.Yes, Sub() appType.GetMethod("MyApplication_Startup").Invoke(app, New Object() {app, args})))
        ' Cancel stays False only if the startup let the program go on to its main window.
        Assert.False(args.Cancel)
        Assert.True(File.Exists(MySetting.IniFilename))
        Assert.Equal(MySetting.DefaultDataBaseFilename, Ini.Basic.DataBasePath)
        Assert.True(MySetting.IsTrial)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ' The database made at first start has been upgraded, so DATABASE_VERSION in M_INFO
            ' reads 2.7.0.5.
            Assert.Equal("2.7.0.5", CStr(ma.ExecuteScalar("DATABASE_VERSION", "M_INFO", "", "", "")))
        End Using
        ' OnCreateMainForm and MainForm are protected members of the application base, so both are
        ' reached by reflection with NonPublic flags. This builds the main window the way the
        ' framework does after startup.
        appType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim main As FormCustomer = DirectCast(appType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(app), FormCustomer)
        ' Set after the startup and before Show, as ShownMainWindow does, so showing the window
        ' runs no version check.
        Ini.Basic.AutoVersionCheck = False
        main.Show()
        Application.DoEvents()
        ' Row 0 holds the sample customer of the newly made database.
        Assert.Equal("テスト顧客", CStr(Grid(main)("column2", 0).Value))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub TelephoneCommandSaysWhoCallsAndOpensTheOneMatch()
        ' TestDb.Fresh gives a database with one customer, id 1, and the tel command must find it.
        TestDb.Fresh()
        Dim f As FormCustomer = ShownMainWindow()
        Dim opened As CustomerData = Nothing
        ' texts gets, from TestDb.Answering, the text of each message box answered OK while the
        ' command runs.
        Dim texts As List(Of String) = Nothing
        WhenShown(Of FormEditCustomer)(Sub(e)
                                           ' The editor keeps its customer in a private field,
                                           ' read here by reflection. Cancel closes the editor
                                           ' without saving and ends its modal loop.
                                           opened = DirectCast(GetType(FormEditCustomer).GetField("_customer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(e), CustomerData)
                                           e.DialogResult = DialogResult.Cancel
                                       End Sub,
            Sub() texts = TestDb.Answering(DialogResult.OK, Sub() f.RunCommand(New String() {"tel=000-111-2222"})))
        ' Exactly one message is shown, and it names the matching customer.
        Assert.Equal({"テスト顧客 からお電話です。"}, texts)
        Assert.Equal(1L, opened.CustomerId)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CommandWithoutNumberOrKanaStillListsTheCustomers()
        TestDb.Fresh()
        ' A call with no caller number, as a telephone link passes it.
        FormCustomer.CommandLine.Add("tel=")
        ' The entry is in the shared CommandLine before the window exists, so the window takes it
        ' up while it is shown. An empty number still leaves the full list in the grid.
        Dim f As FormCustomer = ShownMainWindow()
        Assert.Equal("テスト顧客", CStr(Grid(f)("column2", 0).Value))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SalesCountFromZeroInTheAdvancedSearchListsCustomersWithoutSales()
        TestDb.Fresh()
        Dim f As FormCustomer = ShownMainWindow()
        ' The dialog is owned by the main window, and its Search fills that window's grid, which
        ' is read below.
        Using dlg As New DialogSearchCustomerCondition()
            dlg.Show(f)
            ' A sales count range of 0 to 5 must take in the sample customer, who has no sales.
            Ctl(Of Control)(dlg, "ltbSalesCountS").Text = "0"
            Ctl(Of Control)(dlg, "ltbSalesCountE").Text = "5"
            dlg.Search()
            Assert.Equal("テスト顧客", CStr(Grid(f)("column2", 0).Value))
        End Using
        f.Dispose()
    End Sub

    <Fact>
    Public Sub RememberedSortOrdersTheRowsAfterEachSearch()
        TestDb.Fresh()
        ' The asserted orders place the sample customer's kana between ｱ and ﾜ, so the three names
        ' show the sort direction plainly.
        CustomerTests.AddCustomer(101, "ア", "ｱ", "", "")
        CustomerTests.AddCustomer(102, "ワ", "ﾜ", "", "")
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            ' The empty condition updates M_SYSTEM's rows. LAST_SORT gives the column and
            ' direction that the window applies when it opens.
            ma.UpdateData("M_SYSTEM", New Dictionary(Of String, Object) From {{"LAST_SORT", "CustomerKana,ASC"}}, "", True, False)
            ma.Commit()
        End Using
        Dim f As FormCustomer = ShownMainWindow()
        ' names reads the grid afresh on each call, so it reflects the order after each search.
        Dim names = Function() Grid(f).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("column2").Value)).ToArray()
        Assert.Equal({"ア", "テスト顧客", "ワ"}, names())
        ' Sorted by its header, as a click does, then searched again.
        Grid(f).Sort(Grid(f).Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = "CustomerKana"), ComponentModel.ListSortDirection.Descending)
        ' The search reloads the rows, and the assert after it shows that the descending kana
        ' order survives the reload.
        Ctl(Of ucSearchCustomerCondition)(f, "usccCondition").SearchButton.PerformClick()
        Assert.Equal({"ワ", "テスト顧客", "ア"}, names())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ExportWritesTheSelectedRowsAsShiftJis()
        TestDb.Fresh()
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            ' Adds a related person for customer 1, whose memo must reach the exported line.
            ma.InsertData("M_CUSTOMER_OFFICIAL", New Dictionary(Of String, Object) From {{"CUSTOMER_ID", 1}, {"OFFICIAL_ID", 1}, {"OFFICIAL_NO", 1},
                {"OFFICIAL_NAME", "関係者A"}, {"OFFICIAL_MEMO", "関係者Aの備考"}}, True, False)
            ma.Commit()
        End Using
        Dim f As FormCustomer = ShownMainWindow()
        ' A new folder under the temp path, named by a GUID, so no earlier export file can be read
        ' instead.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Ini.Basic.LastAccessFolder = dir
        ' Export writes only the selected rows, so every row is selected first.
        Grid(f).SelectAll()
        ' The save dialog is accepted with the file name it proposes, in the last used folder.
        WhenShown(Of Form)(Sub(d) If d.GetType().Name = "DialogForm" Then d.AcceptButton.PerformClick(),
            Sub() CSVIO.ExportCSV(Grid(f), New ToolStripLabel(), New ToolStripProgressBar()))
        ' The file is read back with the program's Shift JIS encoding. It holds two lines, and the
        ' second is the one customer's row, which also carries the related person's memo.
        Dim lines As String() = File.ReadAllLines(Path.Combine(dir, "顧客抽出データ.csv"), MySetting.ShiftJisEncoding)
        Assert.Equal(2, lines.Length)
        Assert.Contains("テスト顧客", lines(1))
        Assert.Contains("関係者Aの備考", lines(1))
        f.Dispose()
    End Sub

End Class
