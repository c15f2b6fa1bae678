Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports TelreLin.Utility
Imports TelreLin.Utility.ComUpdate
Imports TelreLin.Utility.Communications
Imports TelreLin.Utility.Ini
Imports TelreLin.Utility.MySetting

Public Class DialogActivate

    Private trialOver As Boolean = False
    Private buttonClicked As Boolean = False

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="ymd"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ymd As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' The icon file is optional, so the form keeps its default icon when the file is absent.
        If IO.File.Exists(IconFilename) Then
            Me.Icon = New Icon(IconFilename)
        End If

        Dim today As Date = Date.Now.ToString("yyyy/MM/dd")
        Dim trial As Date = Nothing
        If IsDate(ymd) Then
            trial = CDate(ymd)
        Else
            trial = MySetting.MinDate
        End If

        '過ぎてる時は、認証を促す
        If trial <= today Then
            Me.lblLeft.Text = "（試用期限を過ぎています。ライセンス認証をしてください。）"
            Me.btnTrial.Enabled = False
            Me.trialOver = True
        Else
            Dim dayLeft As Integer = 0

            ' dayLeft counts whole days from today to the trial date, so a trial date 10 days
            ' ahead gives 10, and the label shows the day before it as the last day of use.
            dayLeft = DateDiff(DateInterval.Day, today, trial)

            ' With 1 day left the trial date is tomorrow, so today is the last day. With 2 days
            ' left, tomorrow is the last day.
            If dayLeft = 1 Then
                Me.lblLeft.Text = String.Format("（本日まで、試用が可能です。）", trial.AddDays(-1))
            ElseIf dayLeft = 2 Then
                Me.lblLeft.Text = String.Format("（明日まで、試用が可能です。）", trial.AddDays(-1))
            Else
                Me.lblLeft.Text = String.Format("（{0:yyyy年MM月dd日}まで、試用が可能です。）", trial.AddDays(-1))
            End If
        End If

        ' The Tag keeps the enabled state decided above. Activation disables the button, and
        ' RunWorkerCompleted reads this Tag to restore it, so an expired trial never gets its
        ' trial button back.
        Me.btnTrial.Tag = Me.btnTrial.Enabled

    End Sub

    Private Sub DialogActivate_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The application exits if the trial is over, or if the form closes without either button
        ' and without OK. Pressing the trial button sets buttonClicked, so returning Ignore lets
        ' startup continue. A successful activation clears trialOver and sets OK before closing,
        ' so it does not exit.
        If Me.trialOver OrElse ((Not Me.buttonClicked) AndAlso Me.DialogResult <> DialogResult.OK) Then
            ForceExit = True
            Application.Exit()
        End If

    End Sub

    Private Sub DialogActivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub rdoTrial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim rdo As RadioButton = DirectCast(sender, RadioButton)

        ' CheckedChanged fires for the button being unchecked too, so only the newly checked one
        ' acts.
        If Not rdo.Checked Then Return

        Me.txtLicense.ReadOnly = True

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click, btnTrial.Click
        '試用制限付き起動の場合
        If sender Is btnTrial Then
            buttonClicked = True
            DialogResult = System.Windows.Forms.DialogResult.Ignore
            Return
        End If

        Me.Text = Me.Text & " 認証中..."
        ' All inputs are locked while the worker runs, which also prevents a second RunWorkerAsync
        ' call while it is busy.
        Me.btnTrial.Enabled = False
        Me.btnActivate.Enabled = False
        Me.txtLicense.ReadOnly = True
        Me.bwRegist.RunWorkerAsync(Me.Handle)
    End Sub

    Private Sub bwRegist_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwRegist.DoWork

        Dim errMsg As String = ""

        ' A missing serial is requested first. If it is still empty, False produces the generic
        ' failure message.
        If String.IsNullOrEmpty(Ini.Basic.SerialCode) Then GetNewSerialCode()
        If String.IsNullOrEmpty(Ini.Basic.SerialCode) Then
            e.Result = False
            Return
        End If

        ' Hyphens are stripped, so "ABCD-EFGH" is both sent and stored as "ABCDEFGH".
        Dim license As String = Me.txtLicense.Text.Replace("-", "")
        Dim data As New Dictionary(Of String, String)

        data("p_code") = ProductCode
        data("serial") = Ini.Basic.SerialCode
        data("license") = license

        Dim result As String = SubmitPostData("http://www.vendor.example/PRODUCTS/CustomerManager/upd/license_check.php", data, MySetting.Utf8Encoding)

        ' A reply of "license=ok" becomes "ok". Any other non-empty reply is passed on as text to
        ' display.
        result = result.Replace("license=", "")

        ' The result type tells RunWorkerCompleted what happened: True means activated, a String
        ' is a server message, and False means no answer.
        Select Case True
            Case result.Equals("ok")
                Ini.Basic.LicenseCode = license
                HiddenSave()
                IsTrial = False
                e.Result = True

            Case Not String.IsNullOrEmpty(result)
                e.Result = result

            Case Else
                e.Result = False

        End Select

    End Sub

    Private Sub bwRegist_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwRegist.RunWorkerCompleted

        ' Strings are tested first because CBool would throw on message text.
        If TypeOf e.Result Is String Then
            MsgBox(e.Result, MsgBoxStyle.Information, Me.Text)
        ElseIf CBool(e.Result) Then
            MsgBox("ライセンスキーの登録が完了しました。", MsgBoxStyle.Information, Me.Text)
            Me.trialOver = False
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Return
        Else
            '失敗したとき
            Dim msg As String = "ライセンスキーの登録に失敗しました。{0}インターネットにつながっていない可能性があります。{0}{0}" & _
                "セキュリティソフト等をお使いの場合は、{0}ファイアウォール例外などに、{0}顧客マネージャーを追加することで解決する場合があります。"
            msg = String.Format(msg, vbLf)
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
        End If

        ' After a message or a failure, the controls return to their pre-activation state and the
        ' user can retry.
        Me.btnTrial.Enabled = CBool(Me.btnTrial.Tag)
        Me.btnActivate.Enabled = True
        Me.txtLicense.ReadOnly = False
        Me.Text = "起動確認"

    End Sub

End Class
