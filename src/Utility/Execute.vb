' Hands email addresses, URLs and paths to the system through Process.Start. Each method catches
' any failure and shows an information message box unless show_error is False. SendMailAndConfirm
' asks the user first, and only calls SendMail after a Yes answer.
Namespace Utility
Public Class Execute

  ''' <summary>
  ''' メールを開く
  ''' </summary>
  ''' <param name="address">アドレス</param>
  ''' <param name="show_error">エラーを表示</param>
  Public Shared Sub SendMail(ByVal address As String, Optional ByVal show_error As Boolean = True)
    ' The Catch has no exception type or filter, so every failure from Process.Start lands here.
    Try
      Dim url As String = "mailto:" & address
      Process.Start(url)
    Catch
      If show_error Then
        Dim msg As String = "メールリンクを開くことができませんでした。" & vbLf & _
                     "以下の可能性が考えられます。" & vbLf & _
                     "・不正なメールアドレス" & vbLf & _
                     "・メーラーがインストールされていない"
        MsgBox(msg, MsgBoxStyle.Information, "メールエラー")
      End If
    End Try
  End Sub

  ''' <summary>
  ''' メール作成を確認してから実行
  ''' </summary>
  ''' <param name="address">アドレス</param>
  Public Shared Sub SendMailAndConfirm(ByVal address As String)
    Dim msg As String = "{0} 宛のメールを作成しますか？"

    msg = String.Format(msg, address)
    ' Any answer other than Yes stops here without opening the mailer.
    If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "メール確認") <> MsgBoxResult.Yes Then
      Exit Sub
    End If

    ' show_error keeps its default of True, so a failure after confirming is always reported.
    SendMail(address)
  End Sub

  ''' <summary>
  ''' URLを開く
  ''' </summary>
  ''' <param name="url">URL</param>
  ''' <param name="show_error">エラーを表示</param>
  Shared Sub OpenUrl(ByVal url As String, Optional ByVal show_error As Boolean = True)
    Try
      Process.Start(url)
    Catch
      If show_error Then
        MsgBox("URLリンクを開くことができませんでした。", MsgBoxStyle.Information, "URLエラー")
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Same pattern as OpenUrl, applied to a file or folder path.
  ''' </summary>
  Shared Sub OpenPath(ByVal path As String, Optional ByVal show_error As Boolean = True)
    Try
      Process.Start(path)
    Catch
      If show_error Then
        MsgBox("パスを開くことができませんでした。", MsgBoxStyle.Information, "エラー")
      End If
    End Try
  End Sub


End Class
End Namespace
