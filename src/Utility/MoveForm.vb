Namespace Utility
  ''' <summary>
  ''' メイン画面が次に開くフォーム（先に入れたものから順に開く）
  ''' </summary>
  Public Class MoveForm

    ''' <summary>
    ''' One list shared by the whole application. It is never replaced; only its contents change.
    ''' </summary>
    Public Shared ReadOnly Property List As New List(Of Form)

  End Class
End Namespace
