Namespace Utility
  ''' <summary>
  ''' 文字列の書式
  ''' </summary>
  Public Class Format

    ''' <summary>
    ''' CSVの1項目：ダブルクォートで囲み、中のダブルクォートは二重にする
    ''' </summary>
    Public Shared Function CSVEscape(ByVal value As String) As String
      ' Nothing becomes an empty quoted field, and a"b comes out as "a""b" with the outer quotes.
      Return """" & If(value, "").Replace("""", """""") & """"
    End Function

    ''' <summary>
    ''' HTMLエンコード
    ''' </summary>
    Public Shared Function ToHtmlEncode(ByVal value As String) As String
      Return System.Net.WebUtility.HtmlEncode(value)
    End Function

    ''' <summary>
    ''' 件数の表示
    ''' </summary>
    Public Shared Sub SetLabelCount(ByVal label As Label, ByVal count As Integer)
      ' N0 adds the current culture's group separators without decimals, so 12345 shows as 12,345
      ' where the separator is a comma.
      label.Text = String.Format("表示件数 {0:N0}件", count)
    End Sub

    ''' <summary>
    ''' "yyyyMMddHHmm" → "yyyy/MM/dd HH:mm"（"yyyyMMdd" → "yyyy/MM/dd"）。変換できないときはそのまま
    ''' </summary>
    Public Shared Function ToLongDateString(ByVal value As String) As String
      ' The long form needs at least 12 characters, all digits: "201404011530" becomes "2014/04/01
      ' 15:30", and any digits past the twelfth are dropped.
      If Not isDigits(value) OrElse value.Length < 12 Then Return ToShortDateString(value)
      Return String.Format("{0} {1}:{2}", ToShortDateString(value), value.Substring(8, 2), value.Substring(10, 2))
    End Function

    ''' <summary>
    ''' "yyyyMMdd..." → "yyyy/MM/dd"、年＋月（"19805"、"198005"）→ その月の1日。変換できないときはそのまま
    ''' </summary>
    Public Shared Function ToShortDateString(ByVal value As String) As String
      ' Nothing, empty and non-digit text come back unchanged. Month and day are not
      ' range-checked, so "20141399" gives "2014/13/99".
      If Not isDigits(value) Then Return value
      If 8 <= value.Length Then Return String.Format("{0}/{1}/{2}", value.Substring(0, 4), value.Substring(4, 2), value.Substring(6, 2))
      ' The month is copied as given, so "19805" gives "1980/5/01" and "198005" gives
      ' "1980/05/01"; lengths 1 to 4 and 7 fall through unchanged.
      If value.Length = 5 OrElse value.Length = 6 Then Return String.Format("{0}/{1}/01", value.Substring(0, 4), value.Substring(4))
      Return value
    End Function

    Private Shared Function isDigits(ByVal value As String) As Boolean
      ' Char.IsDigit also accepts other Unicode decimal digits, such as full-width ones.
      Return Not String.IsNullOrEmpty(value) AndAlso value.All(Function(c) Char.IsDigit(c))
    End Function

  End Class
End Namespace
