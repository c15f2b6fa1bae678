''' <summary>
''' 起動時・ログイン時のパスワード確認
''' </summary>
Public Class DialogConfirmPassword

    ''' <summary>データベースに保存されたパスワード（M_INFO.PASSWORD）</summary>
    Private Shared password As String = ""

    ''' <summary>
    ''' 保存されたパスワードを読み直します
    ''' </summary>
    Public Shared Sub ReloadPassword()
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' The shared field is compared by every dialog instance and by HasPassword. It stays
            ' empty until this is called.
            password = CStr(ma.ExecuteScalar("PASSWORD", "M_INFO", "", "", ""))
        End Using
    End Sub

    ''' <summary>
    ''' パスワードが設定されているかどうか
    ''' </summary>
    Public Shared ReadOnly Property HasPassword As Boolean
        Get
            Return Not String.IsNullOrEmpty(password)
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The strings must match exactly, including case. A match sets OK, which closes the modal
        ' dialog. A mismatch keeps the dialog open for another try.
        If txtPassword.Text = password Then
            Me.DialogResult = DialogResult.OK
            Return
        End If
        '違う時はメッセージを出して入力し直してもらう
        lblError.Visible = True
        txtPassword.SelectAll()
        txtPassword.Focus()
    End Sub

End Class
