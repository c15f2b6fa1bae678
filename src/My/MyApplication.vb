Imports Microsoft.Win32
Imports TelreLin.Utility

Namespace My

    Partial Class MyApplication

        ''' <summary>
        ''' Copies each launch argument into FormCustomer.CommandLine; a null or empty collection
        ''' leaves it untouched.
        ''' </summary>
        Private Sub SetStartupParameters(param As System.Collections.ObjectModel.ReadOnlyCollection(Of String))
            If param Is Nothing OrElse 0 >= param.Count Then
                Return
            End If
            For Each c As String In param
                FormCustomer.CommandLine.Add(c)
            Next
        End Sub

        ''' <summary>
        ''' 起動パスワードの入力を求めるダイアログを表示します
        ''' </summary>
        ''' <param name="e"></param>
        ''' <returns>キャンセルがクリックされた場合 False</returns>
        ''' <remarks></remarks>
        Public Function ConfirmStartupPassword(e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) As Boolean
            ' The stored password is reloaded first so HasPassword reflects the current setting;
            ' with no password set, startup continues without a dialog.
            DialogConfirmPassword.ReloadPassword()
            If Not My.Forms.DialogConfirmPassword.HasPassword Then Return True
            Using confirm As New DialogConfirmPassword()
                If confirm.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                    ' Any result other than OK cancels startup. ForceExit is set before Exit so a
                    ' later unhandled exception closes quietly instead of offering a report.
                    MySetting.ForceExit = True
                    e.Cancel = True
                    System.Windows.Forms.Application.Exit()
                    Return False
                End If
            End Using
            Return True
        End Function

        ''' <summary>
        ''' 未処理の例外が発生した時に発生するイベントのハンドラです
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Public Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Once ForceExit is set, any further exception just closes the application without a
            ' message or report.
            If MySetting.ForceExit Then
                System.Windows.Forms.Application.Exit()
                Return
            End If
            Dim msg As String = ""
            Dim res As MsgBoxResult
            Dim title As String = My.Application.Info.ProductName
            Dim style As MsgBoxStyle
            style = MsgBoxStyle.Information
            res = MsgBoxResult.Ok
            ' Set before any dialog, so an exception raised while this handler is reporting does
            ' not start a second report.
            MySetting.ForceExit = True

            ' InvalidProgramException ends the handler with no message and no report.
            If TypeOf e.Exception Is System.InvalidProgramException Then
                Return
            End If
            If TypeOf e.Exception Is System.Data.OleDb.OleDbException Then
                Dim ex As OleDb.OleDbException = DirectCast(e.Exception, OleDb.OleDbException)
                ' Mono's OleDbException has no Errors; the handler then goes on as for other errors.
                Try
                For Each er As OleDb.OleDbError In ex.Errors
                    Dim err As Integer = er.NativeError
                    Select Case err
                        ' This native error code shows a database-not-found message and exits
                        ' without a report. Other codes are appended to the title, one per
                        ' OleDbError.
                        Case -534578963
                            msg = "データベースが見つかりません。" & vbLf & vbLf & "アプリケーションを終了します。"
                            MsgBox(msg, MsgBoxStyle.Information, title)
                            MySetting.ForceExit = True
                            System.Windows.Forms.Application.Exit()
                            Return
                    End Select
                    title += " " + er.NativeError.ToString
                Next
                Catch nie As NotImplementedException
                End Try
            End If
            ' With error messages turned off, res stays Ok and the report is sent without asking;
            ' only an explicit No skips it.
            If MySetting.ShowErrorMessage Then
                msg = "予期せぬエラーが発生したため、処理を中止しました。{0}ご迷惑をおかけして申し訳ございません。"
                msg += "{0}{0}品質向上のため、レポートを送信してもよろしいですか？"
                style = MsgBoxStyle.Question + MsgBoxStyle.YesNo
                msg = String.Format(msg, vbLf)
                res = MsgBox(msg, style, title)
            End If

            ' Whether or not a report is sent, the handler then ends the process with End.
            If res = MsgBoxResult.Ok OrElse res = MsgBoxResult.Yes Then
                Dim param As New Dictionary(Of String, String)
                param.Add("p_code", MySetting.ProductCode)
                param.Add("serial", Ini.Basic.SerialCode)
                param.Add("ver", My.Application.Info.Version.ToString(4))
                param.Add("dbver", If(ComUpdate.DataBaseVersion Is Nothing, "0.0.0.0", ComUpdate.DataBaseVersion.ToString(4)))
                param.Add("message", e.Exception.Message)
                param.Add("stack_trace", e.Exception.StackTrace)
                Communications.SubmitPostData("http://www.vendor.example/PRODUCTS/CustomerManager/err/report.php", param, MySetting.Utf8Encoding)
            End If
            End
        End Sub

        Public Sub MyApplication_StartupNextInstance(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            Dim ar As New List(Of String)
            For Each s As String In e.CommandLine
                ar.Add(s)
            Next
            ' A second launch with no arguments returns before BringToForeground is set. Arguments
            ' are only forwarded when the main form is a FormCustomer.
            If ar.Count <= 0 Then Return
            If MySetting.MainForm IsNot Nothing AndAlso TypeOf MySetting.MainForm Is FormCustomer Then
                Dim form As FormCustomer = CType(MySetting.MainForm, FormCustomer)
                form.RunCommand(ar.ToArray)
            End If
            e.BringToForeground = True
        End Sub

        Private Sub MakeIniFile(ByRef is_first As Boolean)
            Ini.Create()
        End Sub

        Private Sub takeOverOldData(ByRef is_first As Boolean)
            ' The marker file means the takeover was done, or declined with "don't show next";
            ' while it exists the question is never asked again.
            If System.IO.File.Exists(MySetting.TakeOverFileName) Then Return
            Dim path As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            path &= "\CustomerManagerPro+\setting.ini"
            If Not System.IO.File.Exists(path) Then Return
            Dim msg As String = ""
            msg = "バージョン1の情報を引き継ぎますか？" & vbLf & vbLf _
                & "[はい]を押すと以下の情報が引き継がれます。" & vbLf & vbLf _
                & "・設定情報（接続先など)" & vbLf _
                & "・データベースファイル" & vbLf _
                & "・ライセンス情報" & vbLf & vbLf _
                & "引き継ぎ処理を実行すると、" & vbLf _
                & "Pro, Pro+は旧バージョンからライセンスが解除されます。" & vbLf & vbLf _
                & "この処理は起動後に手動で実行することが可能です。" & vbLf _
                & "詳しくは操作マニュアルをご確認ください。"
            Using dlg As New DialogConfirmMessage(msg, My.Application.Info.ProductName + " 更新確認")
                dlg.Width = 360
                dlg.Height = 290
                ' Declining without DontShowNext writes no marker, so the question returns on the
                ' next start.
                If dlg.ShowDialog <> DialogResult.Yes Then
                    If dlg.DontShowNext Then
                        Using s As New System.IO.StreamWriter(MySetting.TakeOverFileName)
                        End Using
                    End If
                    Return
                End If
            End Using
            Ini.TakeOverOldIniFile(path)
            If Not String.IsNullOrEmpty(Ini.Basic.DataBasePath) _
            AndAlso System.IO.File.Exists(Ini.Basic.DataBasePath) Then
                Dim fi As New System.IO.FileInfo(Ini.Basic.DataBasePath)
                Dim p As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                ' Only a database in a folder directly under the application data folder is
                ' copied. A database elsewhere stays put and keeps the path from the old settings.
                If Not String.IsNullOrEmpty(p) AndAlso Not fi Is Nothing _
                AndAlso fi.Directory.Parent.FullName.Equals(p) Then
                    Dim fi2 As New System.IO.FileInfo(MySetting.DefaultDataBaseFilename)
                    Dim fp As String = fi2.FullName
                    Dim i As Integer = 1
                    ' Takes the first free name: the default name, then database1.dat,
                    ' database2.dat and so on, so an existing file is never overwritten.
                    While System.IO.File.Exists(fp)
                        fp = fi2.DirectoryName & "\database" & i.ToString & ".dat"
                        i += 1
                    End While
                    fi.CopyTo(fp)
                    Ini.Basic.DataBasePath = fp
                    Ini.Save()
                End If
            End If
            ' The marker is written only after the settings and database are taken over, so a
            ' failure before here leaves the question to be asked again.
            Using s As New System.IO.StreamWriter(MySetting.TakeOverFileName)
            End Using
            takeOverLicense()
            ' is_first is cleared through ByRef so the caller no longer treats this as a first
            ' run.
            is_first = False
        End Sub

        Private Sub takeOverLicense()
            ' Runs only when no licence code is set, so an existing licence is never replaced by
            ' registry values.
            If Not String.IsNullOrEmpty(Ini.Basic.LicenseCode) Then Return
            Dim key_path As String = "SOFTWARE\FENSAVEX\"
            Dim del_path As String = "SOFTWARE\FENSAVEX\"
            key_path &= "CustomerManagerPro+\Private"
            del_path &= "CustomerManagerPro+"
            Dim rkey As RegistryKey = Registry.CurrentUser.OpenSubKey(key_path, True)
            If rkey Is Nothing Then Return
            Dim license As String = CStr(rkey.GetValue("LicenseKey"))
            Dim serial As String = CStr(rkey.GetValue("SerialCode"))
            ' The serial is decrypted first because it is the key for the licence value.
            serial = Encrypt.Decrypt(serial, "cmfserial")
            license = Encrypt.Decrypt(license, serial)
            Ini.Basic.SerialCode = serial
            Ini.Basic.LicenseCode = license
            Ini.HiddenSave()
            ' The old registry tree is removed only after the values have been saved.
            Registry.CurrentUser.DeleteSubKeyTree(del_path)
            rkey.Close()
        End Sub

        Private Sub CheckTrial()
            Dim path As String = MySetting.LicenseFileName
            ' With a licence code present, the trial check is skipped and IsTrial is left
            ' unchanged.
            If Not String.IsNullOrEmpty(Ini.Basic.LicenseCode) Then
                Return
            End If
            MySetting.IsTrial = True
            Dim rKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(MySetting.TrialLimitRegistry, True)
            Dim lim As String = ""
            ' A missing key yields the sentinel string and a missing value yields Nothing; both
            ' take the first-trial branch.
            Dim tmp As String = CType(If(rKey Is Nothing, "h7Zf2Z5t9UQivsCBywf6", rKey.GetValue("Settings")), String)
            If tmp Is Nothing OrElse tmp.Equals("h7Zf2Z5t9UQivsCBywf6") Then
                ' The first trial start stores a limit of today plus 14 days as yyyy/MM/dd.
                Dim s As String = Now.AddDays(14).ToString("yyyy/MM/dd")
                lim = s
                s = Encrypt.Encrypt(s, Encrypt.NormalKey)
                rKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MySetting.TrialLimitRegistry, Microsoft.Win32.RegistryKeyPermissionCheck.Default)
                rKey.SetValue("Settings", s)
            Else
                Dim d As String = Encrypt.Decrypt(tmp, Encrypt.NormalKey)
                ' A value that does not decrypt to a date leaves lim empty, and the dialog gets
                ' "".
                If IsDate(d) Then
                    lim = CDate(d).ToString("yyyy/MM/dd")
                End If
            End If
            rKey.Close()
            Using dlg As New DialogActivate(lim)
                ' OK and Ignore continue startup; any other result ends the process.
                Select Case dlg.ShowDialog
                    Case Windows.Forms.DialogResult.OK
                    Case Windows.Forms.DialogResult.Ignore
                    Case Else
                        End
                End Select
            End Using
        End Sub

        Private Sub AutoBackup()
            Try
                Dim fi As New System.IO.FileInfo(Ini.Basic.DataBasePath)
                ' h is the database file name without its extension, e.g. "customer.dat" gives
                ' "customer".
                Dim h As String = fi.Name.Replace(fi.Extension, "")
                Dim d As String = fi.DirectoryName & "\.backup_" & My.Application.Info.AssemblyName
                Dim di As New System.IO.DirectoryInfo(d)
                If Not di.Exists Then
                    di.Create()
                End If
                ' At most one backup a day, named bu_customer_yyyyMMdd.bak; a later start on the
                ' same day keeps the existing file.
                Dim p As String = String.Format("{0}\bu_{1}_{2:yyyyMMdd}.bak", d, h, Now)
                If Not System.IO.File.Exists(p) Then
                    DataBase.BackupDataBase(p)
                End If

                Dim i As Integer = 0
                Dim s() As System.IO.FileInfo = di.GetFiles()
                Dim ar As New List(Of String)
                For Each f As System.IO.FileInfo In s
                    Dim fn As String = "bu_" & h & "_"
                    If f.Name.Contains(fn) Then
                        ar.Add(f.FullName)
                    End If
                Next
                ' yyyyMMdd names sort in date order, so the oldest backups come first and are
                ' deleted until seven remain.
                ar.Sort()
                While 7 < ar.Count
                    Try
                        System.IO.File.Delete(ar(0))
                    Catch
                    End Try
                    ar.RemoveAt(0)
                End While
            Catch ex As Exception
                ' Any failure only shows a warning; startup continues without a backup.
                Dim msg As String = "起動時の自動バックアップ作成に失敗しました。"
                msg += vbCrLf + vbCrLf + "データベースが設置されているフォルダーに権限が正しく設定されているかどうかご確認ください。"
                MsgBox(msg, MsgBoxStyle.Exclamation, "バックアップエラー")
            End Try
        End Sub

    End Class

End Namespace
