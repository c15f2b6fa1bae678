Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' 郵便番号から住所を検索するダイアログ（郵便番号データ KEN_ALL.CSV の形式の索引ファイルを読む）
''' </summary>
Public Class DialogSearchAddress

    ''' <summary>実行ファイルと同じフォルダに置く郵便番号索引ファイル</summary>
    Private Const INDEX_FILENAME As String = "KEN_ALL.CSV"

    ''' <summary>該当した行（KenAllCsvIndexの並び）</summary>
    Private matches As New List(Of String())
    ''' <summary>
    ''' Stays Nothing until a match exists; the Selected… properties then return "" or -1.
    ''' </summary>
    Private selected As String() = Nothing

    Public Sub New(ByVal zipcode As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' A Nothing zipcode is treated as empty.
        txtZipcode.Text = If(zipcode, "").Trim()
        ' The search runs at once, so a zipcode passed in is looked up before the dialog is shown.
        Search()
    End Sub

    Public ReadOnly Property SelectedZipcode() As String
        Get
            If selected Is Nothing Then Return ""
            Dim zip As String = selected(KenAllCsvIndex.Zip)
            ' Seven-digit codes get a hyphen after the third digit, so "1000001" becomes
            ' "100-0001". Other lengths are returned as stored.
            Return If(zip.Length = 7, zip.Insert(3, "-"), zip)
        End Get
    End Property

    Public ReadOnly Property SelectedPrefNumber() As Integer
        Get
            If selected Is Nothing Then Return -1
            Return Prefectural.ToNumber(selected(KenAllCsvIndex.PrefName))
        End Get
    End Property

    ''' <summary>市区町村名＋町域名</summary>
    Public ReadOnly Property SelectedAddress() As String
        Get
            If selected Is Nothing Then Return ""
            Dim town As String = selected(KenAllCsvIndex.TownName)
            ' 町域のない番号は町域名の代わりにこの文言が入っている
            If town = "以下に掲載がない場合" Then town = ""
            ' Returns the city name plus the town name, with the town part possibly empty.
            Return selected(KenAllCsvIndex.CityName) & town
        End Get
    End Property

    ''' <summary>
    ''' 入力された郵便番号（ハイフン等は無視）で前方一致検索し、先頭の該当を選択する
    ''' </summary>
    Private Sub Search()
        ' Earlier results are cleared first, so nothing stale survives a search that finds
        ' nothing.
        matches.Clear()
        selected = Nothing
        lv.Items.Clear()

        ' Full-width characters are narrowed, then everything but digits is dropped. For example,
        ' "１００－０００１" becomes "1000001".
        Dim key As String = New String(StrConv(txtZipcode.Text, VbStrConv.Narrow).Where(Function(c) Char.IsDigit(c)).ToArray())
        Dim path As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, INDEX_FILENAME)
        ' An empty key or a missing index file leaves no matches, and OK stays disabled.
        If key <> "" AndAlso System.IO.File.Exists(path) Then
            ' The index file is read as Shift_JIS, quoted CSV.
            Using parser As New TextFieldParser(path, System.Text.Encoding.GetEncoding("shift_jis"))
                parser.TextFieldType = FieldType.Delimited
                parser.SetDelimiters(",")
                parser.HasFieldsEnclosedInQuotes = True
                While Not parser.EndOfData
                    Dim fields As String() = parser.ReadFields()
                    ' Rows with too few fields are skipped rather than indexed.
                    If fields.Length < KenAllCsvIndex.Length Then Continue While
                    ' Prefix match, so the key "100" returns every code that starts with 100.
                    If fields(KenAllCsvIndex.Zip).StartsWith(key) Then matches.Add(fields)
                End While
            End Using
        End If

        For Each f As String() In matches
            lv.Items.Add(New ListViewItem(New String() { _
                f(KenAllCsvIndex.Zip).Insert(3, "-"), f(KenAllCsvIndex.PrefName), f(KenAllCsvIndex.CityName), f(KenAllCsvIndex.TownName)}))
        Next
        lblCount.Text = String.Format("該当 {0:N0} 件", matches.Count)
        If 0 < matches.Count Then
            selected = matches(0)
            ' Selecting the first item also raises SelectedIndexChanged, which sets selected to
            ' the same row.
            lv.Items(0).Selected = True
        End If
        btnOK.Enabled = (0 < matches.Count)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub txtZipcode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtZipcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Search()
        End If
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' Only a single selection updates selected; clearing the selection keeps the previous row.
        If lv.SelectedIndices.Count = 1 Then selected = matches(lv.SelectedIndices(0))
    End Sub

    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        ' PerformClick goes through btnOK, so it has no effect while OK is disabled.
        If selected IsNot Nothing Then btnOK.PerformClick()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
