Imports System.Reflection
Imports TelreLin.Utility

''' <summary>
''' CSV import (DialogBaseImportData and its three dialogs): each dialog's own template, filled with two rows, is
''' read by the base's reader and imported; a row naming an unknown master is refused and nothing is written.
''' ImportFields is run on the test thread (the dialog's worker would show its questions off the test thread).
''' </summary>
Public Class ImportTests

    ''' <summary>
    ''' Converts the first value of the query to Integer. It also serves to read ids and a price.
    ''' </summary>
    Friend Shared Function Count(ByVal sql As String) As Integer
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            Return CInt(ma.ExecuteScalar(sql, New Dictionary(Of String, Object), 0))
        End Using
    End Function

    ''' <summary>Writes the dialog's template, adds a copy of its sample row changed by second, and imports the file.</summary>
    Private Shared Function ImportTwo(ByVal dlg As IImport, ByVal second As Action(Of String())) As Integer
        ' The template is written to a temporary file. Reading it back must give exactly one
        ' sample row, because Single throws otherwise.
        Dim file As String = Path.GetTempFileName()
        dlg.Export(file)
        ' The header is read with the same Shift-JIS encoding used to write the file back, so it
        ' stays unchanged.
        Dim header As String = IO.File.ReadAllLines(file, MySetting.ShiftJisEncoding)(0)
        Dim sample As String() = dlg.Read(file).Single()
        ' Clone copies the array, so the changes made to row2 leave the sample row as it was.
        Dim row2 As String() = CType(sample.Clone(), String())
        second(row2)
        Dim lines As New List(Of String) From {header}
        For Each r As String() In {sample, row2}
            ' Each value is escaped, so values with commas, quotes or line breaks stay one field.
            lines.Add(String.Join(",", r.Select(Function(v) TelreLin.Utility.Format.CSVEscape(v))))
        Next
        IO.File.WriteAllLines(file, lines, MySetting.ShiftJisEncoding)
        Dim result As Integer = -1
        ' The import runs on the test thread inside TestDb.Answering with DialogResult.Yes. The
        ' result is set from inside the callback.
        TestDb.Answering(DialogResult.Yes, Sub() result = dlg.Import(dlg.Read(file)))
        Return result
    End Function

    ''' <summary>
    ''' Each class below inherits one dialog and forwards to its ExportTemplate, ReadFields and
    ''' ImportFields, so ImportTwo drives all three alike.
    ''' </summary>
    Private Interface IImport
        Sub Export(ByVal file As String)
        Function Read(ByVal file As String) As List(Of String())
        Function Import(ByVal rows As IEnumerable(Of String())) As Integer
    End Interface

    Private Class CustomerImport
        Inherits DialogImportCustomerData
        Implements IImport
        Public Sub Export(file As String) Implements IImport.Export
            ExportTemplate(file)
        End Sub
        Public Function Read(file As String) As List(Of String()) Implements IImport.Read
            Return ReadFields(file)
        End Function
        Public Function Import(rows As IEnumerable(Of String())) As Integer Implements IImport.Import
            Return ImportFields(rows)
        End Function
    End Class

    Private Class ContactImport
        Inherits DialogImportContactData
        Implements IImport
        Public Sub Export(file As String) Implements IImport.Export
            ExportTemplate(file)
        End Sub
        Public Function Read(file As String) As List(Of String()) Implements IImport.Read
            Return ReadFields(file)
        End Function
        Public Function Import(rows As IEnumerable(Of String())) As Integer Implements IImport.Import
            Return ImportFields(rows)
        End Function
    End Class

    Private Class ProductImport
        Inherits DialogImportProductData
        Implements IImport
        Public Sub Export(file As String) Implements IImport.Export
            ExportTemplate(file)
        End Sub
        Public Function Read(file As String) As List(Of String()) Implements IImport.Read
            Return ReadFields(file)
        End Function
        Public Function Import(rows As IEnumerable(Of String())) As Integer Implements IImport.Import
            Return ImportFields(rows)
        End Function
    End Class

    <Fact>
    Public Sub CustomerTemplateWithTwoRowsImportsTwoCustomers()
        TestDb.Fresh()
        Dim before As Integer = Count("SELECT COUNT(*) FROM M_CUSTOMER")
        Using d As New CustomerImport()
            Assert.Equal(2, ImportTwo(d, Sub(r)
                                             ' The code in column 1 is raised by one and kept at
                                             ' four digits, so 0001 becomes 0002. With a new name,
                                             ' the second row is a distinct customer.
                                             r(1) = (CInt(r(1)) + 1).ToString("0000")
                                             r(2) = "取込　二郎"
                                         End Sub))
        End Using
        Assert.Equal(before + 2, Count("SELECT COUNT(*) FROM M_CUSTOMER"))
        Dim id As Integer = Count("SELECT CUSTOMER_ID FROM M_CUSTOMER WHERE CUSTOMER_NAME = '取込　二郎'")
        ' The copied row keeps the sample's workplace, so its detail row and its official row must
        ' both exist.
        Assert.Equal(1, Count("SELECT COUNT(*) FROM M_CUSTOMER_DETAIL WHERE CUSTOMER_ID = " & id & " AND WORKPLACE_NAME = '株式会社サンプル商事'"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM M_CUSTOMER_OFFICIAL WHERE CUSTOMER_ID = " & id))
    End Sub

    <Fact>
    Public Sub ContactTemplateWithTwoRowsImportsTwoContacts()
        TestDb.Fresh()
        Dim before As Integer = Count("SELECT COUNT(*) FROM T_CONTACT_HEAD")
        Using d As New ContactImport()
            ' Only the title changes, so the copied detail must still end with the sample's text.
            Assert.Equal(2, ImportTwo(d, Sub(r) r(2) = "取込の二件目"))
        End Using
        Assert.Equal(before + 2, Count("SELECT COUNT(*) FROM T_CONTACT_HEAD"))
        Dim id As Integer = Count("SELECT CONTACT_ID FROM T_CONTACT_HEAD WHERE TITLE = '取込の二件目'")
        Assert.Equal(1, Count("SELECT COUNT(*) FROM T_CONTACT_BODY WHERE CONTACT_ID = " & id & " AND DETAIL LIKE '%打合せを行った。'"))
    End Sub

    <Fact>
    Public Sub ProductTemplateWithTwoRowsImportsTwoProducts()
        TestDb.Fresh()
        Dim before As Integer = Count("SELECT COUNT(*) FROM M_PRODUCT")
        Using d As New ProductImport()
            Assert.Equal(2, ImportTwo(d, Sub(r)
                                             ' The product code is raised by one with four digits
                                             ' and the name changed. The price is copied from the
                                             ' sample row.
                                             r(0) = (CInt(r(0)) + 1).ToString("0000")
                                             r(1) = "取込商品"
                                         End Sub))
        End Using
        Assert.Equal(before + 2, Count("SELECT COUNT(*) FROM M_PRODUCT"))
        ' PRICE is read through Count and must equal the sample's 1050.
        Assert.Equal(1050, Count("SELECT PRICE FROM M_PRODUCT WHERE PRODUCT_NAME = '取込商品'"))
    End Sub

    <Fact>
    Public Sub RowWithAnUnknownMasterNameIsRefusedAndNothingIsWritten()
        TestDb.Fresh()
        Dim before As Integer = Count("SELECT COUNT(*) FROM M_PRODUCT")
        Using d As New ProductImport()
            Assert.Equal(-1, ImportTwo(d, Sub(r)
                                              r(0) = (CInt(r(0)) + 1).ToString("0000")
                                              ' Column 3 names a group that does not exist. Import
                                              ' must return -1, and not even the valid first row
                                              ' may be written.
                                              r(3) = "存在しないグループ"
                                          End Sub))
        End Using
        Assert.Equal(before, Count("SELECT COUNT(*) FROM M_PRODUCT"))
    End Sub

End Class
