Imports System.Data.OleDb

''' <summary>MDBAssist (the maker's library stand-in) on a new SQLite file, with the program's Jet SQL.</summary>
Public Class FensavexTests

  ''' <summary>A new database file with M_TAX as the 1.10.0 step creates it; made the current one.</summary>
  Private Shared Function NewDb() As String
    ' A unique path. An empty file is written first, then opened with the encrypt and exclusive
    ' flags added together.
    Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
    IO.File.WriteAllBytes(path, New Byte() {})
    Using ma As New MDBAssist(path, "", "Admin", "", MDBAssist.OpenMode.dbEncrypt + MDBAssist.OpenMode.dbExclusive)
      ' Bracketed names, INT PRIMARY KEY, MEMO and the trailing semicolon are Jet syntax that must
      ' be accepted here.
      ma.ExecuteNonQuery("CREATE TABLE M_TAX ([TAX_ID] INT PRIMARY KEY, [TAX_DATE] DATETIME, [TAX_VALUE] INT, [LST_ADD_DATE] DATETIME, [LST_UPD_DATE] DATETIME, [TAX_ROUND] INT, [MEMO] MEMO);", True, False)
      ma.Commit()
    End Using
    ' Makes this file the current database, so constructors given only a mode, such as the one in
    ' Count, open it.
    MDBAssist.SetConnectionString(path, "Admin", "")
    Return path
  End Function

  Private Shared Function Count() As Integer
    Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
      Return CInt(ma.ExecuteScalar("COUNT(*)", "M_TAX", "", "", 0))
    End Using
  End Function

  <Fact>
  Public Sub JetDateLiteralsAndTopRun()
    NewDb()
    Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
      ' TAX_DATE is passed as a y/m/d string and must be stored as a date.
      ma.InsertData("M_TAX", New Dictionary(Of String, Object) From {{"TAX_ID", 1}, {"TAX_DATE", "1997/04/01"}, {"TAX_VALUE", 5}}, True, False)
      ' The 2.7.0.5 update's statement: y/m/d literal, a literal made by Now.ToString and a trailing ";".
      ma.ExecuteNonQuery("INSERT INTO M_TAX ([TAX_ID], [TAX_DATE], [TAX_VALUE], [LST_ADD_DATE], [LST_UPD_DATE], [TAX_ROUND]) VALUES (2, #2014/04/01#, 8, " & Now.ToString("#yyyy/MM/dd#") & ", #01/01/2012#, 1);", True, False)
      ma.Commit()
      ' SalesConfig.Load's query.
      Dim sql = "SELECT TOP 1 TAX_VALUE, TAX_ROUND FROM M_TAX WHERE TAX_DATE <= #{0:yyyy/MM/dd 23:59:59}# ORDER BY TAX_DATE DESC"
      ma.ExecuteReader(String.Format(sql, New Date(2014, 3, 31)))
      Assert.True(ma.Read())
      Assert.Equal(5, CInt(ma("TAX_VALUE", 0)))
      ma.ExecuteReader(String.Format(sql, New Date(2014, 4, 1)))
      Assert.True(ma.Read())
      Assert.Equal(8, CInt(ma("TAX_VALUE", 0)))
      ' TOP 1 limits the result to one row, so a second Read returns False.
      Assert.False(ma.Read())
      ma.ExecuteReader("SELECT * FROM M_TAX WHERE TAX_DATE = #2014/04/01#")
      ma.Read()
      ' #01/01/2012# is read month first and must come back as a Date equal to 1 January 2012.
      Assert.Equal(New Date(2012, 1, 1), ma("LST_UPD_DATE", Nothing))
    End Using
  End Sub

  <Fact>
  Public Sub LockFileHoldsThisComputersEntryWhileConnected()
    ' Connecting writes a lock file beside the database. Its 64-byte entry holds 32 bytes of
    ' machine name and 32 of user name, zero-padded ASCII.
    Dim ldb = IO.Path.ChangeExtension(NewDb(), ".ldb")
    Dim entry = IO.File.ReadAllBytes(ldb)
    Assert.Equal(Environment.MachineName & "|Admin", Text.Encoding.ASCII.GetString(entry, 0, 32).TrimEnd(ChrW(0)) & "|" & Text.Encoding.ASCII.GetString(entry, 32, 32).TrimEnd(ChrW(0)))
    ' Another computer's entry stays when this one connects elsewhere; the file goes with the last entry.
    Dim other = Text.Encoding.ASCII.GetBytes("OTHERPC".PadRight(64, ChrW(0)))
    ' The other computer's entry is placed before this one's.
    IO.File.WriteAllBytes(ldb, other.Concat(entry).ToArray())
    ' Connecting to another file drops this computer's entry from the old lock file but keeps the
    ' other one, so only those 64 bytes remain.
    NewDb()
    Assert.Equal(other, IO.File.ReadAllBytes(ldb))
    Dim second = IO.Path.ChangeExtension(NewDb(), ".ldb")
    ' Moving on again removes the second file's only entry, and with it the lock file.
    NewDb()
    Assert.False(IO.File.Exists(second))
  End Sub

  <Fact>
  Public Sub DisposeWithoutCommitDiscards()
    NewDb()
    ' After Commit, the second insert is never committed, so Dispose discards it and the count
    ' stays at 1.
    Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
      ma.InsertData("M_TAX", New Dictionary(Of String, Object) From {{"TAX_ID", 1}}, True, False)
      ma.Commit()
      ma.InsertData("M_TAX", New Dictionary(Of String, Object) From {{"TAX_ID", 2}}, True, False)
    End Using
    Assert.Equal(1, Count())
  End Sub

  <Fact>
  Public Sub ReaderNullGivesDefault()
    NewDb()
    Using ma As New MDBAssist()
      ' Nothing and DBNull.Value must both be stored as NULL.
      ma.InsertData("M_TAX", New Dictionary(Of String, Object) From {{"TAX_ID", 1}, {"TAX_DATE", Nothing}, {"MEMO", DBNull.Value}}, True, False)
      ' The parameter is bound by name from the string "1". The extra @unused entry does not
      ' appear in the SQL and must be ignored.
      ma.ExecuteReader("SELECT * FROM M_TAX WHERE TAX_ID = @wh_ID", New Dictionary(Of String, Object) From {{"@wh_ID", "1"}, {"@unused", 0}})
      Assert.True(ma.Read())
      ' The indexer and Data return the given default for NULL. Field returns Nothing for an
      ' unknown column rather than throwing.
      Assert.Equal("", ma("MEMO", ""))
      Assert.Equal(-1, ma.Data("TAX_DATE", -1))
      Assert.Null(ma.Field("NO_SUCH_COLUMN"))
    End Using
  End Sub

  <Fact>
  Public Sub FailingProbeThrowsOleDbExceptionAndTransactionGoesOn()
    NewDb()
    Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
      ma.InsertData("M_TAX", New Dictionary(Of String, Object) From {{"TAX_ID", 1}}, True, False)
      ' The 2.1.7 probe and a failing write both leave the earlier insert in place.
      Assert.Throws(Of OleDbException)(Sub() ma.ExecuteReader("SELECT TAX_ROUND2 FROM M_TAX"))
      Assert.Throws(Of OleDbException)(Sub() ma.InsertData("M_TAX", New Dictionary(Of String, Object) From {{"TAX_ID", 1}}, True, False))
      ma.ExecuteNonQuery("ALTER TABLE M_TAX ADD COLUMN [TAX_ROUND2] INT", True, False)
      ma.Commit()
    End Using
    Assert.Equal(1, Count())
  End Sub
End Class
