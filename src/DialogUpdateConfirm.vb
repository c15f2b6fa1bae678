''' <summary>
''' Update prompt whose update button stays disabled until the embedded browser finishes loading the
''' release page opened on Shown. It then takes the page title as the window caption and hides the
''' loading label. The button passes the URL given to the constructor to Utility.Execute.OpenUrl.
''' </summary>
Public Class DialogUpdateConfirm

    Public Sub New(ByVal url As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        downloadUrl = url

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    Private downloadUrl As String = ""

    Private Sub DialogUpdateConfirm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DialogUpdateConfirm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        btnUpdate.Enabled = False
        wb.Url = New Uri("http://updates.example/PRODUCTS/CustomerManager/upd/release.php")
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Utility.Execute.OpenUrl(downloadUrl, True)
    End Sub

    Private Sub wb_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wb.DocumentCompleted
        Me.Text = wb.DocumentTitle
        'ラベルを非表示にする
        lblLoading.Visible = False
        'ボタンを押せる状態にする
        btnUpdate.Enabled = True
    End Sub
End Class
