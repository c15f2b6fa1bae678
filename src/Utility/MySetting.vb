Imports System.IO

Namespace Utility

    ''' <summary>
    ''' アプリケーションの定数と状態
    ''' </summary>
    Public NotInheritable Class MySetting

        ''' <summary>
        ''' Per-user folder under the roaming application data path. The history, settings, license
        ''' and default database files all live here.
        ''' </summary>
        Private Shared ReadOnly AppFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "TelreLin")
        ''' <summary>
        ''' Folder of the running assembly, used for files that ship with the program, such as the
        ''' blank database and the icon.
        ''' </summary>
        Private Shared ReadOnly ExeFolder As String = Path.GetDirectoryName(GetType(MySetting).Assembly.Location)
        Private Shared ReadOnly HistoryFilename As String = Path.Combine(AppFolder, "history.txt")
        ''' <summary>
        ''' Upper bound on the number of history entries, enforced by AddHistory when it trims the
        ''' list.
        ''' </summary>
        Private Const HistoryMax As Integer = 10

        ''' <summary>設定ファイル</summary>
        Public Shared ReadOnly Property IniFilename As String = Path.Combine(AppFolder, "setting.ini")
        ''' <summary>購入コード・ライセンスコードを保存する隠しファイル</summary>
        Public Shared ReadOnly Property LicenseFileName As String = Path.Combine(AppFolder, ".license")
        ''' <summary>初期のデータベースファイル</summary>
        Public Shared ReadOnly Property DefaultDataBaseFilename As String = Path.Combine(AppFolder, "database.dat")
        ''' <summary>初回起動時にコピーする空のデータベース（実行ファイルと同じフォルダ）</summary>
        Public Shared ReadOnly Property WhiteDataBaseFilename As String = Path.Combine(ExeFolder, "White.mdb")
        ''' <summary>バージョン1からの移行に使う2.0のデータベース</summary>
        Public Shared ReadOnly Property OldDataBase As String = Path.Combine(ExeFolder, "White.mdb")
        ''' <summary>フォームのアイコン</summary>
        Public Shared ReadOnly Property IconFilename As String = Path.Combine(ExeFolder, "TelreLin.ico")
        ''' <summary>バージョン1の引継ぎを済ませた（または断った）印のファイル</summary>
        Public Shared ReadOnly Property TakeOverFileName As String = Path.Combine(AppFolder, "takeover")

        ''' <summary>試用期限を保存するレジストリキー（HKCU）</summary>
        Public Shared ReadOnly Property TrialLimitRegistry As String = "Software\TelreLin\CustomerManager"
        Public Shared ReadOnly Property ProductCode As String = "TLCM2"
        Public Shared ReadOnly Property DataBasePassword As String = "tlcm2db"
        ''' <summary>日付なしを表す最小の日付</summary>
        Public Shared ReadOnly Property MinDate As Date = #1/1/1900#
        ''' <summary>
        ''' These encodings are resolved once, when the class is first used, so every caller shares
        ''' the same instances.
        ''' </summary>
        Public Shared ReadOnly Property ShiftJisEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        ''' <summary>
        ''' Passing False to UTF8Encoding means it writes no byte order mark.
        ''' </summary>
        Public Shared ReadOnly Property Utf8Encoding As System.Text.Encoding = New System.Text.UTF8Encoding(False)

        ''' <summary>試用中</summary>
        Public Shared Property IsTrial As Boolean = False
        ''' <summary>強制終了中（確認・保存・エラーレポートをしない）</summary>
        Public Shared Property ForceExit As Boolean = False
        ''' <summary>エラーメッセージを表示する（False のときはレポートを確認なしで送る）</summary>
        Public Shared Property ShowErrorMessage As Boolean = True
        Public Shared Property DownloadType As Integer = 1
        ''' <summary>メインフォーム</summary>
        Public Shared Property MainForm As Form

        ''' <summary>
        ''' データベースの使用履歴に追加します（新しい順、最大10件）
        ''' </summary>
        Public Shared Sub AddHistory(ByVal path As String)
            ' Copies the stored entries into a list so they can be reordered.
            Dim list As New List(Of String)(GetHistories())
            ' Removing before inserting at the top moves an existing path to the front instead of
            ' duplicating it. Remove deletes only the first exact, case-sensitive match.
            list.Remove(path)
            list.Insert(0, path)
            ' With 11 entries after the insert, RemoveRange(10, 1) drops the oldest, which is the
            ' last one.
            If HistoryMax < list.Count Then list.RemoveRange(HistoryMax, list.Count - HistoryMax)
            ' Makes sure the folder exists, so the first write on a fresh profile does not fail.
            ' If the folder already exists, nothing changes.
            Directory.CreateDirectory(AppFolder)
            File.WriteAllLines(HistoryFilename, list.ToArray(), System.Text.Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' データベースの使用履歴（新しい順）
        ''' </summary>
        Public Shared Function GetHistories() As IEnumerable(Of String)
            ' When there is no history file yet, the result is an empty sequence rather than an
            ' error.
            If Not File.Exists(HistoryFilename) Then Return New String() {}
            ' Blank lines are dropped, so an empty line in the file never appears as a history
            ' entry.
            Return File.ReadAllLines(HistoryFilename, System.Text.Encoding.UTF8).Where(Function(p) p <> "").ToList()
        End Function

    End Class

End Namespace
