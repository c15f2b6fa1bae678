Imports System.ComponentModel
Imports TelreLin.Utility

''' <summary>
''' The shared helpers: staff names, backup/restore, the trial limit, status writes, CSV quoting, sorting.
''' </summary>
Public Class HelpersTests

    <Fact>
    Public Sub PackedStaffIdsGiveTheirNamesInOrder()
        TestDb.Fresh()
        ' Ids are packed as <n> in one string. Names come back in packed order, not sorted, and -1
        ' gives 全員.
        Assert.Equal(New String() {"担当者3", "担当者1", "全員"}, DataBase.Master.GetTantouNames("<3><1><-1>"))
    End Sub

    <Fact>
    Public Sub BackupEqualsTheDataBaseAndRestoreBringsItBack()
        Dim db As String = TestDb.Fresh()
        Dim bak As String = db & ".bak"
        ' The backup must be a byte-for-byte copy of the database file.
        DataBase.BackupDataBase(bak)
        Assert.Equal(File.ReadAllBytes(db), File.ReadAllBytes(bak))
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            ' All customers are deleted and committed, so only the restore can bring the sample
            ' customer back.
            ma.ExecuteNonQuery("DELETE FROM M_CUSTOMER", True, False)
            ma.Commit()
        End Using
        DataBase.RestoreDataBase(bak)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            Assert.Equal(1, CInt(ma.ExecuteScalar("COUNT(*)", "M_CUSTOMER", "", "", 0)))
        End Using
    End Sub

    <Fact>
    Public Sub TrialRefusesCustomersPastItsLimitAndLicenceDoesNot()
        TestDb.Fresh()
        ' IsTrial is shared state, so it is saved here and put back in Finally even when an assert
        ' fails.
        Dim trial As Boolean = MySetting.IsTrial
        Try
            Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
                MySetting.IsTrial = True
                Assert.True(Utility.Limitter.CheckCustomerCount(ma, False))
                ' the sample customer is 1: up to 1000 customers
                For id As Integer = 2 To 1000
                    ' These inserts are never committed, but the check runs on the same connection
                    ' and counts them. Dispose then discards them.
                    ma.InsertData("M_CUSTOMER", New Dictionary(Of String, Object) From {{"CUSTOMER_ID", id}, {"ENABLED", 1}}, True, False)
                Next
                Assert.False(Utility.Limitter.CheckCustomerCount(ma, False))
                MySetting.IsTrial = False
                Assert.True(Utility.Limitter.CheckCustomerCount(ma, False))
            End Using
        Finally
            MySetting.IsTrial = trial
        End Try
    End Sub

    <Fact>
    Public Sub ContactStatusIsWrittenAtOnce()
        TestDb.Fresh()
        ' No commit comes from the test, so the status must be written at once. True sets STATUS 1
        ' and a finish date; False sets 0 and clears the date.
        Utility.Update.SetContactStatus(1, True)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ma.ExecuteReader("SELECT STATUS, FINISH_DATE FROM T_CONTACT_HEAD WHERE CONTACT_ID = 1")
            Assert.True(ma.Read())
            Assert.Equal(1, CInt(ma("STATUS", 0)))
            Assert.NotNull(ma("FINISH_DATE", Nothing))
        End Using
        Utility.Update.SetContactStatus(1, False)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ma.ExecuteReader("SELECT STATUS, FINISH_DATE FROM T_CONTACT_HEAD WHERE CONTACT_ID = 1")
            Assert.True(ma.Read())
            ' A default of 1 means a NULL STATUS would fail this check.
            Assert.Equal(0, CInt(ma("STATUS", 1)))
            Assert.Null(ma("FINISH_DATE", Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub CsvEscapeKeepsCommasQuotesAndLineBreaksInOneField()
        ' The value holds a comma, quotes and a line break, all of which must survive inside one
        ' quoted field.
        Dim value As String = "a,""b""" & vbCrLf & "c"
        Dim line As String = Utility.Format.CSVEscape(value) & "," & Utility.Format.CSVEscape("x")
        ' Parsing the joined line must give back exactly the two original fields.
        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(New StringReader(line))
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            Assert.Equal(New String() {value, "x"}, parser.ReadFields())
        End Using
    End Sub

    Public Class Row
        Public Property No As Integer
    End Class

    <Fact>
    Public Sub SortBindingListSortsByTheColumnValue()
        ' Compared as text, 10, 9 and 100 would sort as 10, 100, 9, so the expected order proves a
        ' numeric compare.
        Dim list As New SortBindingList(Of Row)(New List(Of Row) From {New Row With {.No = 10}, New Row With {.No = 9}, New Row With {.No = 100}})
        Dim ibl As IBindingList = list
        Assert.True(ibl.SupportsSorting)
        ibl.ApplySort(TypeDescriptor.GetProperties(GetType(Row))("No"), ListSortDirection.Ascending)
        Assert.Equal(New Integer() {9, 10, 100}, list.Select(Function(r) r.No).ToArray())
        ibl.ApplySort(TypeDescriptor.GetProperties(GetType(Row))("No"), ListSortDirection.Descending)
        Assert.Equal(New Integer() {100, 10, 9}, list.Select(Function(r) r.No).ToArray())
    End Sub

End Class
