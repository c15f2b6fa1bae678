' Imports customers from CSV rows and writes a CSV template for that import, through overrides of
' the dialog's base class. ExportTemplate writes a header of 73 column descriptions and one sample
' row. The sample row is filled from the first group, job, staff and official-type master entries
' and from the next customer code. ImportFields runs both of its phases inside one MDBAssist
' opened in IMPORT mode. First, each row is resized to 73 cells, trimmed and passed to
' CheckCellsData, which validates and rewrites the cells in place and queues them. Only after
' every row passes and the user confirms does SaveCustomerData store each queued row and its
' officials, followed by Commit. Columns are matched by position only, so ExportTemplate,
' CheckCellsData and SaveCustomerData must keep the same column order.
Imports Fensavex.DB
Imports System
Imports System.Windows.Forms
Imports System.Linq
Imports System.IO
Imports System.Collections.Generic

''' <summary>
''' 顧客取込を行うダイアログ。
''' </summary>
''' <remarks></remarks>
Public Class DialogImportCustomerData

#Region " データエラーフォーマット "
    ''' <summary>
    ''' Message templates for row errors. {0} is always filled with the zero-based row count plus
    ''' one, and N0 adds digit grouping, so row 1234 shows as "1,234". The checks in this class use
    ''' formats 1, 2 and 3. Format 3 has only two placeholders, so any third argument passed to it
    ''' does not appear in the text.
    ''' </summary>
    Private Const ERROR_FORMAT1 As String = "{0:N0}行目の{1}が不正な値です。"
    Private Const ERROR_FORMAT2 As String = "{0:N0}行目の{1}が入力されていません。"
    Private Const ERROR_FORMAT3 As String = "{0:N0}行目の{1}にマスターに存在しない名称が指定されています。"
    Private Const ERROR_FORMAT4 As String = "{0:N0}行目の{1}に重複する{2}が設定されています。\n\n{2}：{3}"
    Private Const ERROR_FORMAT5 As String = "{0:N0}行目の{1}の{2}[{3}]に許可されていない文字が含まれています。\n\n{2}：{3}"
    Private Const ERROR_FORMAT6 As String = "{0:N0}行目と{1:N0}行目の{2}に重複する{3}が設定されています。\n\n{3}：{4}"
    Private Const ERROR_FORMAT7 As String = "{0:N0}行目の{1}[{2}]が{3}を超えています。\n\n{1}：{2}"
#End Region

    ''' <summary>
    ''' インスタンスを初期化します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Me.InitializeComponent()

    End Sub

#Region "顧客取込の種類名(抽象メソッドの実装)"
    ''' <summary>エラー表示などに使われる名称</summary>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property KindName() As String
        Get
            ' The name is inserted into the confirmation message in ImportFields, giving for
            ' example "5件の顧客データを取り込みます。".
            Return "顧客"
        End Get
    End Property
#End Region

#Region " テンプレートファイルの作成 "
    ''' <summary>
    ''' CSV形式のテンプレートファイルを作成します。
    ''' </summary>
    ''' <param name="filename">保存するファイル名</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ExportTemplate(ByVal filename As String)
        '特殊項目の読込
        SpecialItem.Reload()

        ' These defaults stay empty when the matching master lookups give nothing, and then the
        ' template shows an empty example.
        Dim firstGroupName As String = ""           'グループの先頭の名前
        Dim firstJobName As String = ""             '業種の先頭の名前
        Dim firstTantou As String = ""              '担当者の先頭の名前
        Dim firstOfficialTypeName As String = ""    '関係者種別の先頭の名前
        Dim nextCustomerCode As String = "1000"     '次の顧客番号

        ' Every lookup is ordered by VAL(code) ascending, so the example names come from the entry
        ' with the lowest numeric code rather than the lowest code text.
        Using ma As New MDBAssist(MDBAssist.OpenMode.TEMPLATE)
            firstGroupName = CStr(ma.ExecuteScalar("GROUP_NAME", "M_GROUP", "", "VAL(GROUP_CODE) ASC", ""))
            firstJobName = CStr(ma.ExecuteScalar("JOB_NAME", "M_JOB", "", "VAL(JOB_CODE) ASC", ""))
            ' Staff entries with ENABLED = 0 and the row with TANTOU_ID -999 are kept out of the
            ' example.
            firstTantou = CStr(ma.ExecuteScalar("TANTOU_NAME", "M_TANTOU", "ENABLED <> 0 AND TANTOU_ID <> " & CStr(-999), "VAL(TANTOU_CODE) ASC", ""))
            firstOfficialTypeName = CStr(ma.ExecuteScalar("OFFICIAL_TYPE_NAME", "M_OFFICIAL_TYPE", "", "VAL(OFFICIAL_TYPE_CODE) ASC", ""))

            '一番大きい顧客番号
            Dim maxcode As String = CStr(ma.ExecuteScalar("CUSTOMER_CODE", "M_CUSTOMER", "", "VAL(CUSTOMER_CODE) DESC", "0"))
            ' Only a numeric maximum is incremented. It is formatted to at least four digits, so
            ' "7" gives "0008", "1234" gives "1235" and "0" gives "0001". A non-numeric maximum
            ' falls back to "1000".
            If IsNumeric(maxcode) Then
                nextCustomerCode = (CDec(maxcode) + 1).ToString("0000")
            Else
                nextCustomerCode = "1000"
            End If
        End Using

        ' rows is the header line and listData the sample record. Both are built column by column
        ' in the order that CheckCellsData reads them.
        Dim rows As New List(Of String)
        Dim listData As New List(Of String)

        ' The header has 73 entries, which matches the 73 cells (indices 0 to 72) that
        ' ImportFields pads each imported row to.
        rows.Add("顧客種別(0:個人　1:法人)")
        rows.Add("顧客番号【必須】(半角数値のみ 重複不可 8桁まで)")
        rows.Add("顧客名【必須】(全半角30文字まで)")
        rows.Add("顧客名ｶﾅ(半角ｶﾀｶﾅ30文字まで)")
        rows.Add("略称(全半角30文字まで)")
        rows.Add("敬称(全半角10文字まで)")
        rows.Add("性別(1:男性　2:女性　3:企業など)")
        rows.Add("誕生日(例:2000年01月01日)")
        rows.Add("電話番号1(半角15文字まで)")
        rows.Add("電話番号1メモ(全半角20文字まで)")
        rows.Add("電話番号2(半角15文字まで)")
        rows.Add("電話番号2メモ(全半角20文字まで)")
        rows.Add("電話番号3(半角15文字まで)")
        rows.Add("電話番号3メモ(全半角20文字まで)")
        rows.Add("FAX番号(半角15文字まで)")
        rows.Add("メールアドレス(半角100文字まで)")
        rows.Add("携帯メールアドレス(半角50文字まで)")
        rows.Add("マスター1(" & SpecialItem.Master1 & "マスターに登録されたもの　　例：" & firstGroupName & ")")
        rows.Add("マスター2(" & SpecialItem.Master2 & "マスターに登録されたもの　　例：" & firstJobName & ")")
        rows.Add("郵便番号(半角8文字まで)")
        rows.Add("都道府県(例:東京都)")
        rows.Add("住所1(全半角100文字まで)")
        rows.Add("住所2(全半角100文字まで)")
        rows.Add("URL(全半角100文字まで)")
        rows.Add("担当者(担当者マスターに登録されたもの　　例：" & firstTantou & ")")
        rows.Add("登録日(例:2000年01月01日)")
        rows.Add("勤務先名(全半角50文字まで)")
        rows.Add("勤務先名ｶﾅ(半角ｶﾀｶﾅ50文字まで)")
        rows.Add("部署(全半角100文字まで)")
        rows.Add("役職(全半角60文字まで)")
        rows.Add("勤務先：電話番号(全半角30文字まで)")
        rows.Add("勤務先：郵便番号(半角8文字まで)")
        rows.Add("勤務先：都道府県(例:東京都)")
        rows.Add("勤務先：住所1(全半角100文字まで)")
        rows.Add("勤務先：住所2(全半角100文字まで)")
        rows.Add("日付入力欄1(例:2000年01月01日)")
        rows.Add("日付入力欄2(例:2000年01月01日)")
        rows.Add("日付入力欄3(例:2000年01月01日)")
        rows.Add("自由入力欄1(全半角50文字まで)")
        rows.Add("自由入力欄2(全半角50文字まで)")
        rows.Add("自由入力欄3(全半角50文字まで)")
        rows.Add("自由入力欄4(全半角50文字まで)")
        rows.Add("自由入力欄5(全半角50文字まで)")
        rows.Add("メモ1(全半角16000文字まで)")
        rows.Add("メモ2(全半角16000文字まで)")
        rows.Add("メモ3(全半角16000文字まで)")
        rows.Add("関係者1区分(関係者区分マスターに登録されたもの　　例：" & firstOfficialTypeName & ")")
        rows.Add("関係者1氏名(全半角50文字まで)")
        rows.Add("関係者1ｶﾅ(半角ｶﾀｶﾅ50文字まで)")
        rows.Add("関係者1電話番号(半角15文字まで)")
        rows.Add("関係者1メールアドレス(半角100文字まで)")
        rows.Add("関係者1会社名(全半角50文字まで)")
        rows.Add("関係者1部署(全半角100文字まで)")
        rows.Add("関係者1役職(全半角60文字まで)")
        rows.Add("関係者1備考(全半角200文字まで)")
        rows.Add("関係者2区分(関係者区分マスターに登録されたもの　　例：" & firstOfficialTypeName & ")")
        rows.Add("関係者2氏名(全半角50文字まで)")
        rows.Add("関係者2ｶﾅ(半角ｶﾀｶﾅ50文字まで)")
        rows.Add("関係者2電話番号(半角15文字まで)")
        rows.Add("関係者2メールアドレス(半角100文字まで)")
        rows.Add("関係者2会社名(全半角50文字まで)")
        rows.Add("関係者2部署(全半角100文字まで)")
        rows.Add("関係者2役職(全半角60文字まで)")
        rows.Add("関係者2備考(全半角200文字まで)")
        rows.Add("関係者3区分(関係者区分マスターに登録されたもの　　例：" & firstOfficialTypeName & ")")
        rows.Add("関係者3氏名(全半角50文字まで)")
        rows.Add("関係者3ｶﾅ(半角ｶﾀｶﾅ50文字まで)")
        rows.Add("関係者3電話番号(半角15文字まで)")
        rows.Add("関係者3メールアドレス(半角100文字まで)")
        rows.Add("関係者3会社名(全半角50文字まで)")
        rows.Add("関係者3部署(全半角100文字まで)")
        rows.Add("関係者3役職(全半角60文字まで)")
        rows.Add("関係者3備考(全半角200文字まで)")

        'レコードを作成する
        listData.Add("0")
        ' The sample code is the next free number, so importing the untouched template does not
        ' hit the existing-code check in CheckCustomerCode.
        listData.Add(nextCustomerCode)
        listData.Add("テスト　顧客")
        listData.Add("ﾃｽﾄ ｺｷｬｸ")
        listData.Add("テスト")
        listData.Add("様")
        listData.Add("1")
        listData.Add("2000年01月01日")
        listData.Add("000-123-4567")
        listData.Add("自宅")
        listData.Add("090-1234-5678")
        listData.Add("携帯")
        listData.Add("")
        listData.Add("")
        listData.Add("000-123-4568")
        listData.Add("test_customer@example.com")
        listData.Add("test_customer@example.ne.jp")
        ' The master examples are names, not ids, because CheckCellsData looks the names up and
        ' replaces them with ids on import.
        listData.Add(firstGroupName)
        listData.Add(firstJobName)
        listData.Add("000-0000")
        listData.Add("東京都")
        listData.Add("サンプル区見本町")
        listData.Add("1-2-3")
        listData.Add("http://www.sample.example/")
        listData.Add(firstTantou)
        ' The dates use the same yyyy年MM月dd日 pattern that the header gives as its example.
        listData.Add(Now.ToString("yyyy年MM月dd日"))
        listData.Add("株式会社サンプル商事")
        listData.Add("ｻﾝﾌﾟﾙｼｮｳｼﾞ")
        listData.Add("営業部")
        listData.Add("部長")
        listData.Add("000-234-5678")
        listData.Add("000-0000")
        listData.Add("東京都")
        listData.Add("サンプル区見本町")
        listData.Add("1-2-3")
        listData.Add(Now.ToString("yyyy年MM月dd日"))
        listData.Add(Now.ToString("yyyy年MM月dd日"))
        listData.Add(Now.ToString("yyyy年MM月dd日"))
        listData.Add("あいうえお")
        listData.Add("アイウエオ")
        listData.Add("ＡＢＣＤＥ")
        listData.Add("いろはにほ")
        listData.Add("０１２３４")
        listData.Add("メモ1")
        listData.Add("メモ2")
        listData.Add("メモ3")
        listData.Add(firstOfficialTypeName)
        listData.Add("テスト関係者１")
        listData.Add("ﾃｽﾄｶﾝｹｲｼｬ1")
        listData.Add("090-1234-5678")
        listData.Add("test_official@example.com")
        listData.Add("株式会社サンプル商事")
        listData.Add("人事課")
        listData.Add("課長")
        listData.Add("これはテストデータです。")
        ' Empty values fill the columns of officials 2 and 3. CheckCellsData skips an official
        ' block whose nine cells are all empty.
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")
        listData.Add("")

        'ファイルに書き出す
        For i As Integer = 0 To rows.Count - 1
            ' Each field is escaped on its own before the join, so that escaping never touches the
            ' commas that separate the fields.
            rows(i) = Utility.Format.CSVEscape(rows(i))
        Next

        For i As Integer = 0 To listData.Count - 1
            listData(i) = Utility.Format.CSVEscape(listData(i))
        Next

        ' Passing False overwrites any existing file. The text is written in the Shift-JIS
        ' encoding that the settings provide.
        Using sw As New StreamWriter(filename, False, Utility.MySetting.ShiftJisEncoding)
            sw.WriteLine(String.Join(",", rows.ToArray()))
            sw.WriteLine(String.Join(",", listData.ToArray()))
        End Using

    End Sub
#End Region

#Region " ファイルデータ取込処理 "
    ''' <summary>
    ''' 項目データを取り込みます。
    ''' </summary>
    ''' <param name="fieldsArray">項目データ配列のコレクション</param>
    ''' <returns>インポートしたデータの件数</returns>
    ''' <remarks></remarks>
    Protected Overrides Function ImportFields(ByVal fieldsArray As System.Collections.Generic.IEnumerable(Of String())) As Integer
        ' importCount first counts checked rows. If the customer limit stops the save loop, it is
        ' reset to the number of rows saved, which is what the function returns.
        Dim errorCode As Integer = 0
        Dim msgStr As String = ""
        Dim infoStr As String = ""
        Dim importCount As Integer = 0
        Dim importSuccessCount As Integer = 0     '登録処理までいけた数
        ' codeList holds the customer code of each checked row in row order. CheckCellsData uses
        ' it to find codes repeated within the file.
        Dim codeList As New List(Of String)
        ' cutCount grows by one for each field that was truncated. Any non-zero value adds a
        ' truncation warning to the confirmation message.
        Dim cutCount As Long = 0                          '文字数を超えた件数
        Dim cutCountHansu As Integer = -1                 '文字数を超えた行数（半角数値の件数）
        ' cellsList holds the rewritten rows that passed every check. Only these rows are saved,
        ' after the confirmation.
        Dim cellsList As List(Of String()) = New List(Of String())
        'チェックフェーズ
        Using ma As New MDBAssist(MDBAssist.OpenMode.IMPORT)

            '上限チェック
            If Not Utility.Limitter.CheckCustomerCount(ma, True) Then
                ' A return value of -1 means nothing was imported. It is used here and on every
                ' later abort or cancel.
                Return -1
            End If

            'ファイル中の各行でチェックする
            For Each cells As String() In fieldsArray
                '空白列を追加
                ReDim Preserve cells(72)
                '必要な列毎に空白を取り除く
                For i As Integer = 0 To cells.Length - 1
                    ' Padded entries are Nothing, so they become "" before Trim. After this step
                    ' every check can treat empty and whitespace-only cells the same way.
                    cells(i) = If(cells(i), "").Trim()
                Next i
                'チェックする
                If Not Me.CheckCellsData(ma, cells, importCount, codeList, cellsList, cutCount) Then
                    ' The first invalid row stops the whole import before anything is saved.
                    ' CheckCellsData has already shown the error message for it.
                    Return -1
                End If

                ' The count is incremented after the check, so the row passed to CheckCellsData is
                ' zero-based: the first row is checked with 0 and reported as row 1.
                importCount += 1

                'プログレスバーに進捗を送る
                Me.bwImport.ReportProgress(2, importCount)
            Next cells

            '取り込める件数が一つも無い場合
            If importCount <= 0 Then

                ' This covers a file with no data rows. Any invalid row has already returned -1
                ' earlier.
                msgStr = "取込可能なデータがありません。"

                MsgBox(msgStr, MsgBoxStyle.Exclamation, Me.Text)

                Return -1

            End If

            '進捗ダイアログを閉じる際に制御が戻ってくるので、取込確認を行う
            '確認ダイアログを表示する
            msgStr = "{0:N0}件の" & Me.KindName & "データを取り込みます。{1}{1}よろしいですか？"

            If cutCount <> 0 Then   'メッセージ追加
                ' The warning is appended before String.Format runs, so its {1} is also turned
                ' into a line feed.
                msgStr &= vbLf & _
                "※ファイル中に文字数が多すぎる項目があります。{1}　このまま取り込むと超過分は切り捨てられます。"
            End If
            ' データ登録 メッセージ修正 ↓
            msgStr = String.Format(msgStr, importCount, vbLf)
            ' データ登録 メッセージ修正 ↑

            '取込に同意されなかったときは終了する
            If MsgBox(msgStr, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then

                ' Declining returns before Commit, so nothing from the save phase runs.
                Return -1

            End If
            '取り込み処理
            For Each cells As String() In cellsList

                '上限チェック
                If Not Utility.Limitter.CheckCustomerCount(ma, True) Then
                    ' When the limit is reached partway through, the rows saved so far are still
                    ' committed below. For example, if the limit is hit after 7 of 10 rows, 7 is
                    ' returned.
                    importCount = importSuccessCount
                    Exit For
                End If

                '項目データを保存する
                SaveCustomerData(ma, cells)
                ' The row is counted only after SaveCustomerData returns.
                importSuccessCount += 1

                'プログレスバーに進捗を送る
                Me.bwImport.ReportProgress(3, importSuccessCount)
                ' This progress value spans both phases. With 10 rows, saving the third row
                ' reports 13, because the check phase already counted 10.
                Me.bwImport.ReportProgress(4, importCount + importSuccessCount)

            Next
            ' Commit runs only after the loop ends. Every Return earlier in this method leaves the
            ' Using block without calling it.
            ma.Commit()
        End Using

        ' This is the number of rows checked, or the number saved if the customer limit stopped
        ' the loop.
        Return importCount

    End Function

    ''' <summary>
    ''' 行データのチェックを行う
    ''' </summary>
    ''' <param name="cells">行データ</param>
    ''' <param name="count">現在の行カウント。（0始まり）</param>
    ''' <param name="codeList">顧客コードの重複チェック用コレクション</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckCellsData(ByVal ma As Fensavex.DB.MDBAssist, _
                                    ByVal cells() As String, _
                                    ByVal count As Integer, _
                                    ByVal codeList As System.Collections.Generic.List(Of String), _
                                    ByVal cellsList As List(Of String()), _
                                    ByRef cutCount As Integer) As Boolean

        ' CheckCellsData validates one row and rewrites its cells in place. It converts text,
        ' truncates to the column limits and replaces master names with ids, then queues the same
        ' array in cellsList. cellNum walks the columns in template order. Each failure shows one
        ' message box and returns False, which makes ImportFields abort. id is shared by all
        ' lookups, and each lookup overwrites it before use.
        Dim val As String = ""
        Dim cellNum As Integer = 0
        Dim msgstr As String = ""
        Dim id As Integer = -1

#Region "★1行目"

        '顧客種別
        cells(cellNum) = cells(cellNum).Replace("個人", "0").Replace("法人", "1")
        val = cells(cellNum)
        If Not Me.IsIntegerValueAndContainsList(val, _
            New Object() {0, 1}, _
            count, "顧客種別") Then

            Return False

        End If
        'nullだった場合は個人として扱う
        If String.IsNullOrEmpty(val) Then
            ' An empty type passes the check because blanks are allowed by default. It is stored
            ' as "0" so that SaveCustomerData always receives a number.
            cells(cellNum) = "0"
        End If

        '顧客番号
        cellNum += 1
        val = cells(cellNum)
        ' CheckCustomerCode checks the number format and length and whether the code already
        ' exists in M_CUSTOMER. The lines below catch repeats within the file itself.
        If Not Me.CheckCustomerCode(ma, val, count) Then
            Return False
        ElseIf codeList.Contains(val) Then
            ' Every accepted row adds exactly one code, and any earlier failure ends the import,
            ' so the list index plus one is the earlier row. For example, code 1001 on rows 2 and
            ' 5 gives "2行目と5行目". Codes are compared as strings, so "1001" and "01001" are
            ' different.
            msgstr = String.Format("{0}行目と{1}行目の顧客番号が重複しています。", codeList.IndexOf(val) + 1, count + 1)
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        Else '顧客コードをcodeListに登録する
            codeList.Add(val)
        End If

        '顧客名
        '必須
        cellNum += 1
        val = cells(cellNum)
        If String.IsNullOrEmpty(val) Then
            msgstr = String.Format(ERROR_FORMAT2, count + 1, "顧客名")
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        Else '文字数調整
            ' Lengths are counted in characters, not bytes.
            cells(cellNum) = StringLengthAdjust(val, 30, cutCount)
        End If

        '顧客名ｶﾅ
        cellNum += 1
        val = cells(cellNum)
        ' Hiragana is turned into katakana and then narrowed, so "てすと" becomes "ﾃｽﾄ". A voiced
        ' kana such as "ガ" becomes the two characters "ｶﾞ", and both count toward the 30-character
        ' limit.
        val = Me.ToKatakanaHalf(val)
        cells(cellNum) = StringLengthAdjust(val, 30, cutCount)

        '略称
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 30, cutCount)

        '敬称
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 10, cutCount)

        '性別
        cellNum += 1
        ' The words are mapped to codes before narrowing. Gender is optional, so an empty cell
        ' passes.
        cells(cellNum) = cells(cellNum).Replace("男性", "1").Replace("女性", "2").Replace("その他（企業など）", "3")
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        If Not Me.IsIntegerValueAndContainsList(val, _
            New Object() {1, 2, 3}, _
            count, "性別") Then

            Return False

        End If

        '誕生日
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        ' The narrowed text is kept, because SaveCustomerData tests the date again with IsDate.
        cells(cellNum) = val
        If Not Me.IsDateValue(val, count, "誕生日") Then
            Return False
        End If

        '電話番号1
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        ' Characters outside the allowed set are dropped before the length cut. "(03) 1234-5678
        ' 内線" becomes "(03)1234-5678", 13 characters, with the space and the kanji removed.
        cells(cellNum) = StringLengthCharAdjust(val, 15, "0123456789()-+", cutCount)


        '電話番号1メモ
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 20, cutCount)

        '電話番号2
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = StringLengthCharAdjust(val, 15, "0123456789()-+", cutCount)

        '電話番号2メモ
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 20, cutCount)

        '電話番号3
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = StringLengthCharAdjust(val, 15, "0123456789()-+", cutCount)

        '電話番号3メモ
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 20, cutCount)
        'Fax番号
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = StringLengthCharAdjust(val, 15, "0123456789()-+", cutCount)

        'メール(パソコン用)
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = StringLengthAdjust(val, 100, cutCount)

        'メール(携帯電話用)
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = StringLengthAdjust(val, 50, cutCount)


        'マスター1(id)
        cellNum += 1
        val = cells(cellNum)
        ' Master 1 is looked up in M_GROUP and master 2 in M_JOB, among enabled entries only. An
        ' empty name is allowed and yields id -1.
        If Not Me.CheckMaster1(ma, val, count, id) Then
            Return False
        Else
            ' The name is replaced by its id as text, for example "3", or "-1" when the cell was
            ' empty. SaveCustomerData converts it back with CInt.
            cells(cellNum) = id
        End If

        'マスター2(id)
        cellNum += 1
        val = cells(cellNum)
        If Not Me.CheckMaster2(ma, val, count, id) Then
            Return False
        Else
            cells(cellNum) = id
        End If

        '郵便番号
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        ' Postal codes keep only digits and hyphens. A full-width "１２３－４５６７" is first narrowed and
        ' so survives as "123-4567".
        cells(cellNum) = StringLengthCharAdjust(val, 8, "0123456789-", cutCount)

        '都道府県
        cellNum += 1
        val = cells(cellNum)
        ' Prefectures are converted by Prefectural.ToNumber rather than by a table lookup. An
        ' empty cell becomes -1 without an error.
        If Not CheckPrefecture(val, count, "都道府県", id) Then
            Return False
        Else
            cells(cellNum) = id
        End If

        '住所1
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 100, cutCount)

        '住所2
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 100, cutCount)

        'ＵＲＬワード
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = StringLengthAdjust(val, 100, cutCount)

        '担当者
        cellNum += 1
        ' "全員" is removed as a substring, so a cell holding only "全員" becomes empty and yields id
        ' -1.
        cells(cellNum) = cells(cellNum).Replace("全員", "")
        val = cells(cellNum)

        If Not Me.CheckTantouName(ma, val, count, id) Then
            Return False
        Else
            ' The staff id is stored in angle brackets, for example "<3>", or "<-1>" when the cell
            ' is empty. SaveCustomerData copies this text into TantouId unchanged.
            cells(cellNum) = String.Format("<{0}>", id)
        End If

        '登録日
        cellNum += 1
        val = cells(cellNum)
        ' This date is checked without narrowing, and an empty or invalid value is replaced with
        ' today's date only when saving.
        If Not Me.IsDateValue(val, count, "登録日") Then
            Return False
        End If

        '勤務先名
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 50, cutCount)

        '勤務先名ｶﾅ
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToKatakanaHalf(val)
        cells(cellNum) = StringLengthAdjust(val, 50, cutCount)

        '部署
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 100, cutCount)

        '役職
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 60, cutCount)

        '電話番号(勤務先)
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = StringLengthCharAdjust(val, 30, "0123456789()-+", cutCount)

        '郵便番号(勤務先)
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = StringLengthCharAdjust(val, 8, "0123456789-", cutCount)

        '都道府県(勤務先)
        cellNum += 1
        val = cells(cellNum)
        If Not CheckPrefecture(val, count, "勤務先：都道府県", id) Then
            Return False
        Else
            cells(cellNum) = id
        End If

        '住所1(勤務先)
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 100, cutCount)

        '住所2(勤務先)
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 100, cutCount)

        '日付入力欄1
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = val
        ' The labels for the three date fields come from SpecialItem, so error messages show the
        ' configured names.
        If Not Me.IsDateValue(val, count, SpecialItem.Day1) Then
            Return False
        End If

        '日付入力欄2
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = val
        If Not Me.IsDateValue(val, count, SpecialItem.Day2) Then
            Return False
        End If

        '日付入力欄3
        cellNum += 1
        val = cells(cellNum)
        val = Me.ToNarrow(val)
        cells(cellNum) = val
        If Not Me.IsDateValue(val, count, SpecialItem.Day3) Then
            Return False
        End If

        '自由入力欄1
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 50, cutCount)

        '自由入力欄2
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 50, cutCount)

        '自由入力欄3
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 50, cutCount)

        '自由入力欄4
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 50, cutCount)

        '自由入力欄5
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 50, cutCount)

        'メモ1
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 16000, cutCount)

        'メモ2
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 16000, cutCount)

        'メモ3
        cellNum += 1
        val = cells(cellNum)
        cells(cellNum) = StringLengthAdjust(val, 16000, cutCount)

#End Region

#Region "★2行目"

        ' buf holds the nine joined cells of one official block, used only to test whether the
        ' whole block is empty.
        Dim buf As String '未判定セル値格納変数

        ' 関係者区分を登録するインデックス(1オリジン)
        For officialNo As Integer = 1 To 3

            '関係者の項目が全て空の場合は読み飛ばす
            buf = String.Join(String.Empty, cells, cellNum + 1, 9)
            If (String.IsNullOrEmpty(buf)) Then
                cellNum += 9
                Continue For
            End If

            cellNum += 1
            val = cells(cellNum)
            ' The type is optional. An empty type yields id -1, but the official's name below is
            ' required once any cell of the block is filled.
            If Not Me.CheckOfficialTypeName(ma, val, count, "関係者" & officialNo & "区分", id) Then
                Return False
            Else
                cells(cellNum) = id
            End If

            '関係者氏名(必須)
            cellNum += 1
            val = cells(cellNum)
            If String.IsNullOrEmpty(val) Then
                msgstr = String.Format("{0:N0}行目の関係者{1}氏名が入力されていません。", count + 1, officialNo)
                MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
                Return False
            Else
                cells(cellNum) = StringLengthAdjust(val, 50, cutCount)
            End If

            '関係者ｶﾅ
            cellNum += 1
            val = cells(cellNum)
            val = Me.ToKatakanaHalf(val)
            cells(cellNum) = StringLengthAdjust(val, 50, cutCount)

            '関係者電話番号
            cellNum += 1
            val = cells(cellNum)
            val = Me.ToNarrow(val)
            cells(cellNum) = StringLengthCharAdjust(val, 15, "0123456789()-+", cutCount)

            '関係者メールアドレス
            cellNum += 1
            val = cells(cellNum)
            val = Me.ToNarrow(val)
            cells(cellNum) = StringLengthAdjust(val, 100, cutCount)

            '関係者会社名
            cellNum += 1
            val = cells(cellNum)
            cells(cellNum) = StringLengthAdjust(val, 50, cutCount)

            '関係者部署
            cellNum += 1
            val = cells(cellNum)
            cells(cellNum) = StringLengthAdjust(val, 100, cutCount)

            '関係者役職
            cellNum += 1
            val = cells(cellNum)
            cells(cellNum) = StringLengthAdjust(val, 60, cutCount)

            '関係者備考
            cellNum += 1
            val = cells(cellNum)
            cells(cellNum) = StringLengthAdjust(val, 200, cutCount)

        Next officialNo

#End Region

        'データをリストに追加する
        cellsList.Add(cells)

        Return True

    End Function

#Region "データ変換用"
    ''' <summary>
    ''' 全角を半角に変換します。
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ToNarrow(ByVal val As String) As String
        Try
            ' Narrow turns full-width letters, digits and katakana into their half-width forms. If
            ' StrConv throws, the input is returned unchanged.
            Return StrConv(val, VbStrConv.Narrow)
        Catch ex As Exception
            Return val
        End Try
    End Function

    ''' <summary>
    ''' 全角を半角に変換します。
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ToKatakanaHalf(ByVal val As String) As String
        Try
            ' If either conversion throws, the original text is returned with no conversion
            ' applied.
            Return Me.ToNarrow(StrConv(val, VbStrConv.Katakana))
        Catch ex As Exception
            Return val
        End Try
    End Function
#End Region

    ''' <summary>
    ''' csv1行分の情報をDB（M_Customer）に保存します
    ''' </summary>
    ''' <param name="cells">csvの行データ</param>
    ''' <remarks></remarks>
    Private Sub SaveCustomerData(ByVal ma As Fensavex.DB.MDBAssist, ByVal cells() As String)
        ' SaveCustomerData stores one checked row. It relies on CheckCellsData having already put
        ' ids into the master and prefecture cells, so the CInt calls here receive integer text.
        ' It reads columns in the same order as the check phase.
        Dim cellNum As Integer = 0
        Dim msgstr As String = ""
        Dim Customer As New CustomerData

#Region " データ1レコード分保存 "

#Region "★1行目"

        ' The check phase sets an empty type to "0", so this branch normally receives "0" or "1"
        ' for CInt.
        If String.IsNullOrEmpty(cells(cellNum)) Then
            Customer.CustomerType = "0"
        Else
            Customer.CustomerTypeId = CInt(cells(cellNum))
        End If

        cellNum += 1
        Customer.CustomerCode = cells(cellNum)

        cellNum += 1
        Customer.CustomerName = cells(cellNum)

        cellNum += 1
        Customer.CustomerKana = cells(cellNum)

        cellNum += 1
        ' Column 4 (略称 in the template) goes to CustomerRyaku2, and column 5 (敬称) goes to
        ' CustomerRyaku.
        Customer.CustomerRyaku2 = cells(cellNum)

        cellNum += 1
        Customer.CustomerRyaku = cells(cellNum)

        cellNum += 1
        If (Not String.IsNullOrEmpty(cells(cellNum))) Then
            ' An empty gender leaves GenderId at its default.
            Customer.GenderId = CInt(cells(cellNum))
        End If

        cellNum += 1
        Customer.BirthDate = cells(cellNum)

        cellNum += 1
        Customer.Tel1 = cells(cellNum)

        cellNum += 1
        Customer.Tel1Memo = cells(cellNum)

        cellNum += 1
        Customer.Tel2 = cells(cellNum)

        cellNum += 1
        Customer.Tel2Memo = cells(cellNum)

        cellNum += 1
        Customer.Tel3 = cells(cellNum)

        cellNum += 1
        Customer.Tel3Memo = cells(cellNum)

        cellNum += 1
        Customer.Fax = cells(cellNum)

        cellNum += 1
        Customer.Mail = cells(cellNum)

        cellNum += 1
        Customer.MobileMail = cells(cellNum)

        cellNum += 1
        ' These cells hold ids written by the check phase. "-1" stands for an empty master cell.
        Customer.GroupId = CInt(cells(cellNum))

        cellNum += 1
        Customer.JobId = CInt(cells(cellNum))

        cellNum += 1
        Customer.ZipCode = cells(cellNum)

        cellNum += 1
        Customer.PrefId = CInt(cells(cellNum))

        cellNum += 1
        Customer.Address1 = cells(cellNum)

        cellNum += 1
        Customer.Address2 = cells(cellNum)

        cellNum += 1
        Customer.Url = cells(cellNum)

        cellNum += 1
        ' This is the bracketed text written by the check phase, such as "<3>".
        Customer.TantouId = cells(cellNum)

        cellNum += 1

        ' An empty or unparsable registration date becomes today's date. A valid one is
        ' reformatted as yyyy/MM/dd.
        Customer.RegistDate = If(Not IsDate(cells(cellNum)), Now.ToString("yyyy/MM/dd"), CDate(cells(cellNum)).ToString("yyyy/MM/dd"))


        cellNum += 1
        Customer.WorkPlaceName = cells(cellNum)

        cellNum += 1
        Customer.WorkPlaceKana = cells(cellNum)

        cellNum += 1
        ' 部署 is stored in WorkPlaceUnit, and 役職 in WorkPlacePost.
        Customer.WorkPlaceUnit = cells(cellNum)

        cellNum += 1
        Customer.WorkPlacePost = cells(cellNum)

        cellNum += 1
        Customer.WorkPlaceTel = cells(cellNum)

        cellNum += 1
        Customer.WorkPlaceZipCode = cells(cellNum)

        cellNum += 1
        Customer.WorkPlacePrefId = CInt(cells(cellNum))

        cellNum += 1
        Customer.WorkPlaceAddress1 = cells(cellNum)

        cellNum += 1
        Customer.WorkPlaceAddress2 = cells(cellNum)

        cellNum += 1
        ' An empty or invalid date cell leaves the property unset.
        If IsDate(cells(cellNum)) Then
            Customer.SpecialDay1 = cells(cellNum)
        End If

        cellNum += 1
        If IsDate(cells(cellNum)) Then
            Customer.SpecialDay2 = cells(cellNum)
        End If

        cellNum += 1
        If IsDate(cells(cellNum)) Then
            Customer.SpecialDay3 = cells(cellNum)

        End If

        cellNum += 1
        Customer.SpecialText1 = cells(cellNum)

        cellNum += 1
        Customer.SpecialText2 = cells(cellNum)

        cellNum += 1
        Customer.SpecialText3 = cells(cellNum)

        cellNum += 1
        Customer.SpecialText4 = cells(cellNum)

        cellNum += 1
        Customer.SpecialText5 = cells(cellNum)

        cellNum += 1
        Customer.Memo1 = cells(cellNum)

        cellNum += 1
        Customer.Memo2 = cells(cellNum)

        cellNum += 1
        Customer.Memo3 = cells(cellNum)

        '新規追加を示す記号（DB上の顧客が先に作成されている事を示す）
        Customer.CustomerId = -1

        ' Save receives CustomerId -1. Afterwards, CustomerId is read below as the CUSTOMER_ID of
        ' each official.
        Customer.Save(ma)

#End Region

#Region "★2行目"

        'M_customer_official
        Dim officialNo As Integer = 1
        ' One dictionary serves all three official blocks. Each filled block overwrites every key
        ' before it is inserted.
        Dim data As New Dictionary(Of String, Object)
        Dim buf As String '未判定セル値格納変数

        ' officialNo counts only the blocks actually stored. If block 1 is empty and block 2 is
        ' filled, block 2 is stored with OFFICIAL_NO 1 and OFFICIAL_CODE "0001".
        For positionNo As Integer = 1 To 3
            '関係者の項目が全て空の場合は読み飛ばす
            buf = String.Join(String.Empty, cells, cellNum + 1, 9)
            If (String.IsNullOrEmpty(buf)) Then
                cellNum += 9
                Continue For
            End If
            data("CUSTOMER_ID") = Customer.CustomerId
            data("OFFICIAL_ID") = officialNo
            data("OFFICIAL_NO") = officialNo
            data("OFFICIAL_CODE") = officialNo.ToString("0000")
            cellNum += 1
            ' The type cell holds the id text written by the check phase, which is "-1" when the
            ' type was empty.
            data("OFFICIAL_TYPE_ID") = cells(cellNum)
            cellNum += 1
            data("OFFICIAL_NAME") = cells(cellNum)
            cellNum += 1
            data("OFFICIAL_KANA") = cells(cellNum)
            cellNum += 1
            data("OFFICIAL_TEL") = cells(cellNum)
            cellNum += 1
            data("OFFICIAL_MAIL") = cells(cellNum)
            cellNum += 1
            data("OFFICIAL_COMPANY_NAME") = cells(cellNum)
            cellNum += 1
            data("OFFICIAL_UNIT") = cells(cellNum)
            cellNum += 1
            data("OFFICIAL_POST") = cells(cellNum)
            cellNum += 1
            data("OFFICIAL_MEMO") = cells(cellNum)

            '関係者を１件追加
            ma.InsertData("M_CUSTOMER_OFFICIAL", data, True, False)
            ' officialNo only advances after an insert, so skipped blocks leave no gaps in the
            ' numbering.
            officialNo += 1

        Next positionNo

#End Region

#End Region

    End Sub
#End Region

#Region "取込データチェック処理"

    ''' <summary>
    ''' データが整数値かをチェックする
    ''' </summary>
    ''' <param name="val">チェック対象文字列（Dim val As Objectだと "ToString()をうまく解釈するために、(Me.ToString())のようにかっことToString()が必要になる）</param>
    ''' <param name="count">データの行</param>
    ''' <param name="itemName">項目名</param>
    ''' <returns>True:問題なし/False:エラー発生</returns>
    ''' <remarks></remarks>
    Private Function IsIntegerValue(ByVal val As Object, ByVal count As Integer, ByVal itemName As String)
        ' Empty input fails with format 2 and non-numeric input with format 1. Messages show the
        ' row as count plus one.
        Dim msgstr As String = ""

        'null/空白チェック
        If String.IsNullOrEmpty(val) Then
            msgstr = String.Format(ERROR_FORMAT2, count + 1, itemName)
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        '数値チェック
        If Not IsNumeric(val) Then
            msgstr = String.Format(ERROR_FORMAT1, count + 1, itemName)
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' データが整数値であり、且つ指定されたlist内にあるかをチェックする
    ''' </summary>
    ''' <param name="val">チェック対象文字列(Dim val As Objectだと "ToString()をうまく解釈するために、(Me.ToString())のようにかっことToString()が必要になる")</param>
    ''' <param name="containsList">値を検索するリスト</param>
    ''' <param name="count">データの行</param>
    ''' <param name="itemName">項目名</param>
    ''' <param name="null">Null、空白であることが許されていればTrue</param>
    ''' <returns>True:問題なし/False:エラー発生</returns>
    ''' <remarks></remarks>
    Private Function IsIntegerValueAndContainsList(ByVal val As Object, ByVal containsList As IEnumerable(Of Object), ByVal count As Integer, ByVal itemName As String, Optional ByVal null As Boolean = True)
        ' Blank input passes by default, and passing False makes a blank fail with format 2.
        ' Otherwise the value must be numeric, and CInt of it must equal one of the listed values.
        ' For example, gender "3" passes, while "4" or "男" fails with format 1.
        Dim msgstr As String = ""

        'null/空白チェック
        If String.IsNullOrEmpty(val) Then
            If null Then
                Return True
            End If
            msgstr = String.Format(ERROR_FORMAT2, count + 1, itemName)
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        '数値変換
        '数値とリスト内の値のチェック
        If Not IsNumeric(val) OrElse Not containsList.Contains(CInt(val)) Then
            msgstr = String.Format(ERROR_FORMAT1, count + 1, itemName)
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' データが日付値かをチェックする
    ''' </summary>
    ''' <param name="val">チェック対象文字列(Dim val As Objectだと "ToString()をうまく解釈するために、(Me.ToString())のようにかっことToString()が必要になる")</param>
    ''' <param name="count">データの行</param>
    ''' <param name="itemName">項目名</param>
    ''' <param name="null">Null、空白であることが許されていればTrue</param>
    ''' <returns>True:問題なし/False:エラー発生</returns>
    ''' <remarks></remarks>
    Private Function IsDateValue(ByVal val As Object, ByVal count As Integer, ByVal itemName As String, Optional ByVal null As Boolean = True)
        ' Blank input passes unless null is False. Any other value must satisfy IsDate, which
        ' parses with the current culture.
        Dim msgstr As String = ""

        'null/空白チェック
        If String.IsNullOrEmpty(val) Then
            If null Then
                Return True
            End If
            msgstr = String.Format(ERROR_FORMAT2, count + 1, itemName)
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        If False = IsDate(val) Then
            msgstr = String.Format(ERROR_FORMAT1, count + 1, itemName)
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        Return True
    End Function

    Protected Overridable Function GetCheckCustomerCodeSql() As String
        Return "SELECT * FROM M_CUSTOMER WHERE CUSTOMER_CODE = @wh_CUSTOMER_CODE"
    End Function


    ''' <summary>
    ''' 顧客コードが既存の物と重複していないかチェックする
    ''' </summary>
    ''' <param name="val">チェック対象文字列(Dim val As Objectだと "ToString()をうまく解釈するために、(Me.ToString())のようにかっことToString()が必要になる")</param>
    ''' <param name="count">データの行</param>
    ''' <returns>True:問題なし/False:エラー発生</returns>
    ''' <remarks></remarks>
    Private Function CheckCustomerCode(ByVal ma As Fensavex.DB.MDBAssist, ByVal val As Object, ByVal count As Integer) As Boolean
        ' The value must be non-empty and numeric, then at most 15 characters long. A 16-digit
        ' code such as "1234567890123456" is rejected.
        If Not IsIntegerValue(val, count, "顧客番号") Then
            Return False
        End If

        '文字数チェック
        Dim str As String = CStr(val)
        If (15 < str.Length) Then
            Dim msgstr As String = String.Format("{0:N0}行目の顧客番号が不正な値です。", count + 1)
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        Dim sql As String = Me.GetCheckCustomerCodeSql()
        Dim whereData As New Dictionary(Of String, Object)
        whereData("@wh_CUSTOMER_CODE") = val

        Dim tempId As Object = ma.ExecuteScalar(sql, whereData, Nothing)
        ' Any non-Nothing result is treated as an existing customer with the same code.
        If tempId IsNot Nothing Then
            Dim msgstr As String = String.Format("{0:N0}行目の顧客番号が既存顧客と重複しています。", count + 1)
            MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' 文字列長が適正かどうかをチェックする
    ''' </summary>
    ''' <param name="val">チェック対象文字列(Dim val As Objectだと "ToString()をうまく解釈するために、(Me.ToString())のようにかっことToString()が必要になる")</param>
    ''' <param name="length">基準文字列長</param>
    ''' <param name="cutCount">基準文字列長を超えた場合にカウントアップされる変数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function StringLengthAdjust(ByVal val As String, ByVal length As Integer, ByRef cutCount As Long) As String
        ' The length is counted in characters, so a 30-character limit allows 30 full-width
        ' characters. Each cut adds one to cutCount, whatever the number of characters removed.
        If (length < val.Length) Then
            val = val.Substring(0, length)
            cutCount += 1
            Return val
        Else
            Return val
        End If
    End Function

    ''' <summary>
    ''' 文字列長が適正かどうかをチェックする
    ''' </summary>
    ''' <param name="val">チェック対象文字列(Dim val As Objectだと "ToString()をうまく解釈するために、(Me.ToString())のようにかっことToString()が必要になる")</param>
    ''' <param name="length">基準文字列長</param>
    ''' <param name="permission">許容される文字セット</param>
    ''' <param name="cutCount">基準文字数を超えた場合にカウントアップされる変数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function StringLengthCharAdjust(ByVal val As String, ByVal length As Integer, ByVal permission As String, ByRef cutCount As Long) As String
        Dim buf As String = ""
        Dim buf2 As String
        ' Each character is kept only if it appears in permission. Filtering happens before the
        ' length cut, so removed characters never count toward the limit.
        For Each buf2 In val
            If permission.Contains(buf2) Then
                buf &= buf2
            End If
        Next
        Return StringLengthAdjust(buf, length, cutCount)
    End Function

    'マスター名からidを返します
    Private Function CheckMaster1(ByVal ma As Fensavex.DB.MDBAssist, ByVal name As String, ByVal count As Integer, ByRef id As Integer) As Boolean
        ' CheckMaster1, CheckMaster2, CheckTantouName and CheckOfficialTypeName only fix the
        ' table, the columns and the label used in messages for CheckMasterName.
        Return CheckMasterName(ma, name, "GROUP_ID", "GROUP_NAME", "M_GROUP", count, SpecialItem.Master1, id)
    End Function

    'マスター名からidを返します
    Private Function CheckMaster2(ByVal ma As Fensavex.DB.MDBAssist, ByVal name As String, ByVal count As Integer, ByRef id As Integer) As Boolean
        Return CheckMasterName(ma, name, "JOB_ID", "JOB_NAME", "M_JOB", count, SpecialItem.Master2, id)
    End Function

    '担当者マスターからidを返します
    Private Function CheckTantouName(ByVal ma As Fensavex.DB.MDBAssist, ByVal name As String, ByVal count As Integer, ByRef id As Integer) As Boolean
        Return CheckMasterName(ma, name, "TANTOU_ID", "TANTOU_NAME", "M_TANTOU", count, "担当者", id)
    End Function

    '関係者区分マスターからidを返します
    Private Function CheckOfficialTypeName(ByVal ma As Fensavex.DB.MDBAssist, ByVal name As String, ByVal count As Integer, ByVal itemName As String, ByRef id As Integer) As Boolean
        Return CheckMasterName(ma, name, "OFFICIAL_TYPE_ID", "OFFICIAL_TYPE_NAME", "M_OFFICIAL_TYPE", count, itemName, id)
    End Function

    ''' <summary>
    ''' マスター名からidを検索し、もしなければエラーを返します
    ''' </summary>
    ''' <param name="name">マスター名</param>
    ''' <param name="idField">検索するID項目名</param>
    ''' <param name="nameField">検索するName項目名</param>
    ''' <param name="tableName">検索するマスター名</param>
    ''' <param name="count">エラーとする時の行番号</param>
    ''' <param name="itemName">エラーを表示する時のマスターの名前</param>
    ''' <param name="id">検索した値</param>
    ''' <returns>True:問題なし/False:エラー発生</returns>
    ''' <remarks></remarks>
    Private Function CheckMasterName(ByVal ma As Fensavex.DB.MDBAssist, ByVal name As String, ByVal idField As String, ByVal nameField As String, ByVal tableName As String, ByVal count As Integer, ByVal itemName As String, ByRef id As Integer) As Boolean
        ' id is reset first, so an empty name leaves -1 rather than a value from the previous
        ' lookup.
        id = -1

        If String.IsNullOrEmpty(name) Then
            Return True
        Else
            ' The table and column names come from the fixed arguments of the wrappers above, and
            ' the user's name is bound as @wh_NAME. Only enabled entries (ENABLED <> 0) can match.
            Dim sql As String = "SELECT " & idField & " FROM " & tableName & " WHERE " & nameField & " = @wh_NAME AND ENABLED <> 0"
            Dim data As New Dictionary(Of String, Object)
            Dim msgstr As String

            data("@wh_NAME") = name

            ' -1 is passed as the fallback argument. Any result below 0 is reported as a name not
            ' found in the master.
            id = CInt(ma.ExecuteScalar(sql, data, -1))

            If (id < 0) Then
                msgstr = String.Format(ERROR_FORMAT3, count + 1, itemName, name)
                MsgBox(msgstr, MsgBoxStyle.Exclamation, Me.Text)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' 都道府県名をもとに、都道府県idを返します
    ''' </summary>
    ''' <param name="name">都道府県名</param>
    ''' <param name="count">エラーとする時の行番号</param>
    ''' <param name="itemName">エラーを表示する時の項目名</param>
    ''' <param name="id">検索した値</param>
    ''' <returns>True:問題なし/False:エラー発生</returns>
    ''' <remarks></remarks>
    Private Function CheckPrefecture(ByVal name As String, ByVal count As Integer, ByVal itemName As String, ByRef id As Integer) As Boolean
        Dim msgStr As String

        If String.IsNullOrEmpty(name) Then
            ' An empty prefecture is allowed and gives id -1, which is stored as is.
            id = -1
        Else
            ' A negative result from Prefectural.ToNumber means the name was not recognized.
            id = Prefectural.ToNumber(name)
            If (id < 0) Then
                'エラー処理
                msgStr = "{0:N0}行目の{1}に不正な都道府県が設定されています。" & vbLf & vbLf & _
                            itemName & "：" & name

                ' The item name and the bad value are joined in before formatting, so only the row
                ' number goes through {0:N0}.
                msgStr = String.Format(msgStr, count + 1, itemName)

                MsgBox(msgStr, MsgBoxStyle.Exclamation, Me.Text)

                Return False
            End If
        End If

        Return True
    End Function
#End Region

End Class
