' Stands in for the maker's library (Fensavex): the Access (Jet) SQL that the program writes,
' rewritten for SQLite before MDBAssist runs it, and the Jet functions SQLite lacks.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Fensavex.DB

  Friend Module JetSql
    Private Const Opt As RegexOptions = RegexOptions.IgnoreCase
    Private ReadOnly Funcs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
      {"VAL", "jet_val"}, {"FORMAT", "jet_format"}, {"ISNUMERIC", "jet_isnumeric"}, {"ISNULL", "jet_isnull"},
      {"LEFT", "jet_left"}, {"RIGHT", "jet_right"}, {"MID", "substr"}, {"LEN", "length"},
      {"UCASE", "upper"}, {"LCASE", "lower"}}

    ''' <summary>Canonical stored form of a date: text without fractions of a second.</summary>
    Public Function DateText(ByVal d As Date) As String
      Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    Public Function Number(ByVal d As Decimal) As Object
      If d = Decimal.Truncate(d) AndAlso Math.Abs(d) < 9.0E+18D Then Return CLng(d)
      Return CDbl(d)
    End Function

    ''' <summary>Reads y/M/d [H:mm[:ss]] text (also with "-"); loose also takes what the ja-JP culture reads.</summary>
    Public Function ParseDate(ByVal s As String, ByVal loose As Boolean) As Date?
      Dim m = Regex.Match(s.Trim(), "^(\d{4})[-/](\d{1,2})[-/](\d{1,2})(?:[ T](\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.\d+)?)?)?$")
      Try
        If m.Success Then
          Dim g = Function(i As Integer) If(m.Groups(i).Success, CInt(m.Groups(i).Value), 0)
          Return New Date(g(1), g(2), g(3), g(4), g(5), g(6))
        End If
      Catch ex As ArgumentOutOfRangeException
        Return Nothing
      End Try
      Dim d As Date
      If loose AndAlso Date.TryParse(s, CultureInfo.GetCultureInfo("ja-JP"), DateTimeStyles.None, d) Then Return d
      Return Nothing
    End Function

    ''' <summary>#date# literal: y/m/d when the first field has 4 digits, else Jet's m/d/y (d/m/y if m &gt; 12).</summary>
    Private Function DateLiteral(ByVal body As String) As String
      Dim m = Regex.Match(body.Trim(), "^(\d+)[-/.](\d+)[-/.](\d+)(?:\s+(\d+):(\d+)(?::(\d+))?)?$")
      If Not m.Success Then Return "#" & body & "#"
      Dim f = Function(i As Integer) If(m.Groups(i).Success, CInt(m.Groups(i).Value), 0)
      Dim y = f(1), mo = f(2), d = f(3)
      If m.Groups(1).Value.Length < 4 Then
        y = f(3) : mo = f(1) : d = f(2)
        If mo > 12 Then mo = f(2) : d = f(1)
        If y < 100 Then y += If(y < 30, 2000, 1900)
      End If
      Return "'" & DateText(New Date(y, mo, d, f(4), f(5), f(6))) & "'"
    End Function

    ''' <summary>
    ''' Rewrites one Jet statement for SQLite; gives none (a no-op) or several statements.
    ''' Quoted text, [names] and #dates# are set aside first so that the rewrites see only SQL.
    ''' </summary>
    Public Function Translate(ByVal sql As String) As List(Of String)
      Dim kept As New List(Of String)
      Dim s = Regex.Replace(sql, "'(?:[^']|'')*'|\[[^\]]*\]|#[^#'\r\n]*#",
                            Function(m)
                              kept.Add(If(m.Value.StartsWith("#"), DateLiteral(m.Value.Trim("#"c)), m.Value))
                              Return ChrW(1) & (kept.Count - 1) & ChrW(2)
                            End Function)
      s = s.Trim().TrimEnd(";"c).Trim()
      Dim restore = Function(t As String) Regex.Replace(t, ChrW(1) & "(\d+)" & ChrW(2), Function(m) kept(CInt(m.Groups(1).Value)))

      ' DDL that Jet has and SQLite does not need (types are not enforced, the key exists).
      If Regex.IsMatch(s, "^ALTER\s+TABLE\s+\S+\s+ALTER\s+COLUMN\b", Opt) OrElse Regex.IsMatch(s, "^CREATE\s+.*\bWITH\s+PRIMARY$", Opt Or RegexOptions.Singleline) Then Return New List(Of String)
      s = Regex.Replace(s, "\s+WITH\s+(DISALLOW|IGNORE)\s+NULL$", "", Opt)
      Dim di = Regex.Match(s, "^DROP\s+INDEX\s+(\S+)\s+ON\s+\S+$", Opt)
      If di.Success Then
        Dim name = restore(di.Groups(1).Value).Trim("["c, "]"c)
        Return If(name.Equals("PrimaryKey", StringComparison.OrdinalIgnoreCase), New List(Of String), New List(Of String) From {"DROP INDEX [" & name & "]"})
      End If
      If Regex.IsMatch(s, "^(CREATE|ALTER)\s+TABLE\b", Opt) Then
        s = Regex.Replace(s, "\b(AUTOINCREMENT|COUNTER)(\s*\(\s*\d+\s*,\s*\d+\s*\))?(\s+PRIMARY\s+KEY)?", "INTEGER PRIMARY KEY AUTOINCREMENT", Opt)
        s = Regex.Replace(s, "\bMEMO\b", "TEXT", Opt)
        s = Regex.Replace(s, "\bDATE\b", "DATETIME", Opt)
        s = Regex.Replace(s, "\b(?>TEXT\b(?:\s*\(\s*\d+\s*\))?)(?!\s*COLLATE)", "$0 COLLATE NOCASE", Opt)
      End If
      Dim add = Regex.Match(s, "^(ALTER\s+TABLE\s+\S+\s+ADD)\s+(?:COLUMN\s+)?(?!CONSTRAINT\b)(.*)$", Opt Or RegexOptions.Singleline)
      If add.Success Then
        Return SplitTop(add.Groups(2).Value).Select(Function(c) restore(add.Groups(1).Value & " COLUMN " & c.Trim())).ToList()
      End If

      ' Expressions.
      s = Regex.Replace(s, "\b(SET\s+\S+\s*=\s*)FORMAT\s*\(", "$1jet_formatdate(", Opt)
      s = Regex.Replace(s, "\b(\w+)\s*\(", Function(m) If(Funcs.ContainsKey(m.Groups(1).Value), Funcs(m.Groups(1).Value) & "(", m.Value))
      ' Jet's & treats Null as an empty string, so "a" & Null gives "a". SQLite's || gives NULL
      ' when either side is NULL, so such concatenations come out NULL here.
      s = Regex.Replace(s, "\s*&\s*", " || ")
      s = Regex.Replace(s, "\bDISTINCTROW\b", "DISTINCT", Opt)
      s = Regex.Replace(s, "\bTRUE\b", "-1", Opt)
      s = Regex.Replace(s, "\bFALSE\b", "0", Opt)
      s = TopToLimit(s)
      Return New List(Of String) From {restore(s)}
    End Function

    ''' <summary>Splits at the commas outside parentheses.</summary>
    Private Function SplitTop(ByVal s As String) As List(Of String)
      Dim parts As New List(Of String)
      Dim depth = 0, start = 0
      For i = 0 To s.Length - 1
        If s(i) = "("c Then depth += 1
        If s(i) = ")"c Then depth -= 1
        If s(i) = ","c AndAlso depth = 0 Then parts.Add(s.Substring(start, i - start)) : start = i + 1
      Next
      parts.Add(s.Substring(start))
      Return parts
    End Function

    ''' <summary>
    ''' SELECT TOP n ... becomes SELECT ... LIMIT n at the end of that SELECT (same depth, before ")"
    ''' or UNION); a part of a UNION is wrapped so that the limit stays its own.
    ''' </summary>
    Private Function TopToLimit(ByVal s As String) As String
      Dim ms = Regex.Matches(s, "\bSELECT\s+(?:DISTINCT\s+)?(TOP\s+(\d+)\s+)", Opt).Cast(Of Match)().Reverse()
      For Each m In ms
        Dim topAt = m.Groups(1).Index
        s = s.Remove(topAt, m.Groups(1).Length)
        Dim depth = 0, [end] = s.Length, union = False
        For i = topAt To s.Length - 1
          If s(i) = "("c Then depth += 1
          If s(i) = ")"c Then depth -= 1
          If depth < 0 Then [end] = i : Exit For
          If depth = 0 AndAlso Regex.IsMatch(s.Substring(i), "^\bUNION\b", Opt) AndAlso (i = 0 OrElse Not Char.IsLetterOrDigit(s(i - 1))) Then [end] = i : union = True : Exit For
        Next
        union = union OrElse Regex.IsMatch(s.Substring(0, m.Index), "\bUNION(\s+ALL)?\s*$", Opt)
        Dim body = s.Substring(m.Index, [end] - m.Index).TrimEnd() & " LIMIT " & m.Groups(2).Value
        If union Then body = "SELECT * FROM (" & body & ")"
        s = s.Substring(0, m.Index) & body & " " & s.Substring([end])
      Next
      Return s
    End Function

    ''' <summary>Jet's text matching: case, width (全角/半角) and kana (ひらがな/カタカナ) do not count.</summary>
    Public Function Fold(ByVal s As String) As String
      Dim sb As New StringBuilder(s.Normalize(NormalizationForm.FormKC))
      For i = 0 To sb.Length - 1
        If sb(i) >= ChrW(&H3041) AndAlso sb(i) <= ChrW(&H3096) Then sb(i) = ChrW(AscW(sb(i)) + &H60)
      Next
      Return sb.ToString().ToUpperInvariant()
    End Function

    ''' <summary>VBA Format for dates: yyyy yy m mm d dd h hh n nn s ss (m after h = minutes), case-insensitive.</summary>
    Public Function FormatDate(ByVal v As Object, ByVal fmt As String) As Object
      If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
      Dim d = If(TypeOf v Is Date, CType(CDate(v), Date?), ParseDate(v.ToString(), True))
      If Not d.HasValue Then Return v.ToString()
      Dim afterHour = False
      ' Only the numeric tokens are handled, unlike VBA Format. "mmm" gives the two-digit month
      ' followed by the one-digit month instead of a month name. A named format such as "Short
      ' Date" is read letter by letter, so its S, h and D become seconds, hour and day.
      Return Regex.Replace(fmt, "y{4}|y{2}|m{1,2}|d{1,2}|h{1,2}|n{1,2}|s{1,2}",
        Function(m)
          Dim t = m.Value.ToLowerInvariant()
          Dim two = t.Length = 2
          Dim r As String
          Select Case t(0)
            Case "y"c : r = If(t.Length = 4, d.Value.Year.ToString("0000"), (d.Value.Year Mod 100).ToString("00"))
            Case "m"c : r = If(afterHour, d.Value.Minute, d.Value.Month).ToString(If(two, "00", "0"))
            Case "d"c : r = d.Value.Day.ToString(If(two, "00", "0"))
            Case "h"c : r = d.Value.Hour.ToString(If(two, "00", "0"))
            Case "n"c : r = d.Value.Minute.ToString(If(two, "00", "0"))
            Case Else : r = d.Value.Second.ToString(If(two, "00", "0"))
          End Select
          afterHour = t(0) = "h"c
          Return r
        End Function, Opt)
    End Function

    ''' <summary>VBA Val: the leading number, spaces ignored, else 0.</summary>
    Public Function Val(ByVal v As Object) As Object
      If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
      ' VBA Val also reads &H and &O prefixes, so Val("&HFF") is 255 there; here such text gives
      ' 0.
      Dim m = Regex.Match(Regex.Replace(v.ToString(), "\s", ""), "^[-+]?(\d+\.?\d*|\.\d+)([eE][-+]?\d+)?")
      Dim d As Decimal
      If m.Success AndAlso Decimal.TryParse(m.Value, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return Number(d)
      If m.Success Then Return Double.Parse(m.Value, CultureInfo.InvariantCulture)
      Return 0L
    End Function
  End Module

  <SqliteFunction(Name:="jet_val", Arguments:=1, FuncType:=FunctionType.Scalar)>
  Public Class JetVal : Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
      Return JetSql.Val(args(0))
    End Function
  End Class

  <SqliteFunction(Name:="jet_format", Arguments:=2, FuncType:=FunctionType.Scalar)>
  Public Class JetFormat : Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
      Return JetSql.FormatDate(args(0), Convert.ToString(args(1)))
    End Function
  End Class

  ''' <summary>FORMAT assigned to a column (UPDATE ... SET col = FORMAT(...)): a date result is stored as a date.</summary>
  <SqliteFunction(Name:="jet_formatdate", Arguments:=2, FuncType:=FunctionType.Scalar)>
  Public Class JetFormatDate : Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
      Dim r = JetSql.FormatDate(args(0), Convert.ToString(args(1)))
      Dim d = If(TypeOf r Is String, JetSql.ParseDate(CStr(r), False), Nothing)
      Return If(d.HasValue, JetSql.DateText(d.Value), r)
    End Function
  End Class

  <SqliteFunction(Name:="jet_isnumeric", Arguments:=1, FuncType:=FunctionType.Scalar)>
  Public Class JetIsNumeric : Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
      Dim d As Double
      If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return 0
      Return If(Double.TryParse(args(0).ToString(), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, d), -1, 0)
    End Function
  End Class

  <SqliteFunction(Name:="jet_isnull", Arguments:=1, FuncType:=FunctionType.Scalar)>
  Public Class JetIsNull : Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
      Return If(args(0) Is Nothing OrElse TypeOf args(0) Is DBNull, -1, 0)
    End Function
  End Class

  <SqliteFunction(Name:="jet_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
  Public Class JetLeft : Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
      If TypeOf args(0) Is DBNull Then Return DBNull.Value
      Dim s = args(0).ToString()
      Return s.Substring(0, Math.Min(s.Length, CInt(args(1))))
    End Function
  End Class

  <SqliteFunction(Name:="jet_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
  Public Class JetRight : Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
      If TypeOf args(0) Is DBNull Then Return DBNull.Value
      Dim s = args(0).ToString()
      Dim n = Math.Min(s.Length, CInt(args(1)))
      Return s.Substring(s.Length - n)
    End Function
  End Class

  ''' <summary>X LIKE Y calls like(Y, X): % and _ as wildcards, compared as Jet compares text.</summary>
  <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
  Public Class JetLike : Inherits SqliteFunction
    Private Shared ReadOnly cache As New Dictionary(Of String, Regex)

    Public Overrides Function Invoke(ByVal args() As Object) As Object
      If TypeOf args(0) Is DBNull OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
      Dim p = JetSql.Fold(args(0).ToString())
      Dim rx As Regex = Nothing
      SyncLock cache
        If Not cache.TryGetValue(p, rx) Then
          ' Only % and _ are wildcards. Jet's * and ? wildcards and its [a-z] character lists are
          ' escaped, so they match as literal characters here.
          rx = New Regex("^" & Regex.Replace(Regex.Escape(p), "%|_", Function(m) If(m.Value = "%", ".*", ".")) & "$", RegexOptions.Singleline)
          cache(p) = rx
        End If
      End SyncLock
      Return If(rx.IsMatch(JetSql.Fold(args(1).ToString())), 1, 0)
    End Function
  End Class
End Namespace
