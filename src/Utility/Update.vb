Namespace Utility
  ''' <summary>
  ''' 完了状態をすぐに書き込む
  ''' </summary>
  Public Class Update

    ''' <summary>
    ''' Each call opens its own write connection and commits at once, so the status is saved apart
    ''' from any other pending edit.
    ''' </summary>
    Private Shared Sub setStatus(ByVal table As String, ByVal key As Dictionary(Of String, Object), ByVal values As Dictionary(Of String, Object))
      Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
        ma.UpdateData(table, values, key, True, False)
        ma.Commit()
      End Using
    End Sub

    ''' <summary>
    ''' 対応履歴の完了状態。完了日時は完了にした時刻
    ''' </summary>
    Public Shared Sub SetContactStatus(ByVal contactId As Long, ByVal status As Boolean)
      Dim values As New Dictionary(Of String, Object)
      values("STATUS") = If(status, 1, 0)
      ' The seconds are written as 00, so the finish time is cut to the minute. Clearing the
      ' status writes DBNull, which erases the finish time.
      values("FINISH_DATE") = If(status, CObj(Now.ToString("yyyy/MM/dd HH:mm:00")), DBNull.Value)
      setStatus("T_CONTACT_HEAD", New Dictionary(Of String, Object) From {{"CONTACT_ID", contactId}}, values)
    End Sub

    ''' <summary>
    ''' お知らせ（その日の分）の完了状態。完了日時と完了にしたユーザーも書く
    ''' </summary>
    Public Shared Sub SetEventStatus(ByVal eventId As Long, ByVal sdate As Date, ByVal status As Boolean)
      Dim values As New Dictionary(Of String, Object)
      values("STATUS") = If(status, 1, 0)
      ' Unlike contacts, event finish times keep their seconds.
      values("FINISH_DATE") = If(status, CObj(Now.ToString("yyyy/MM/dd HH:mm:ss")), DBNull.Value)
      ' 管理者は記録者なし（-1）
      Dim user As User = User.Current
      ' Writes -1 when the status is cleared or when the current user is an admin. User.Current
      ' always builds the admin ID, whose IsAdmin is forced to True, so with that user this is
      ' always -1.
      values("WRITER_ID") = If(status AndAlso Not user.IsAdmin, user.Id, -1)
      ' The key uses sdate.Date, so any time part in the passed date does not affect which day's
      ' row is matched.
      setStatus("T_EVENT_DATA", New Dictionary(Of String, Object) From {{"EVENT_ID", eventId}, {"SDATE", sdate.Date}}, values)
    End Sub

    ''' <summary>
    ''' スケジュールの完了状態。完了日時はスケジュールの日時
    ''' </summary>
    Public Shared Sub SetScheduleStatus(ByVal scheduleId As Long, ByVal status As Boolean)
      Dim values As New Dictionary(Of String, Object)
      values("STATUS") = If(status, 1, 0)
      ' This default stays when the status is cleared or when the start date cannot be read.
      values("FINISH_DATE") = DBNull.Value
      If status Then
        Dim prm As New Dictionary(Of String, Object)
        prm("@wh_ID") = scheduleId
        Dim start As String
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
          ' START_DATE is read as a string, with "" as the fallback, and converted by
          ' Format.ToLongDateString before it is parsed.
          start = Format.ToLongDateString(CStr(ma.ExecuteScalar("SELECT START_DATE FROM T_SCHEDULE WHERE SCHEDULE_ID = @wh_ID", prm, "")))
        End Using
        ' If the converted text is not a date, FINISH_DATE stays DBNull even though STATUS is set
        ' to 1.
        If IsDate(start) Then values("FINISH_DATE") = CDate(start).ToString("yyyy/MM/dd HH:mm:00")
      End If
      setStatus("T_SCHEDULE", New Dictionary(Of String, Object) From {{"SCHEDULE_ID", scheduleId}}, values)
    End Sub

  End Class
End Namespace
