' Stands in for the maker's library (Fensavex): MDBAssist, the database session, here on a SQLite
' file (Mono.Data.Sqlite) in place of the Access file. Jet SQL is translated by JetSql.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Fensavex.DB

  ''' <summary>
  ''' One connection and one transaction per instance; the current reader's rows are read at once.
  ''' </summary>
  Public Class MDBAssist
    Implements IDisposable

    ''' <summary>The mode is accepted and ignored: every session reads and writes.</summary>
    Public Enum OpenMode
      [ReadOnly] = 1
      Read = 1
      ReaderOnly = 1
      ReadFile = 1
      ReadOnlySharing = 1
      SHARED_READONLY = 1
      [Select] = 1
      Lock = 1
      NO_TRANSACTION = 1
      JustOpen = 1
      Open = 1
      OpenDatabase = 1
      TEMPLATE = 1
      ReadWrite = 2
      Write = 2
      Writer = 2
      Writable = 2
      Update = 2
      UPDATABLE = 2
      Add = 2
      AdHoc = 2
      BulkInsert = 2
      IMPORT = 2
      Transaction = 2
      OpenAndTransaction = 2
      OpenOrCreate = 2
      Exclusive = 4
      Exclusive_ = 4
      EXCLUSIF = 4
      EXCLUSIVE_READWRITE = 4
      dbEncrypt = 8
      dbExclusive = 16
      dbSharedAsNeeded = 32
    End Enum

    ''' <summary>Jet's native error for a database file that is not found.</summary>
    Private Const NotFoundError As Integer = -534578963
    Private Shared defaultPath As String
    Private Shared lockFile As String
    Private Shared lockEntry() As Byte

    Private conn As SqliteConnection
    Private inTran As Boolean
    Private rows As New List(Of Object())
    Private names As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Private table As DataTable
    Private pos As Integer = -1
    Private schema As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

    Shared Sub New()
      AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(sender, e) ReleaseLock()
      ' Also when SQLite was first used before this library was loaded (else found by attribute).
      For Each t In {GetType(JetVal), GetType(JetFormat), GetType(JetFormatDate), GetType(JetIsNumeric), GetType(JetIsNull), GetType(JetLeft), GetType(JetRight), GetType(JetLike)}
        SqliteFunction.RegisterFunction(t)
      Next
    End Sub

    Public Shared Sub SetConnectionString(ByVal path As String, ByVal user As String, ByVal password As String)
      ReleaseLock()
      defaultPath = path
      If Not IO.File.Exists(path) Then Return
      ' The Access engine's lock file beside the database: one 64-byte entry per computer that has it
      ' open, the computer name and then the user name, 32 bytes each, ASCII, zero-padded.
      lockEntry = New Byte(63) {}
      Text.Encoding.ASCII.GetBytes(Left(Environment.MachineName, 32)).CopyTo(lockEntry, 0)
      Text.Encoding.ASCII.GetBytes(Left(user, 32)).CopyTo(lockEntry, 32)
      lockFile = IO.Path.ChangeExtension(path, ".ldb")
      Using fs As New IO.FileStream(lockFile, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.ReadWrite Or IO.FileShare.Delete)
        fs.Write(lockEntry, 0, 64)
      End Using
    End Sub

    ''' <summary>Takes this computer's entry out of the lock file, and the file away when no entry is left.</summary>
    Private Shared Sub ReleaseLock()
      If lockFile Is Nothing OrElse Not IO.File.Exists(lockFile) Then Return
      Dim entries As New List(Of Byte())
      Dim buf() As Byte = IO.File.ReadAllBytes(lockFile)
      For i As Integer = 0 To buf.Length - 64 Step 64
        entries.Add(buf.Skip(i).Take(64).ToArray())
      Next
      entries.Remove(entries.FirstOrDefault(Function(en) en.SequenceEqual(lockEntry)))
      If entries.Count = 0 Then
        IO.File.Delete(lockFile)
      Else
        IO.File.WriteAllBytes(lockFile, entries.SelectMany(Function(en) en).ToArray())
      End If
      lockFile = Nothing
    End Sub

    Public Sub New()
      Me.New(defaultPath, "", "Admin", "", OpenMode.ReadWrite)
    End Sub

    Public Sub New(ByVal mode As OpenMode)
      Me.New(defaultPath, "", "Admin", "", mode)
    End Sub

    Public Sub New(ByVal path As String, ByVal systemDb As String, ByVal user As String, ByVal password As String, ByVal mode As OpenMode)
      ' The code builds paths with "\"; under MONO_IOMAP those name the file with "/".
      If path IsNot Nothing AndAlso IO.Path.DirectorySeparatorChar = "/"c AndAlso IO.File.Exists(path.Replace("\"c, "/"c)) Then path = path.Replace("\"c, "/"c)
      If String.IsNullOrEmpty(path) OrElse Not IO.File.Exists(path) Then
        Throw DbError(String.Format("ファイル '{0}' が見つかりません。", path), NotFoundError)
      End If
      Try
        conn = New SqliteConnection("Data Source=" & path & ";Pooling=False")
        conn.Open()
        Run("PRAGMA busy_timeout = 10000")
      Catch ex As Exception
        Throw DbError(ex.Message)
      End Try
    End Sub

    ''' <summary>Makes an OleDbException (Mono's has no public constructor) with the message and code.</summary>
    Friend Shared Function DbError(ByVal message As String, Optional ByVal code As Integer = -2147467259) As OleDbException
      Dim ex = DirectCast(Activator.CreateInstance(GetType(OleDbException), True), OleDbException)
      Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
      For Each f In {"_message", "message"}
        Dim fi = GetType(Exception).GetField(f, flags)
        If fi IsNot Nothing Then fi.SetValue(ex, message) : Exit For
      Next
      Dim hr = GetType(Exception).GetField("_HResult", flags)
      If hr IsNot Nothing Then hr.SetValue(ex, code)
      Return ex
    End Function

    Private Function Run(ByVal sql As String, Optional ByVal ps As Dictionary(Of String, Object) = Nothing) As Integer
      Using cmd = MakeCommand(sql, ps)
        Return cmd.ExecuteNonQuery()
      End Using
    End Function

    Private Function MakeCommand(ByVal sql As String, ByVal ps As Dictionary(Of String, Object)) As SqliteCommand
      Dim cmd = conn.CreateCommand()
      cmd.CommandText = sql
      For Each n In Regex.Matches(sql, "@\w+").Cast(Of Match)().Select(Function(m) m.Value).Distinct(StringComparer.OrdinalIgnoreCase)
        Dim v As Object = Nothing
        If ps IsNot Nothing AndAlso Not ps.TryGetValue(n, v) Then ps.TryGetValue(n.Substring(1), v)
        cmd.Parameters.Add(New SqliteParameter(n, ToDb(v, "")))
      Next
      Return cmd
    End Function

    ''' <summary>Converts a value the way Jet converts it for a column of the declared type ("" = unknown).</summary>
    Private Shared Function ToDb(ByVal v As Object, ByVal type As String) As Object
      If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
      type = type.ToUpperInvariant()
      Dim isDate = type.Contains("DATE") OrElse type.Contains("TIME")
      If TypeOf v Is Date Then Return JetSql.DateText(CDate(v))
      If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
      If TypeOf v Is Decimal Then Return JetSql.Number(CDec(v))
      Dim s = TryCast(v, String)
      If s Is Nothing Then Return v
      If isDate Then
        If s.Trim() = "" Then Return DBNull.Value
        Dim d = JetSql.ParseDate(s, True)
        Return If(d.HasValue, JetSql.DateText(d.Value), s)
      End If
      If type = "" Then
        Dim d = JetSql.ParseDate(s, False)
        Return If(d.HasValue AndAlso s.Contains("/"), JetSql.DateText(d.Value), s)
      End If
      If Regex.IsMatch(type, "INT|MONEY|CURRENCY|NUM|DEC|REAL|DOUB|FLOAT") Then
        Dim t = Regex.Replace(s, "[¥\\,\s]", "")
        If t = "" Then Return DBNull.Value
        Dim n As Decimal
        If Decimal.TryParse(t, NumberStyles.Float, CultureInfo.InvariantCulture, n) Then Return JetSql.Number(n)
      End If
      Return s
    End Function

    ''' <summary>Declared column types of a table (PRAGMA table_info), cached until the next DDL.</summary>
    Private Function Columns(ByVal tableName As String) As Dictionary(Of String, String)
      Dim t = tableName.Trim("["c, "]"c)
      If Not schema.ContainsKey(t) Then
        Dim cols As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Using cmd = MakeCommand("PRAGMA table_info([" & t & "])", Nothing), r = cmd.ExecuteReader()
          While r.Read()
            cols(r.GetString(1)) = If(r.IsDBNull(2), "", r.GetString(2))
          End While
        End Using
        schema(t) = cols
      End If
      Return schema(t)
    End Function

    Private Function ColType(ByVal tableName As String, ByVal column As String) As String
      Dim t As String = Nothing
      Columns(tableName).TryGetValue(column.Trim("["c, "]"c), t)
      Return If(t, "")
    End Function

    ''' <summary>
    ''' Runs a writing statement. inTran = True: inside the session's transaction (begun on first
    ''' use); False: on its own outside one. A savepoint undoes only the failing statement.
    ''' </summary>
    Private Function Write(ByVal sql As String, ByVal ps As Dictionary(Of String, Object), ByVal inTransaction As Boolean) As Integer
      Dim stmts As New List(Of String)
      Dim count = 0
      Try
        stmts = JetSql.Translate(sql)
        If inTransaction AndAlso Not inTran Then Run("BEGIN") : inTran = True
        If inTran Then Run("SAVEPOINT stmt")
        Try
          For Each s In stmts
            count += Run(s, ps)
          Next
          If inTran Then Run("RELEASE stmt")
        Catch
          If inTran Then
            Try
              Run("ROLLBACK TO stmt") : Run("RELEASE stmt")
            Catch
              inTran = False
            End Try
          End If
          Throw
        End Try
      Catch ex As OleDbException
        Throw
      Catch ex As Exception
        Throw DbError(ex.Message & vbLf & sql)
      Finally
        If stmts.Any(Function(s) Regex.IsMatch(s, "^\s*(CREATE|ALTER|DROP)\b", RegexOptions.IgnoreCase)) Then schema.Clear()
      End Try
      Return count
    End Function

    ''' <summary>Runs a SELECT and reads all its rows; returns them as a table of uniquely named columns.</summary>
    Private Function Query(ByVal sql As String, ByVal ps As Dictionary(Of String, Object), ByRef nameMap As Dictionary(Of String, Integer)) As List(Of Object())
      Dim result As New List(Of Object())
      nameMap = New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
      Try
        Using cmd = MakeCommand(JetSql.Translate(sql).FirstOrDefault(), ps), r = cmd.ExecuteReader()
          Dim n = r.FieldCount
          Dim types(n - 1) As String
          Dim dup = False
          For i = 0 To n - 1
            types(i) = r.GetDataTypeName(i).ToUpperInvariant()
            If nameMap.ContainsKey(r.GetName(i)) Then dup = True Else nameMap(r.GetName(i)) = i
          Next
          If dup Then AddAliasNames(sql, r, nameMap)
          While r.Read()
            Dim vals(n - 1) As Object
            For i = 0 To n - 1
              vals(i) = ReadValue(r, i, types(i))
            Next
            result.Add(vals)
          End While
        End Using
      Catch ex As Exception
        Throw DbError(ex.Message & vbLf & sql)
      End Try
      Return result
    End Function

    ''' <summary>DATETIME columns, and untyped results that look like dates, come back as Date.</summary>
    Private Shared Function ReadValue(ByVal r As SqliteDataReader, ByVal i As Integer, ByVal type As String) As Object
      If r.IsDBNull(i) Then Return DBNull.Value
      If type.Contains("DATE") OrElse type.Contains("TIME") Then
        Dim s = r.GetString(i)
        Dim d = JetSql.ParseDate(s, True)
        Return If(d.HasValue, CObj(d.Value), s)
      End If
      Dim v = r.GetValue(i)
      If type = "" AndAlso TypeOf v Is String Then
        Dim d = JetSql.ParseDate(CStr(v), False)
        If d.HasValue Then Return d.Value
      End If
      Return v
    End Function

    ''' <summary>Jet names duplicate columns of a join alias.COLUMN; SQLite names them bare.</summary>
    Private Shared Sub AddAliasNames(ByVal sql As String, ByVal r As SqliteDataReader, ByVal nameMap As Dictionary(Of String, Integer))
      Dim aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
      For Each m As Match In Regex.Matches(sql, "\b(?:FROM|JOIN)\s+\(*\s*\[?(\w+)\]?(?:\s+(?:AS\s+)?(?!(?:LEFT|RIGHT|INNER|OUTER|JOIN|ON|WHERE|ORDER|GROUP)\b)(\w+))?", RegexOptions.IgnoreCase)
        If Not aliases.ContainsKey(m.Groups(1).Value) Then aliases(m.Groups(1).Value) = If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(1).Value)
      Next
      Dim st = r.GetSchemaTable()
      Dim counts = Enumerable.Range(0, r.FieldCount).GroupBy(Function(i) r.GetName(i), StringComparer.OrdinalIgnoreCase).Where(Function(g) g.Count() > 1)
      For Each g In counts
        For Each i In g
          Dim baseTable = CStr(If(TypeOf st.Rows(i)("BaseTableName") Is DBNull, "", st.Rows(i)("BaseTableName")))
          Dim a As String = Nothing
          If Not aliases.TryGetValue(baseTable, a) Then a = baseTable
          If Not nameMap.ContainsKey(a & "." & g.Key) Then nameMap(a & "." & g.Key) = i
        Next
      Next
    End Sub

    Public Function ExecuteReader() As IDataReader
      Throw DbError("SQL が指定されていません。")
    End Function

    ''' <summary>Runs a SELECT and makes it the current reader (errors are raised here).</summary>
    Public Function ExecuteReader(ByVal sql As String, Optional ByVal params As Dictionary(Of String, Object) = Nothing) As IDataReader
      rows = Query(sql, params, names)
      pos = -1
      table = New DataTable()
      Dim n = If(rows.Count > 0, rows(0).Length, names.Values.DefaultIfEmpty(-1).Max() + 1)
      Dim colNames(n - 1) As String
      For Each kv In names.Reverse()
        If kv.Value < n Then colNames(kv.Value) = kv.Key
      Next
      For i = 0 To n - 1
        table.Columns.Add(If(colNames(i), "Expr" & i), GetType(Object))
      Next
      For Each v In rows
        table.Rows.Add(v)
      Next
      Return table.CreateDataReader()
    End Function

    Public Function Read() As Boolean
      If pos < rows.Count Then pos += 1
      Return pos < rows.Count
    End Function

    ''' <summary>Value of a column of the current row; the default for NULL or an unknown column.</summary>
    Default Public ReadOnly Property Item(ByVal name As String, Optional ByVal def As Object = Nothing) As Object
      Get
        Dim i As Integer
        If pos < 0 OrElse pos >= rows.Count OrElse Not names.TryGetValue(name, i) Then Return def
        Dim v = rows(pos)(i)
        Return If(TypeOf v Is DBNull, def, v)
      End Get
    End Property

    Public Function Data(ByVal name As String, Optional ByVal def As Object = Nothing) As Object
      Return Item(name, def)
    End Function

    Public Function Field(ByVal name As String, Optional ByVal def As Object = Nothing) As Object
      Return Item(name, def)
    End Function

    ''' <summary>SELECT TOP 1 field FROM table [WHERE where] [ORDER BY order]: the first value or the default.</summary>
    Public Function ExecuteScalar(ByVal field As String, ByVal tableName As String, ByVal where As String, ByVal order As String, ByVal def As Object) As Object
      Dim sql = "SELECT TOP 1 " & field & " FROM " & tableName
      If Not String.IsNullOrEmpty(where) Then sql &= " WHERE " & where
      If Not String.IsNullOrEmpty(order) Then sql &= " ORDER BY " & order
      Return ExecuteScalar(sql, Nothing, def)
    End Function

    Public Function ExecuteScalar(ByVal sql As String, ByVal params As Dictionary(Of String, Object), Optional ByVal def As Object = Nothing) As Object
      Dim res = Query(sql, params, Nothing)
      If res.Count = 0 OrElse res(0).Length = 0 OrElse TypeOf res(0)(0) Is DBNull Then Return def
      Return res(0)(0)
    End Function

    Public Function ExecuteNonQuery(ByVal sql As String, ByVal inTransaction As Boolean, ByVal flag2 As Boolean) As Integer
      Return Write(sql, Nothing, inTransaction)
    End Function

    Public Function ExecuteNonQuery(ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal inTransaction As Boolean, ByVal flag2 As Boolean) As Integer
      Return Write(sql, params, inTransaction)
    End Function

    Public Function InsertData(ByVal tableName As String, ByVal values As Dictionary(Of String, Object), ByVal inTransaction As Boolean, ByVal flag2 As Boolean) As Integer
      Dim ps As New Dictionary(Of String, Object)
      Dim cols As New List(Of String)
      For Each kv In values
        ps("@v" & cols.Count) = ToDb(kv.Value, ColType(tableName, kv.Key))
        cols.Add("[" & kv.Key.Trim("["c, "]"c) & "]")
      Next
      Dim sql = String.Format("INSERT INTO {0} ({1}) VALUES ({2})", tableName, String.Join(", ", cols),
                              String.Join(", ", Enumerable.Range(0, cols.Count).Select(Function(i) "@v" & i)))
      Return Write(sql, ps, inTransaction)
    End Function

    ''' <summary>where: a Dictionary (AND of equalities), raw Jet SQL, or "" / True for all rows.</summary>
    Public Function UpdateData(ByVal tableName As String, ByVal values As Dictionary(Of String, Object), ByVal where As Object, Optional ByVal inTransaction As Boolean = True, Optional ByVal flag2 As Boolean = False) As Integer
      Dim ps As New Dictionary(Of String, Object)
      Dim sets = values.Select(Function(kv, i)
                                 ps("@v" & i) = ToDb(kv.Value, ColType(tableName, kv.Key))
                                 Return "[" & kv.Key.Trim("["c, "]"c) & "] = @v" & i
                               End Function).ToList()
      Return Write("UPDATE " & tableName & " SET " & String.Join(", ", sets) & WhereClause(tableName, where, ps), ps, inTransaction)
    End Function

    Public Function DeleteData(ByVal tableName As String, ByVal where As Object, ByVal inTransaction As Boolean, ByVal flag2 As Boolean) As Integer
      Dim ps As New Dictionary(Of String, Object)
      Return Write("DELETE FROM " & tableName & WhereClause(tableName, where, ps), ps, inTransaction)
    End Function

    Private Function WhereClause(ByVal tableName As String, ByVal where As Object, ByVal ps As Dictionary(Of String, Object)) As String
      Dim dict = TryCast(where, Dictionary(Of String, Object))
      If dict IsNot Nothing Then
        If dict.Count = 0 Then Return ""
        Return " WHERE " & String.Join(" AND ", dict.Select(Function(kv, i)
                                                              ps("@w" & i) = ToDb(kv.Value, ColType(tableName, kv.Key))
                                                              Return "[" & kv.Key.Trim("["c, "]"c) & "] = @w" & i
                                                            End Function))
      End If
      Dim s = If(where Is Nothing, "", where.ToString().Trim())
      If s = "" OrElse s.Equals("True", StringComparison.OrdinalIgnoreCase) Then Return ""
      Return " WHERE " & s
    End Function

    Public Sub Commit()
      If inTran Then
        inTran = False
        Try
          Run("COMMIT")
        Catch ex As Exception
          Throw DbError(ex.Message)
        End Try
      End If
    End Sub

    Public Sub RollBack()
      If inTran Then inTran = False : Run("ROLLBACK")
    End Sub

    ''' <summary>Closes the connection; work not committed is discarded.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
      If conn Is Nothing Then Return
      Try
        RollBack()
      Catch
      End Try
      conn.Dispose()
      conn = Nothing
    End Sub
  End Class
End Namespace
