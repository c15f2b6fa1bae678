Imports System.IO
Imports System.Reflection
Imports System.Text

Namespace Utility

    ''' <summary>
    ''' 設定ファイル（[グループ] と キー=値 の INI 形式）。購入コードとライセンスコードは
    ''' 設定ファイルには書かず、暗号化して隠しファイル（MySetting.LicenseFileName）に保存します。
    ''' </summary>
    Public NotInheritable Class Ini

        ''' <summary>
        ''' Keys in Group.Property form that are written to and read from the encrypted file only;
        ''' every other item goes only to the plain settings file.
        ''' </summary>
        Private Shared ReadOnly HiddenKeys As String() = {"Basic.SerialCode", "Basic.LicenseCode"}

        ''' <summary>
        ''' Each public nested class is a section and each of its Shared properties a key, found by
        ''' reflection in items(), so a new property is saved and loaded with its initializer as the
        ''' default.
        ''' </summary>
        Public NotInheritable Class Basic
            Public Shared Property DataBasePath As String = ""
            Public Shared Property LastBackupPath As String = ""
            Public Shared Property LastAccessFolder As String = ""
            Public Shared Property ConfirmBackup As Boolean = True
            Public Shared Property ClosingAutoBackup As Boolean = False
            Public Shared Property AutoVersionCheck As Boolean = True
            Public Shared Property SerialCode As String = ""
            Public Shared Property LicenseCode As String = ""
        End Class

        Public NotInheritable Class Customer
            Public Shared Property RowsLimit As Integer = 1000
            Public Shared Property SortColumn As String = "CUSTOMER_KANA"
            Public Shared Property SortDirection As String = "ASC"
            Public Shared Property DefaultOpenTab As Integer = 0
            Public Shared Property NewCodeType As Integer = 0
        End Class

        Public NotInheritable Class Contact
            Public Shared Property DefaultSearchType As SearchTypes = SearchTypes.UnFinishData
        End Class

        Public NotInheritable Class [Event]
            Public Shared Property NaviRange As Integer = 7
        End Class

        Public NotInheritable Class Schedule
            Public Shared Property NaviRange As Integer = 7
            Public Shared Property GetOtherSchedule As Boolean = True
            Public Shared Property StartUpView As Integer = 0
            Public Shared Property WeekWidth As String = "1111111"
            Public Shared Property TimeLineStart As Integer = 9
            Public Shared Property TimeLineEnd As Integer = 18
            Public Shared Property SplitterDistance As String = ""
        End Class

        Public NotInheritable Class Report
            Public Shared Property Notify As Boolean = True
        End Class

        ''' <summary>
        ''' Windows holds no properties itself; its nested class makes the section
        ''' "Windows.Customer", kept apart from the top-level Customer section.
        ''' </summary>
        Public NotInheritable Class Windows

            ''' <summary>
            ''' 顧客一覧（メインフォーム）の位置と大きさ
            ''' </summary>
            Public NotInheritable Class Customer
                ''' <summary>左,上,幅,高さ,状態</summary>
                Private Shared Property Bounds As String = ""

                Public Shared Sub LoadProperty(ByVal form As Form)
                    Dim v As String() = Bounds.Split(","c)
                    If v.Length <> 5 Then Return
                    ' A Manual start position is needed, or the form places itself when shown and
                    ' ignores these bounds.
                    form.StartPosition = FormStartPosition.Manual
                    form.Bounds = New Rectangle(CInt(v(0)), CInt(v(1)), CInt(v(2)), CInt(v(3)))
                    form.WindowState = CType(CInt(v(4)), FormWindowState)
                End Sub

                Public Shared Sub SaveProperty(ByVal form As Form)
                    ' While the form is minimized or maximized, Bounds is not its normal size, so
                    ' RestoreBounds is saved to reopen at that size.
                    Dim r As Rectangle = If(form.WindowState = FormWindowState.Normal, form.Bounds, form.RestoreBounds)
                    Dim state As FormWindowState = If(form.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
                    ' For example, a maximized window that restores to 100,50 at 800x600 is saved
                    ' as "100,50,800,600,2".
                    Bounds = String.Join(",", r.X, r.Y, r.Width, r.Height, CInt(state))
                    Ini.Save()
                End Sub
            End Class

        End Class

        ''' <summary>初期設定のファイルを作成します</summary>
        Public Shared Sub Create()
            ' This writes every non-hidden item with its current value, which is the initializer
            ' default when nothing has been loaded.
            Save()
        End Sub

        Public Shared Sub Load()
            readFile(MySetting.IniFilename, False)
        End Sub

        Public Shared Sub Save()
            writeFile(MySetting.IniFilename, False)
        End Sub

        ''' <summary>購入コードとライセンスコードを隠しファイルから読み込みます</summary>
        Public Shared Sub HiddenLoad()
            readFile(MySetting.LicenseFileName, True)
        End Sub

        ''' <summary>購入コードとライセンスコードを隠しファイルに保存します</summary>
        Public Shared Sub HiddenSave()
            writeFile(MySetting.LicenseFileName, True)
        End Sub

        ''' <summary>旧バージョンの設定ファイルを読み込み、設定ファイルに保存します</summary>
        Public Shared Sub TakeOverOldIniFile(ByVal path As String)
            readFile(path, False)
            Save()
        End Sub

        ''' <summary>"グループ.キー" と設定項目（入れ子クラスの Shared プロパティ）</summary>
        Private Shared Function items() As Dictionary(Of String, PropertyInfo)
            Dim d As New Dictionary(Of String, PropertyInfo)
            addItems(GetType(Ini), "", d)
            Return d
        End Function

        Private Shared Sub addItems(ByVal t As Type, ByVal prefix As String, ByVal d As Dictionary(Of String, PropertyInfo))
            ' GetNestedTypes without flags returns only public nested types, while the property
            ' flags include non-public ones, so the private Bounds is still saved.
            For Each g As Type In t.GetNestedTypes()
                For Each p As PropertyInfo In g.GetProperties(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    d(prefix & g.Name & "." & p.Name) = p
                Next
                ' Recursing with the longer prefix gives keys such as "Windows.Customer.Bounds".
                addItems(g, prefix & g.Name & ".", d)
            Next
        End Sub

        Private Shared Sub writeFile(ByVal path As String, ByVal hidden As Boolean)
            Dim sb As New StringBuilder
            Dim group As String = Nothing
            For Each kv As KeyValuePair(Of String, PropertyInfo) In items()
                ' The hidden file gets only the HiddenKeys items, and the plain file gets all the
                ' others.
                If HiddenKeys.Contains(kv.Key) <> hidden Then Continue For
                Dim i As Integer = kv.Key.LastIndexOf("."c)
                ' A section header is written whenever the group differs from the previous key's;
                ' readFile also accepts a repeated header, since a header only switches its
                ' current group.
                If kv.Key.Substring(0, i) <> group Then
                    group = kv.Key.Substring(0, i)
                    sb.AppendLine("[" & group & "]")
                End If
                Dim value As Object = kv.Value.GetValue(Nothing)
                ' Enums are written as their number, so an enum whose value is 1 is saved as "1"
                ' rather than by its name.
                If TypeOf value Is [Enum] Then value = Convert.ToInt32(value)
                ' The invariant culture keeps numbers free of culture-specific separators;
                ' Booleans are written as True or False.
                sb.AppendLine(kv.Key.Substring(i + 1) & "=" & Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
            Next
            ' This creates any missing folders of the path and does nothing if they already exist.
            Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            Dim text As String = sb.ToString()
            ' The hidden file holds a single Base64 line from Encrypt, not readable INI text.
            If hidden Then text = Encrypt.Encrypt(text, Encrypt.NormalKey)
            File.WriteAllText(path, text, Encoding.UTF8)
        End Sub

        Private Shared Sub readFile(ByVal path As String, ByVal hidden As Boolean)
            ' With no file, every property keeps its current value.
            If Not File.Exists(path) Then Return
            Dim text As String = File.ReadAllText(path, Encoding.UTF8)
            ' If decryption fails the text is empty, so nothing below is set.
            If hidden Then text = Encrypt.Decrypt(text, Encrypt.NormalKey)
            Dim d As Dictionary(Of String, PropertyInfo) = items()
            Dim group As String = ""
            ' The text is split on CRLF or LF, and empty lines are dropped.
            For Each line As String In text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                line = line.Trim()
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    ' Lines before any header keep the group "", which gives keys like ".Name"
                    ' that match no item.
                    group = line.Substring(1, line.Length - 2)
                    Continue For
                End If
                Dim i As Integer = line.IndexOf("="c)
                If i < 0 Then Continue For
                ' Only the text before the first = is the key, so "DataBasePath=C:\a=b" sets the
                ' path to "C:\a=b"; spaces after the = stay in the value.
                Dim key As String = group & "." & line.Substring(0, i).Trim()
                Dim p As PropertyInfo = Nothing
                ' Unknown keys, and keys that belong to the other file, are skipped, so SerialCode
                ' or LicenseCode lines in the plain file are never applied.
                If Not d.TryGetValue(key, p) OrElse HiddenKeys.Contains(key) <> hidden Then Continue For
                ' 変換できない値は既定値のままにします
                Try
                    ' The value text is converted to the property's type, for example "False" to a
                    ' Boolean or "1000" to an Integer.
                    p.SetValue(Nothing, CompilerServices.Conversions.ChangeType(line.Substring(i + 1), p.PropertyType))
                Catch ex As Exception
                End Try
            Next
        End Sub

    End Class

End Namespace
