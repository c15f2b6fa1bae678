''' <summary>
''' 埋め込みブラウザ。ブラウザエンジンの無い環境（Mono）では Refresh が NullReferenceException を出し、
''' 親のダイアログ表示で無効化されたときにも呼ばれるので、そのときは何もしない
''' </summary>
Public Class SafeWebBrowser
    Inherits System.Windows.Forms.WebBrowser

    Public Overrides Sub Refresh()
        Try
            MyBase.Refresh()
        Catch ex As NullReferenceException
        End Try
    End Sub

End Class
