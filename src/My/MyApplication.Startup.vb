Imports TelreLin.Utility
Imports Fensavex.IO
Imports Fensavex.DB

Namespace My

    ''' <summary>
    ''' アプリケーション イベントは、MyApplication オブジェクトで使用できます:
    ''' Startup:        アプリケーションの起動時に、フォームが読み込まれる前に発生します
    ''' Shutdown:        すべてのフォームが閉じられた後に発生します
    ''' UnhandledException:        処理されない例外が発生した時に発生します
    ''' StartupNextInstance:    単一インスタンス アプリケーションが起動されたときに発生します
    ''' NetworkAvailabilityChanged:        ネットワーク接続が接続または切断されされたときに発生します
    ''' </summary>
    Partial Class MyApplication

        Public Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim message As String = ""
            Dim first As Boolean = False
            Dim firstRun As Boolean = False
            ' Amounts are written and read with the currency sign of Japanese Windows, "\" (SalesConfig.PriceFormat).
            Dim ja As Globalization.CultureInfo = CType(Globalization.CultureInfo.GetCultureInfo("ja-JP").Clone(), Globalization.CultureInfo)
            ja.NumberFormat.CurrencySymbol = "\"
            Globalization.CultureInfo.DefaultThreadCurrentCulture = ja
            Threading.Thread.CurrentThread.CurrentCulture = ja
            ' A missing settings file marks a first run; the file is created so Load always finds
            ' one.
            If Not System.IO.File.Exists(MySetting.IniFilename) Then
                first = True
                MakeIniFile(first)
            End If
            Ini.Load()
            Ini.HiddenLoad()
            ErrorReport.Flg = False
            CheckTrial()

            ' On a first run a missing database is replaced without asking; otherwise the user
            ' must agree or startup is cancelled.
            If System.IO.File.Exists(Ini.Basic.DataBasePath) Then
                first = False
            Else
                If first = False Then
                    message = "以下のデータベースが見つかりません。{0}{0}{1}{0}{0}初期のデータベースを開きますか？{0}"
                    message += "［いいえ］を押すとアプリケーションを終了します。"
                    message = String.Format(message, vbLf, Ini.Basic.DataBasePath)
                    If MsgBox(message, MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.ProductName) <> MsgBoxResult.Yes Then
                        e.Cancel = True
                        Return
                    End If
                End If
                Ini.Basic.DataBasePath = MySetting.DefaultDataBaseFilename
                If Not System.IO.File.Exists(Ini.Basic.DataBasePath) Then
                    ' The blank template is copied only when the default file is absent, and only
                    ' then is initial data added.
                    System.IO.File.Copy(MySetting.WhiteDataBaseFilename, Ini.Basic.DataBasePath, True)
                    firstRun = True
                End If
                Ini.Save()
            End If
            MDBAssist.SetConnectionString(Ini.Basic.DataBasePath, "Admin", MySetting.DataBasePassword)
            MySetting.AddHistory(Ini.Basic.DataBasePath)
            ComUpdate.UpdateDataBase()
            ' Initial data is inserted after UpdateDataBase has upgraded the new file.
            If firstRun Then
                ComFunction.SetInitialData()
            End If
            AutoBackup()
            SetStartupParameters(e.CommandLine)
            If Not ConfirmStartupPassword(e) Then
                Return
            End If
        End Sub

    End Class

End Namespace
