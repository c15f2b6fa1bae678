Namespace Utility
  ''' <summary>
  ''' 試用版の登録数の制限と、画面の利用回数（T_OPEN_COUNTER）
  ''' </summary>
  Public Class Limitter

    ''' <summary>
    ''' 試用版で登録できる顧客数（CustomerData.CheckCustomerCount は 1,000件を超えるところまで数える）
    ''' と、1顧客あたりのお知らせの数
    ''' </summary>
    Private Const TRIAL_LIMIT As Integer = 1000

    ''' <summary>
    ''' Both count checks share this helper so they show the same trial message, and it always
    ''' returns False, so callers can return its result directly as "cannot register more". The N0
    ''' format prints the limit with a separator (1,000), and the doubled vbLf puts a blank line
    ''' before the license prompt.
    ''' </summary>
    Private Shared Function showLimit(ByVal show_message As Boolean, ByVal item As String) As Boolean
      If show_message Then
        Dim msg As String = "試用版では、{0}は{1:N0}件まで登録できます。{2}{2}続けて登録するには、ライセンスキーを登録してください。"
        MsgBox(String.Format(msg, item, TRIAL_LIMIT, vbLf), MsgBoxStyle.Information, "試用版の制限について")
      End If
      Return False
    End Function

    ''' <summary>
    ''' 顧客をさらに登録できるか。試用版で上限に達しているときは False（show_message でメッセージ）
    ''' </summary>
    Public Shared Function CheckCustomerCount(ByVal ma As MDBAssist, ByVal show_message As Boolean) As Boolean
      ' A licensed copy never counts rows, so it has no limit.
      If Not MySetting.IsTrial Then Return True
      ' Registration is allowed only while the count is strictly below the limit: with 999
      ' customers one more may be added, but at 1,000 the limit path is taken.
      If CustomerData.CheckCustomerCount(ma) < TRIAL_LIMIT Then Return True
      Return showLimit(show_message, "顧客")
    End Function

    ''' <summary>
    ''' This overload opens its own read-only connection and always shows the message when the limit
    ''' is reached.
    ''' </summary>
    Public Shared Function CheckCustomerCount() As Boolean
      Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
        Return CheckCustomerCount(ma, True)
      End Using
    End Function

    ''' <summary>
    ''' 顧客のお知らせをさらに登録できるか（試用版の上限）
    ''' </summary>
    Public Shared Function CheckEventCount(ByVal customerId As Long) As Boolean
      If Not MySetting.IsTrial Then Return True
      Dim prm As New Dictionary(Of String, Object)
      prm("@wh_ID") = customerId
      Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
        ' Only this customer's events are counted, and they are compared with the same limit as
        ' customers, so each customer can hold up to 1,000 events on a trial copy.
        If CInt(ma.ExecuteScalar("SELECT COUNT(*) FROM T_EVENT WHERE CUSTOMER_ID = @wh_ID", prm, 0)) < TRIAL_LIMIT Then Return True
      End Using
      Return showLimit(True, "1顧客あたりのお知らせ")
    End Function

    ''' <summary>
    ''' 画面の利用回数を1増やす（更新確認で送る）
    ''' </summary>
    Public Shared Sub CountOpenWindow(ByVal type As WindowTypes)
      ' Any database failure while counting is swallowed, so opening the window never depends on
      ' this update.
      Try
        Dim key As New Dictionary(Of String, Object)
        key("WINDOW_TYPE") = CInt(type)
        Dim prm As New Dictionary(Of String, Object)
        prm("@wh_TYPE") = CInt(type)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
          ' A Nothing result means this window type has no row yet, and that decides between
          ' insert and update below.
          Dim cnt As Object = ma.ExecuteScalar("SELECT OPEN_COUNT FROM T_OPEN_COUNTER WHERE WINDOW_TYPE = @wh_TYPE", prm, Nothing)
          Dim values As New Dictionary(Of String, Object)
          ' A stored count of 4 becomes 5, and the first open stores 1.
          values("OPEN_COUNT") = If(cnt Is Nothing, 0, CInt(cnt)) + 1
          values("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
          If cnt Is Nothing Then
            values("WINDOW_TYPE") = CInt(type)
            ' A new row gets the same timestamp for both its add and update dates.
            values("LST_ADD_DATE") = values("LST_UPD_DATE")
            ma.InsertData("T_OPEN_COUNTER", values, True, False)
          Else
            ma.UpdateData("T_OPEN_COUNTER", values, key, True, False)
          End If
          ' The commit runs after either branch. Without it the write connection would close
          ' without saving the count.
          ma.Commit()
        End Using
      Catch
        ' 数えられなくても画面は開く
      End Try
    End Sub

  End Class
End Namespace
