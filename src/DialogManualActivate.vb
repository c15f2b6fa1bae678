Imports System.IO
Imports TelreLin.Utility

Public Class DialogManualActivate

#Region "コンストラクタ"

    Private Sub DialogManualActivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

#End Region

    ''' <summary>
    ''' Only upper-case letters, digits and the hyphen may appear in the license box; the
    ''' TextChanged handler strips every other character.
    ''' </summary>
    Private Const ALPHA As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789-"

    ''' <summary>
    ''' Re-entrancy guard: the TextChanged handler assigns txt.Text, which raises TextChanged again,
    ''' so while this is True the nested call returns at once.
    ''' </summary>
    Private textChanging As Boolean = False

#Region "ボタン クリック"

    ''' <summary>
    ''' Validates the typed key, obtains a serial code if none is stored, then calls SendLicenseKey;
    ''' the dialog closes with OK only when that returns True.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim message As String = ""

        ' What is license code?
        If String.IsNullOrEmpty(txtLicense1.Text) Then
            message = "ライセンスキーが入力されていません。"
            MsgBox(message, MsgBoxStyle.Information, Text)
            txtLicense1.Focus()
            txtLicense1.SelectAll()
            Return
        End If

        ' What is license code?
        If Not txtLicense1.Text.Length >= 24 Then
            message = "入力されたライセンスキーに誤りがあります。"
            MsgBox(message, MsgBoxStyle.Information, Text)
            txtLicense1.Focus()
            txtLicense1.SelectAll()
            Return
        End If

        Try
            lblMessage.Visible = True
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the label and wait cursor paint before the blocking network calls
            ' below.
            Application.DoEvents()

            ' Get New Serial Code
            If String.IsNullOrEmpty(Ini.Basic.SerialCode) _
                Then ComUpdate.GetNewSerialCode()

            ' Did you get it?
            If String.IsNullOrEmpty(Ini.Basic.SerialCode) Then
                message = "ライセンスキーの登録に失敗しました。{0}インターネットにつながっていない可能性があります。"
                message = String.Format(message, vbLf)
                MsgBox(message, MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            ' Send
            If Not SendLicenseKey() Then Exit Sub
            MsgBox("ライセンスキー登録が完了しました。", MsgBoxStyle.Information, "完了メッセージ")

            ' Setting DialogResult before Close lets the caller of ShowDialog see OK; every other
            ' path leaves the dialog open for another try.
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        Catch
        Finally
            ' The Finally block restores the label and cursor on every way out of the Try,
            ' including Exit Sub and Close.
            lblMessage.Visible = False
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Posts product code, serial and hyphen-free license. Returns True only for an "ok" reply,
    ''' after saving the license and leaving trial mode; any other reply shows a message and returns
    ''' False.
    ''' </summary>
    Private Function SendLicenseKey() As Boolean
        Dim message As String = ""
        Dim response As String
        Dim license As String = txtLicense1.Text.Replace("-", "")
        Dim inputs As Dictionary(Of String, String)

        ' Hozon
        inputs = New Dictionary(Of String, String)
        inputs("p_code") = MySetting.ProductCode
        inputs("serial") = Ini.Basic.SerialCode
        inputs("license") = license

        ' ライセンスキー問い合わせ
        response = Communications _
            .SubmitPostData( _
                "http://www.vendor-updates.example/PRODUCTS/CustomerManager/upd/license_check.php", _
                inputs, _
                MySetting.Utf8Encoding)
        ' Every "license=" occurrence is removed, so a reply "license=ok" becomes "ok".
        response = response.Replace("license=", "")

        ' The comparison is exact and case-sensitive, so a reply such as "OK" goes to the message
        ' branch.
        If response.Equals("ok") Then
            Ini.Basic.LicenseCode = license
            Ini.HiddenSave()
            MySetting.IsTrial = False
            Return True
        End If

        ' A non-empty reply other than "ok" is shown verbatim; an empty reply gets the
        ' connectivity and firewall hint instead.
        If Not String.IsNullOrEmpty(response) Then
            MsgBox(response, MsgBoxStyle.Information, Text)
        Else
            message = "ライセンスキーの登録に失敗しました。{0}インターネットにつながっていない可能性があります。{0}{0}" + _
                "セキュリティソフト等をお使いの場合は、{0}ファイアウォール例外などに、{0}顧客マネージャーを追加することで解決する場合があります。"
            message = String.Format(message, vbLf)
            MsgBox(message, MsgBoxStyle.Information, Text)
        End If

        Return False
    End Function

#End Region

#Region "入力欄変更処理"

    Private Sub txtLicense1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicense1.TextChanged
        If textChanging Then Exit Sub
        textChanging = True

        ' Example: typing "ab#1" gives "AB#1" after ToUpper, the loop keeps "AB1", and that
        ' becomes the new text; each Char is converted to a one-character String for Contains.
        Dim txt As TextBox = DirectCast(sender, TextBox)
        txt.Text = txt.Text.ToUpper

        ' 許可された文字だけか？
        Dim clean As String = ""
        Dim ch As String
        For Each ch In txt.Text
            If ALPHA.Contains(ch) Then
                clean += ch
            End If
        Next

        ' 不正な文字は含まれていなかったか？
        If txt.Text = clean Then
            ' Nothing was removed, so the text is not reassigned and the guard is cleared.
            textChanging = False
            Exit Sub
        End If

        ' 不正な文字削除後の結果を更新
        Dim ss As Integer = txt.SelectionStart
        txt.Text = clean
        txt.SelectionStart = ss

        textChanging = False
    End Sub

#End Region

#Region "ライセンスのご購入はこちら クリック"

    Private Sub lnkFENSAVEX_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFENSAVEX.LinkClicked
        Execute.OpenUrl("http://www.vendor.example/products/customer/license.html", True)
    End Sub

#End Region

#Region "Public Method"
    ''' <summary>
    ''' ライセンス手動登録ダイアログを表示してライセンス登録を行う
    ''' </summary>
    ''' <param name="owner">親フォーム</param>
    ''' <remarks></remarks>
    Public Shared Sub RegistLicense(ByVal owner As Form)
        ' Using disposes the form once the modal ShowDialog returns; the dialog result is not
        ' examined here.
        Using dlg As New DialogManualActivate()
            dlg.ShowDialog(owner)
        End Using
    End Sub
    ''' <summary>
    ''' ライセンス解除
    ''' </summary>
    ''' <param name="owner">親フォーム</param>
    ''' <remarks></remarks>
    Public Shared Sub ReleaseLicense(ByVal owner As Form, Optional ByVal message As ToolStripLabel = Nothing)
        ' Do we want to release?
        Dim licFile As String = MySetting.LicenseFileName
        ' With no license file, or with no stored code below, the method only marks trial mode and
        ' returns without contacting the server.
        If Not File.Exists(licFile) Then
            MySetting.IsTrial = True
            Exit Sub
        End If

        ' Get license code
        Dim licCode As String = Ini.Basic.LicenseCode
        If String.IsNullOrEmpty(licCode) Then
            MySetting.IsTrial = True
            Exit Sub
        End If

        ' Release?
        Dim msg As String = "ライセンス解除を行ったパソコンで{1}{0}をご利用いただくためには{1}再度ライセンス登録をしていただく必要があります。{1}{1}ライセンスの解除を行ってもよろしいですか？"
        ' {0} receives the product name and {1} a line feed.
        msg = String.Format(msg, My.Application.Info.ProductName, vbLf)
        ' Any answer other than Yes cancels with nothing changed.
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, My.Application.Info.ProductName) _
            <> MsgBoxResult.Yes Then Exit Sub

        Try
            ' The status label is updated only when the caller passes one.
            owner.UseWaitCursor = True
            If Not message Is Nothing Then
                message.Text = "ライセンス解除中..."
            End If

            ' Send message
            Dim inputs As Dictionary(Of String, String)

            ' Hozon
            inputs = New Dictionary(Of String, String)
            inputs("p_code") = MySetting.ProductCode
            inputs("serial") = Ini.Basic.SerialCode
            inputs("license") = licCode

            ' ライセンス解除依頼（サーバー側でtrialをセットしてくれる）
            Dim response As String
            response = Communications.SubmitPostData( _
                "http://www.vendor-updates.example/PRODUCTS/CustomerManager/upd/license_reset.php", _
                inputs, _
                MySetting.Utf8Encoding)
            response = response.Replace("license=", "")

            ' On "ok" the stored code is cleared and saved. Another non-empty reply is shown and
            ' the flow still reaches the exit message. Only an empty reply returns early without
            ' closing the application.
            If response.Equals("ok") Then
                Ini.Basic.LicenseCode = ""
                Ini.HiddenSave()
            ElseIf Not String.IsNullOrEmpty(response) Then
                MsgBox(response, MsgBoxStyle.Information, My.Application.Info.ProductName)
            Else
                msg = "ライセンスの解除に失敗しました。{0}インターネットにつながっていない可能性があります。{0}{0}セキュリティソフトをお使いの場合は、{0}ファイアウォール例外などに、{0}顧客マネージャーを追加することで解決する場合があります。"
                msg = String.Format(msg, vbLf)
                MsgBox(msg, MsgBoxStyle.Information, My.Application.Info.ProductName)
                Exit Sub
            End If

            ' 終了メッセージ
            msg = "ライセンスを解除しました。{0}アプリケーションを終了します。"
            msg = String.Format(msg, vbLf)
            MsgBox(msg, MsgBoxStyle.Information, My.Application.Info.ProductName)
            ' ForceExit is set before Application.Exit closes the application's forms.
            MySetting.ForceExit = True
            Application.Exit()
        Catch
        Finally
            ' The owner's wait cursor is cleared on every way out of the Try, including the early
            ' Exit Sub.
            owner.UseWaitCursor = False
        End Try
    End Sub
#End Region

End Class
