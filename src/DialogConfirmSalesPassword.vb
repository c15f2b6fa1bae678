''' <summary>
''' 購買一覧を開く際のパスワード確認ダイアログ
''' </summary>
Public Class DialogConfirmSalesPassword
    Inherits BaseForm

    ''' <summary>購買一覧の利用権限</summary>
    Public Enum SalesPermission
        ''' <summary>入力のみ（検索・分析タブなし）</summary>
        User
        ''' <summary>全機能</summary>
        Admin
    End Enum

    ''' <summary>M_INFO.SALES_PASSWORD</summary>
    Public Shared Property SalesPassword As String = ""
    ''' <summary>最後に入力して認められたパスワード</summary>
    Public Shared Property LastInputPassword As String = ""
    ''' <summary>最後に認められた権限</summary>
    Public Shared Property LastSalesPermission As SalesPermission = SalesPermission.Admin

    Public Sub New()
        InitializeComponent()
        ' Pressing Escape then runs btnCancel_Click, which closes the dialog with Cancel.
        Me.EscapeButton = Me.btnCancel
    End Sub

    ''' <summary>
    ''' 購買パスワードをデータベースから読み込みます。
    ''' </summary>
    Public Shared Sub GetSalesPassword()
        ' btnOK_Click compares against the shared SalesPassword, so this must run before the
        ' dialog is shown. Otherwise the check uses whatever value was last loaded.
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            SalesPassword = CStr(ma.ExecuteScalar("SALES_PASSWORD", "M_INFO", "", "", ""))
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' String.Equals compares ordinally and is case-sensitive. On a mismatch the dialog stays
        ' open with the text selected so the user can retype.
        If Not SalesPassword.Equals(Me.txtPassword.Text) Then
            MsgBox("パスワードが違います。", MsgBoxStyle.Exclamation, Me.Text)
            Me.txtPassword.SelectAll()
            Me.txtPassword.Focus()
            Return
        End If
        ' Only a matching password reaches here, so LastInputPassword and Admin permission are
        ' always recorded together. Both are shared and outlive this instance, so callers can read
        ' them after OK.
        LastInputPassword = Me.txtPassword.Text
        LastSalesPermission = SalesPermission.Admin
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnInputOnly_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInputOnly.Click
        ' Input-only access asks for no password and leaves LastInputPassword untouched. It may
        ' still hold the value from an earlier Admin approval.
        LastSalesPermission = SalesPermission.User
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
