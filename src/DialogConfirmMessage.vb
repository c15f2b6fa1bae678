''' <summary>
''' 「次回から表示しない」を選べる確認メッセージ（はい／いいえ）
''' </summary>
Public Class DialogConfirmMessage

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="message">メッセージ</param>
    ''' <param name="title">タイトル</param>
    Public Sub New(ByVal message As String, ByVal title As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        Me.lblMessage.Text = message
        Me.Text = title

    End Sub

    ''' <summary>
    ''' 次回から表示しない
    ''' </summary>
    Public ReadOnly Property DontShowNext() As Boolean
        Get
            Return Me.chkDontShowNext.Checked
        End Get
    End Property

End Class
