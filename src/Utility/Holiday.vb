Namespace Utility
  ''' <summary>
  ''' 休日（M_HOLIDAY）
  ''' </summary>
  Public Class Holiday

    ''' <summary>キーは yyyyMMdd の数値、値は休日名</summary>
    Public Shared ReadOnly Property Holidays As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Clearing first drops holidays deleted from the table. IsHoliday and Names see only what the
    ''' last Reload read, and a repeated date keeps the later row's name.
    ''' </summary>
    Public Shared Sub Reload()
      Holidays.Clear()
      Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
        ma.ExecuteReader("SELECT HOLIDAY_DATE, HOLIDAY_NAME FROM M_HOLIDAY ORDER BY HOLIDAY_DATE ASC")
        While ma.Read()
          ' Lookups use toKey, so HOLIDAY_DATE has to hold the yyyyMMdd number; a null date is
          ' stored under 0.
          Holidays(CInt(ma("HOLIDAY_DATE", 0))) = CStr(ma("HOLIDAY_NAME", ""))
        End While
      End Using
    End Sub

    Public Shared Function IsHoliday(ByVal d As Date) As Boolean
      Return Holidays.ContainsKey(toKey(d))
    End Function

    Public Shared Function Names(ByVal d As Date) As String
      Dim name As String = ""
      Holidays.TryGetValue(toKey(d), name)
      Return name
    End Function

    Private Shared Function toKey(ByVal d As Date) As Integer
      ' For example, 29 April 2014 at any time of day gives 20140429.
      Return d.Year * 10000 + d.Month * 100 + d.Day
    End Function

  End Class
End Namespace
