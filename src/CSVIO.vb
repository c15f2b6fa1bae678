' Moves customer records between the grid and CSV files written and read with the Shift-JIS
' encoding setting: ExportCSV writes the selected grid rows, ExportCsvTemplate writes a two-line
' sample file, and ImportCSVData reads that template layout into the database. Export builds every
' line in memory first, with the header from GetCsvHeader and one row per customer from
' GetCustomerDataToCells, then writes the lines while advancing the progress bar. Import parses
' all rows first. For each row it runs checkCells, which normalizes or truncates cells in place
' and reports fatal problems through its message argument, then cellsToCustomerData, then
' duplicate checks. Customers are saved under a count limit and committed once, and bit 2 in the
' returned flags marks truncation for the closing notice.
Imports System.Media
Imports Fensavex.DB

Public Class CSVIO

#Region " 共通設定項目 "
#Region " CSV出力方法 "
  ''' <summary>
  ''' Exports only the selected rows, ordered by grid index rather than by selection order; each
  ''' row's DataBoundItem must be a CustomerData or the cast fails.
  ''' </summary>
  Public Shared Sub ExportCSV(ByVal dgv As DataGridView, ByVal message As ToolStripLabel, ByVal progress As ToolStripProgressBar)
    Dim errMsg As String = ""

    Dim customers As New List(Of CustomerData)
    Dim cellsList As New List(Of String())
    Dim title As String = "CSVファイルの保存先を選択してください。"
    Dim filename As String = "顧客抽出データ.csv"

    ' The owning form supplies the dialog owner, the wait cursor and the periodic repaint.
    Dim form As Form = dgv.FindForm
    Try
      form.Cursor = Cursors.WaitCursor
      Application.DoEvents()
      message.Text = "データ抽出開始"
      ' Cancelling leaves through Exit Sub inside the Try, so the Finally block still restores the
      ' cursor and hides the progress bar.
      If (Not Utility.FileIO.SaveFileDialog(form, title, "CSV形式|*.csv", filename, "")) Then
        Exit Sub
      End If
      message.Text = "データ取得中..."

      ' Uses a LINQ query over the grid rows, so an empty selection yields no customers and the
      ' file gets only the header line.
      customers.AddRange( _
        From row As DataGridViewRow In dgv.Rows
        Where row.Selected
        Order By row.Index
        Select CType(row.DataBoundItem, CustomerData)
      )

      ' ヘッダー
      Dim cell As String() = GetCsvHeader

      ' Every cell, header included, goes through CSVEscape before the cells are joined with
      ' commas, so raw commas or quotes inside a value are handled there and not in the join.
      For i As Integer = 0 To cell.Length - 1
        cell(i) = TelreLin.Utility.Format.CSVEscape(cell(i))
      Next
      cellsList.Add(cell)

      ' Header and data rows pair by position, so GetCsvHeader and GetCustomerDataToCells must
      ' list columns in the same order and the same count (73 each).
      For Each customer In customers
        cell = GetCustomerDataToCells(customer)
        For i As Integer = 0 To cell.Length - 1
          cell(i) = TelreLin.Utility.Format.CSVEscape(cell(i))
        Next
        cellsList.Add(cell)
      Next

      ' The maximum is the line count including the header, so 10 selected customers give a
      ' maximum of 11.
      progress.Visible = True
      progress.Value = 0
      progress.Maximum = cellsList.Count

      ' Overwrites any existing file (append is False), writing line by line from the prepared
      ' list.
      Using sw As New IO.StreamWriter(filename, False, Utility.MySetting.ShiftJisEncoding)
        Dim buf As String = ""

        For Each cells As String() In cellsList
          buf = String.Join(",", cells)
          sw.WriteLine(buf)
          progress.Value += 1
          message.Text = String.Format("CSV出力中： {0:N0} 件 / {1:N0} 件中", progress.Value, progress.Maximum)
          If progress.Value Mod 50 = 0 Then
            form.Refresh()
          End If
        Next
        Application.DoEvents()
      End Using

      SystemSounds.Asterisk.Play()
      message.Text = "CSV出力が完了しました。"

      ' The export is counted through the limiter only after a completed write, not on cancel or
      ' on a file access error.
      GC.Collect()
      Utility.Limitter.CountOpenWindow(WindowTypes.ExportCount)
    Catch ex As IO.IOException
      errMsg = "ファイルにアクセスできませんでした。"
      MsgBox(errMsg, MsgBoxStyle.Information, "エラー")
    Finally
      form.Cursor = Cursors.Default
      progress.Visible = False
    End Try
  End Sub

  '項目を組み立てる
  Private Shared Function GetCsvHeader() As String()
    ' Builds the export header; its order must stay in step with GetCustomerDataToCells.
    Dim title As New List(Of String)

    ' Reloads the user-defined item captions so the header uses the current labels for the
    ' configurable columns below.
    SpecialItem.Reload()

    title.Add("顧客種別")
    title.Add("顧客番号")
    title.Add("顧客名")
    title.Add("顧客名ｶﾅ")
    title.Add("略称")
    title.Add("敬称")
    title.Add("性別")
    title.Add("誕生日")
    title.Add("電話番号1")
    title.Add("電話番号1メモ")
    title.Add("電話番号2")
    title.Add("電話番号2メモ")
    title.Add("電話番号3")
    title.Add("電話番号3メモ")
    title.Add("FAX番号")
    title.Add("メールアドレス")
    title.Add("携帯メールアドレス")
    ' Caption slots taken from SpecialItem pair with the GroupName and JobName cells in the data
    ' row.
    title.Add(SpecialItem.Master1)
    title.Add(SpecialItem.Master2)
    title.Add("郵便番号")
    title.Add("都道府県")
    title.Add("住所1")
    title.Add("住所2")
    title.Add("URL")
    title.Add("担当者")
    title.Add("登録日")
    title.Add("勤務先名")
    title.Add("勤務先名ｶﾅ")
    title.Add("部署")
    title.Add("役職")
    title.Add("勤務先：電話番号")
    title.Add("勤務先：郵便番号")
    title.Add("勤務先：都道府県")
    title.Add("勤務先：住所1")
    title.Add("勤務先：住所2")
    ' The day, text and memo captions pair with the SpecialDay, SpecialText and Memo values at the
    ' same positions.
    title.Add(SpecialItem.Day1)
    title.Add(SpecialItem.Day2)
    title.Add(SpecialItem.Day3)
    title.Add(SpecialItem.Text1)
    title.Add(SpecialItem.Text2)
    title.Add(SpecialItem.Text3)
    title.Add(SpecialItem.Text4)
    title.Add(SpecialItem.Text5)
    title.Add(SpecialItem.Memo1)
    title.Add(SpecialItem.Memo2)
    title.Add(SpecialItem.Memo3)
    title.Add("関係者1区分")
    title.Add("関係者1氏名")
    title.Add("関係者1ｶﾅ")
    title.Add("関係者1電話番号")
    title.Add("関係者1メールアドレス")
    title.Add("関係者1会社名")
    title.Add("関係者1部署")
    title.Add("関係者1役職")
    title.Add("関係者1備考")
    title.Add("関係者2区分")
    title.Add("関係者2氏名")
    title.Add("関係者2ｶﾅ")
    title.Add("関係者2電話番号")
    title.Add("関係者2メールアドレス")
    title.Add("関係者2会社名")
    title.Add("関係者2部署")
    title.Add("関係者2役職")
    title.Add("関係者2備考")
    title.Add("関係者3区分")
    title.Add("関係者3氏名")
    title.Add("関係者3ｶﾅ")
    title.Add("関係者3電話番号")
    title.Add("関係者3メールアドレス")
    title.Add("関係者3会社名")
    title.Add("関係者3部署")
    title.Add("関係者3役職")
    title.Add("関係者3備考")

    Return title.ToArray
  End Function

  '顧客データをセルリストに変換
  Private Shared Function GetCustomerDataToCells(ByVal cd As CustomerData) As String()
    ' Flattens one customer into the export column order; adding or moving a value here needs the
    ' matching header change.
    Dim cells As New List(Of String)
    cells.Add(cd.CustomerType)
    cells.Add(cd.CustomerCode)
    cells.Add(cd.CustomerName)
    cells.Add(cd.CustomerKana)
    ' CustomerRyaku2 sits under the header 略称 and CustomerRyaku under 敬称, so these two positions
    ' must not be swapped.
    cells.Add(cd.CustomerRyaku2)
    cells.Add(cd.CustomerRyaku)
    cells.Add(cd.GenderName)
    cells.Add(cd.BirthDate)
    cells.Add(cd.Tel1)
    cells.Add(cd.Tel1Memo)
    cells.Add(cd.Tel2)
    cells.Add(cd.Tel2Memo)
    cells.Add(cd.Tel3)
    cells.Add(cd.Tel3Memo)
    cells.Add(cd.Fax)
    cells.Add(cd.Mail)
    cells.Add(cd.MobileMail)
    cells.Add(cd.GroupName)
    cells.Add(cd.JobName)
    cells.Add(cd.ZipCode)
    cells.Add(cd.Pref)
    cells.Add(cd.Address1)
    cells.Add(cd.Address2)
    cells.Add(cd.Url)
    cells.Add(cd.TantouNames)
    ' RegistDate goes through CStr, so its text follows the current culture's default date format.
    cells.Add(CStr(cd.RegistDate))
    cells.Add(cd.WorkPlaceName)
    cells.Add(cd.WorkPlaceKana)
    cells.Add(cd.WorkPlaceUnit)
    cells.Add(cd.WorkPlacePost)
    cells.Add(cd.WorkPlaceTel)
    cells.Add(cd.WorkPlaceZipCode)
    cells.Add(cd.WorkPlacePref)
    cells.Add(cd.WorkPlaceAddress1)
    cells.Add(cd.WorkPlaceAddress2)
    cells.Add(cd.SpecialDay1)
    cells.Add(cd.SpecialDay2)
    cells.Add(cd.SpecialDay3)
    cells.Add(cd.SpecialText1)
    cells.Add(cd.SpecialText2)
    cells.Add(cd.SpecialText3)
    cells.Add(cd.SpecialText4)
    cells.Add(cd.SpecialText5)
    cells.Add(cd.Memo1)
    cells.Add(cd.Memo2)
    cells.Add(cd.Memo3)
    cells.Add(cd.Official1Type)
    cells.Add(cd.Official1Name)
    cells.Add(cd.Official1Kana)
    cells.Add(cd.Official1Tel)
    cells.Add(cd.Official1Mail)
    cells.Add(cd.Official1Company)
    cells.Add(cd.Official1Unit)
    cells.Add(cd.Official1Post)
    cells.Add(cd.Official1Memo)
    cells.Add(cd.Official2Type)
    cells.Add(cd.Official2Name)
    cells.Add(cd.Official2Kana)
    cells.Add(cd.Official2Tel)
    cells.Add(cd.Official2Mail)
    cells.Add(cd.Official2Company)
    cells.Add(cd.Official2Unit)
    cells.Add(cd.Official2Post)
    cells.Add(cd.Official2Memo)
    cells.Add(cd.Official3Type)
    cells.Add(cd.Official3Name)
    cells.Add(cd.Official3Kana)
    cells.Add(cd.Official3Tel)
    cells.Add(cd.Official3Mail)
    cells.Add(cd.Official3Company)
    cells.Add(cd.Official3Unit)
    cells.Add(cd.Official3Post)
    cells.Add(cd.Official3Memo)

    Return cells.ToArray
  End Function
#End Region

#Region " CSVデータ取込方法 "
  ''' <summary>
  ''' Writes the import template: a header line describing each column's limits, then one sample
  ''' row, in the 41-column order that checkCells and cellsToCustomerData read by index 0 to 40.
  ''' </summary>
  Public Shared Sub ExportCsvTemplate(ByVal owner_form As Form)
    Dim filename As String = ""
    Dim title As String = "CSVの保存先を選択してください。"
    filename = "顧客マネージャー取込テンプレート.csv"

    Dim msg As String = ""

    ' The {0} placeholders become line feeds so the notice wraps at fixed points.
    msg = "CSV取込用のテンプレートを出力します。{0}編集の際は、テンプレート1行目に記載された{0}制限に従ってデータを作成してください。"
    msg = String.Format(msg, vbLf)
    MsgBox(msg, MsgBoxStyle.Information, My.Application.Info.ProductName)

    ' The dialog runs before the Try, so the wait cursor is set only after a file has been chosen.
    If (Not Utility.FileIO.SaveFileDialog(owner_form, title, "CSV形式|*.csv", filename, "")) Then
      Exit Sub
    End If

    Try
      owner_form.UseWaitCursor = True

      ' Reloads captions so the configurable date and text columns show the user's current names.
      SpecialItem.Reload()

      Dim csv_header = New List(Of String)

      ' The header text lists the limits that checkCells enforces; for example the 30-character
      ' name rule here matches its rejection of names over 30 characters.
      csv_header.Add("顧客種別(0:個人  1:法人)")
      csv_header.Add("顧客番号【必須】(半角数値のみ  重複不可  15桁まで)")
      csv_header.Add("顧客名【必須】(全角半角30文字 以内)")
      csv_header.Add("顧客名カナ(半角ｶﾀｶﾅ30文字 以内)")
      csv_header.Add("顧客敬称(全角半角10文字まで)")
      csv_header.Add("性別(1:男性  2:女性  3:その他)")
      csv_header.Add("誕生日(例：2000年01月01日)")
      csv_header.Add("電話番号1(半角15文字 以内)")
      csv_header.Add("電話番号1メモ(全角半角20文字 以内)")
      csv_header.Add("電話番号2(半角15文字 以内)")
      csv_header.Add("電話番号2メモ(全角半角20文字 以内)")
      csv_header.Add("電話番号3(半角15文字 以内)")
      csv_header.Add("電話番号3メモ(全角半角20文字 以内)")
      csv_header.Add("FAX番号(半角15文字 以内)")
      csv_header.Add("メールアドレス(半角100文字 以内)")
      csv_header.Add("携帯メールアドレス(半角50文字 以内)")
      csv_header.Add("郵便番号(半角8文字 以内)")
      csv_header.Add("都道府県名（例：東京都）")
      csv_header.Add("住所１(全角半角100文字 以内)")
      csv_header.Add("住所２(全角半角100文字 以内)")
      csv_header.Add("URL(全角半角100文字 以内)")
      csv_header.Add("勤務先名(全角半角50文字 以内)")
      csv_header.Add("勤務先名カナ(半角ｶﾅ50文字 以内)")
      csv_header.Add("部署(全角半角100文字 以内)")
      csv_header.Add("役職(全角半角60文字 以内)")
      csv_header.Add("勤務先：電話番号(全角半角30文字 以内)")
      csv_header.Add("勤務先：郵便番号(半角8文字 以内)")
      csv_header.Add("勤務先：都道府県名")
      csv_header.Add("勤務先：住所１(全角半角100文字 以内)")
      csv_header.Add("勤務先：住所２(全角半角100文字 以内)")
      csv_header.Add(SpecialItem.Day1 & "(例：2000年01月01日)")
      csv_header.Add(SpecialItem.Day2 & "(例：2000年01月01日)")
      csv_header.Add(SpecialItem.Day3 & "(例：2000年01月01日)")
      csv_header.Add(SpecialItem.Text1 & "(全角半角50文字 以内)")
      csv_header.Add(SpecialItem.Text2 & "(全角半角50文字 以内)")
      csv_header.Add(SpecialItem.Text3 & "(全角半角50文字 以内)")
      csv_header.Add(SpecialItem.Text4 & "(全角半角50文字 以内)")
      csv_header.Add(SpecialItem.Text5 & "(全角半角50文字 以内)")
      csv_header.Add("メモ１（全角半角16000文字 以内）")
      csv_header.Add("メモ２（全角半角16000文字 以内）")
      csv_header.Add("メモ３（全角半角16000文字 以内）")

      ' Header and sample cells are escaped the same way as in the export before joining.
      For i As Integer = 0 To csv_header.Count - 1
        csv_header(i) = TelreLin.Utility.Format.CSVEscape(csv_header(i))
      Next

      ' The sample row must keep one value per header column (41) so it lines up when imported.
      Dim csv_template = New List(Of String)
      csv_template.Add("0")
      csv_template.Add("1000")
      csv_template.Add("テスト顧客")
      csv_template.Add("ﾃｽﾄｺｷｬｸ")
      csv_template.Add("様")
      csv_template.Add("1")
      csv_template.Add("2000年01月01日")
      csv_template.Add("012-345-6789")
      csv_template.Add("自宅")
      csv_template.Add("090-1234-5678")
      csv_template.Add("携帯電話")
      csv_template.Add("")
      csv_template.Add("")
      csv_template.Add("012-345-6780")
      csv_template.Add("test_cusotmer@example.com")
      csv_template.Add("")
      csv_template.Add("100-0001")
      csv_template.Add("東京都")
      csv_template.Add("千代田区見本町")
      csv_template.Add("1-2-3")
      csv_template.Add("http://www.sample-soft.example/")
      csv_template.Add("株式会社サンプル商事")
      csv_template.Add("ｻﾝﾌﾟﾙｼｮｳｼﾞ")
      csv_template.Add("営業部")
      csv_template.Add("部長")
      csv_template.Add("012-345-6789")
      csv_template.Add("100-0001")
      csv_template.Add("東京都")
      csv_template.Add("千代田区見本町")
      csv_template.Add("1-2-3")
      ' The three date samples use today's date in the same year-month-day form shown in the
      ' header hint.
      csv_template.Add(Now.ToString("yyyy年MM月dd日"))
      csv_template.Add(Now.ToString("yyyy年MM月dd日"))
      csv_template.Add(Now.ToString("yyyy年MM月dd日"))
      csv_template.Add("ABCDEF")
      csv_template.Add("012345")
      csv_template.Add("あいうえお")
      csv_template.Add("アイウエオ")
      csv_template.Add("ｱｲｳｴｵ")
      csv_template.Add("メモ１")
      csv_template.Add("メモ２")
      csv_template.Add("メモ３")

      For i As Integer = 0 To csv_template.Count - 1
        csv_template(i) = TelreLin.Utility.Format.CSVEscape(csv_template(i))
      Next

      ' Overwrites the chosen file with exactly two lines.
      Using sw As New System.IO.StreamWriter(filename, False, Utility.MySetting.ShiftJisEncoding)
        sw.WriteLine(String.Join(",", csv_header.ToArray))
        sw.WriteLine(String.Join(",", csv_template.ToArray))
      End Using

      MsgBox("テンプレートを出力しました。", MsgBoxStyle.Information, owner_form.Text)

    Catch ex As IO.IOException
      MsgBox("ファイルにアクセスできません。", MsgBoxStyle.Information, My.Application.Info.ProductName)
    Finally
      owner_form.UseWaitCursor = False
    End Try
  End Sub

  ''' <summary>
  ''' Imports customers from a CSV in the template layout; any fatal problem shows a message and
  ''' ends the import before anything is committed.
  ''' </summary>
  Public Shared Sub ImportCSVData(ByVal owner_form As Form, ByVal message As ToolStripLabel, ByVal progress As ToolStripProgressBar)
    '書き込み権限チェック
    If Not DataBase.CheckWritePermission(True) Then Exit Sub
    Dim title As String = "テンプレートの参照"
    Dim filename As String = "顧客マネージャー取込テンプレート.csv"
    Dim errflg As Integer = 0
    Dim msg As String = ""
    Dim msgStyle As MsgBoxStyle = MsgBoxStyle.Information
    ' error_cells collects every parsed data row, padded, before validation starts; data_cells is
    ' not read later.
    Dim data_cells = New List(Of String())
    Dim error_cells = New List(Of String())

    Dim is_free_limitter As Boolean = False
    Dim cnt As Integer = 0

    'ファイル選択ダイアログ
    If (Not Utility.FileIO.OpenFileDialog(owner_form, title, "CSV形式|*.csv", filename, "")) Then
      Exit Sub
    End If

    'CSV読込
    Using csv_parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(filename, Utility.MySetting.ShiftJisEncoding)
      csv_parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
      csv_parser.SetDelimiters(",")
      ' Skips the first line as the header; an empty file leaves the loop body unrun.
      If Not csv_parser.EndOfData Then csv_parser.ReadFields()

      While Not csv_parser.EndOfData
        Dim cells As String() = csv_parser.ReadFields

        ' errflg is still 0 while reading, so (0 Xor 1) is 1 and any row with more than 68 fields
        ' ends the import before the database is opened.
        Select Case cells.Length
          Case Is > 68
            If (errflg Xor 1) <> 0 Then
              msg = "フィールド数が多すぎるデータがあるため取り込めませんでした。"
              msg = String.Format(msg, vbLf)
              MsgBox(msg, msgStyle, My.Application.Info.ProductName)
              Exit Sub
            End If
          Case Else
            ' Short rows are grown to upper bound 68 and the new Nothing entries become empty
            ' strings, so checkCells can index up to 40 without a range or null error; a row of
            ' exactly 68 fields is kept unpadded.
            If cells.Length < 68 Then
              ReDim Preserve cells(68)
              For j As Integer = 0 To cells.Length - 1
                cells(j) = If(cells(j) IsNot Nothing, cells(j), "")
              Next
            End If
            error_cells.Add(cells)
        End Select
      End While
    End Using

    Dim customers = New List(Of CustomerData)

    Try
      owner_form.UseWaitCursor = True
      progress.Value = 0
      ' Twice the row count, because each row advances once when validated and once when saved.
      progress.Maximum = (error_cells.Count * 2)
      progress.Visible = True
      message.Text = String.Format("読取中...({0:N0}件/{1:N0}件中)", progress.Value, error_cells.Count)
      Application.DoEvents()
      ' The database is opened in exclusive mode for the whole validate-and-save pass.
      Using db As New MDBAssist(MDBAssist.OpenMode.Exclusive)
        'データ入力チェック
        For Each cells As String() In error_cells
          Dim err_msg As Integer
          ' checkCells edits the row in place and returns 2 both for a fatal error and for mere
          ' truncation; only a fatal error also sets msg.
          err_msg = checkCells(cells, msg)

          errflg = errflg Or err_msg
          ' msg is still empty here unless checkCells set it, so a truncation-only return
          ' continues and just records bit 2 in errflg.
          If 0 < err_msg AndAlso (Not String.IsNullOrEmpty(msg)) Then
            MsgBox(msg, msgStyle, My.Application.Info.ProductName)
            Exit Sub
          End If

          'データ生成
          Dim cd As New CustomerData()
          ' Must follow checkCells, because it copies the normalized cells such as prefecture
          ' numbers and reformatted dates.
          cellsToCustomerData(cells, cd)

          '顧客番号の重複チェック:DBに登録されている顧客
          Dim dup As Object = db.ExecuteScalar("CUSTOMER_CODE", "M_CUSTOMER", "CUSTOMER_CODE = '" & Replace(cd.CustomerCode, "'", "''") & "'", "", Nothing)
          ' Any existing row with this code stops the whole import; single quotes were doubled so
          ' the code stays inside the SQL string literal.
          If dup IsNot Nothing Then
            msg = "顧客番号が重複しているデータがあるため取り込めませんでした。"
            MsgBox(msg, msgStyle, My.Application.Info.ProductName)
            Exit Sub
          End If

          '顧客番号の重複チェック:ファイル上に記載されている複数の顧客
          For Each customer In customers
            ' Compares with rows already accepted from this file; errflg holds only 0 or 2 here,
            ' so (errflg Xor 4) is never 0 and any repeat aborts.
            If customer.CustomerCode.Equals(cd.CustomerCode) Then
              If (errflg Xor 4) <> 0 Then
                msg = "ファイル内で顧客番号が重複しているデータがあるため取り込めませんでした。"
                MsgBox(msg, msgStyle, My.Application.Info.ProductName)
                Exit Sub
              End If
            End If
          Next

          ' Rows are only queued here; nothing is saved until every row has passed all checks.
          customers.Add(cd) : progress.Value += 1
          message.Text = String.Format("読取中...({0:N0}件/{1:N0}件中)", customers.Count, error_cells.Count)
          Application.DoEvents()
        Next


        'データ保存
        If 0 < customers.Count Then
          For Each customer In customers
            ' The limit is checked before each save, so a file that crosses it saves the rows that
            ' fit and stops at the first refusal.
            If Not Utility.Limitter.CheckCustomerCount(db, False) Then
              is_free_limitter = True
              Exit For
            End If
            ' cnt counts saved rows and drives both the status text and the commit decision.
            customer.Save(db) : cnt += 1 : progress.Value += 1
            message.Text = String.Format("保存中...({0:N0}件/{1:N0}件中)", cnt, customers.Count)
            Application.DoEvents()
          Next
          ' Commit is called once after the loop and only when at least one customer was saved.
          If 0 < cnt Then db.Commit()
        End If
      End Using

      SystemSounds.Asterisk.Play()
      message.Text = String.Format("{0:N0}件の顧客データを取り込みました。", cnt)

      'フリー版の制限に引っかかったので終了
      If is_free_limitter AndAlso _
         MsgBoxResult.Yes = MsgBox("", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Free版の制限について") Then

        Utility.Execute.OpenUrl("http://www.sample-soft.example/products/customer/", True)

      End If

      'トリミング
      If 0 < (errflg And 2) Then
        ' Bit 2 in errflg means at least one cell was shortened by csvFormatCutOverString; the
        ' notice appears after the data has been saved.
        msg = "CSVに含まれるデータの中に、{0}文字数が多すぎる項目があったため、{0}超過分が切り捨てられました。"
        msg = String.Format(msg, vbLf)
        MsgBox(msg, MsgBoxStyle.Information, My.Application.Info.ProductName)
      End If

    Catch ex As Exception
      ' Rethrows unchanged so the caller sees the original exception, after the Finally block
      ' resets the progress bar and cursor.
      Throw
    Finally
      progress.Value = 0
      progress.Visible = False
      customers.Clear()
      GC.Collect()
      owner_form.UseWaitCursor = False
    End Try
  End Sub

  ''' <summary>
  ''' Validates and normalizes one row in place, indexed by the template column order. It returns 2
  ''' with msg set for a bad customer code or name; otherwise it returns the truncation flags (0 or
  ''' 2) and leaves msg untouched.
  ''' </summary>
  Public Shared Function checkCells(ByRef cells As String(), ByRef msg As String) As Integer
    Dim hantei_str As String = ""
    Dim err_msg_flag As Integer = 0

    '顧客種別 - 値チェック
    hantei_str = cells(0)
    ' A customer type that is not 0 or 1, including blank or text, is forced to 0 instead of
    ' rejecting the row.
    If (Not IsNumeric(hantei_str)) OrElse _
       (Not CInt(hantei_str) = 0 AndAlso Not CInt(hantei_str) = 1) Then
      cells(0) = 0  '個人に設定
    End If

    '顧客番号
    hantei_str = cells(1)
    ' The code only has to be numeric; "1000" passes while "A100" or blank ends the import.
    If (Not IsNumeric(hantei_str)) Then
      msg = "不正な顧客番号のデータがあるため取り込めませんでした。"
      Return 2
    End If

    '顧客名
    hantei_str = cells(2)
    ' Length is tested before emptiness; both cases are fatal, and a 31-character name rejects the
    ' row.
    If 30 < hantei_str.Length Then
      msg = "顧客名が長すぎるデータがあるため取り込めませんでした。"
      Return 2
    End If
    If String.IsNullOrEmpty(hantei_str) Then
      msg = "顧客名入力されていないデータがあるため取り込めませんでした。"
      Return 2
    End If

    '顧客名カナ
    hantei_str = cells(3)
    ' Optional text fields are shortened rather than rejected; each cut sets bit 2 in
    ' err_msg_flag.
    cells(3) = csvFormatCutOverString(hantei_str, 30, err_msg_flag)

    '敬称
    hantei_str = cells(4)
    cells(4) = csvFormatCutOverString(hantei_str, 10, err_msg_flag)

    '性別
    hantei_str = cells(5)
    ' Any gender outside 1 to 3, including blank, becomes 3.
    If (Not IsNumeric(hantei_str)) OrElse _
       (Not CInt(hantei_str) = 1 AndAlso Not CInt(hantei_str) = 2 AndAlso Not CInt(hantei_str) = 3) Then
      cells(5) = 3  'その他に設定
    End If

    '誕生日(例：2000年01月01日)
    hantei_str = cells(6)
    ' Dates are parsed under the current culture; unparsable values become blank, and valid ones
    ' are rewritten as year/month/day with a zero time part.
    If (Not IsDate(hantei_str)) Then
      cells(6) = ""
    Else
      cells(6) = CDate(hantei_str).ToString("yyyy/MM/dd 00:00:00")
    End If

    '電話番号1
    hantei_str = cells(7)
    ' Phone numbers keep only digits and -+() before the length cut; "(03) 1234-5678" becomes
    ' "(03)1234-5678", 13 characters and within 15.
    hantei_str = csvFormatRemoveIncorrect(hantei_str, "0123456789-+()")
    cells(7) = csvFormatCutOverString(hantei_str, 15, err_msg_flag)

    '電話番号2
    hantei_str = cells(9)
    hantei_str = csvFormatRemoveIncorrect(hantei_str, "0123456789-+()")
    cells(9) = csvFormatCutOverString(hantei_str, 15, err_msg_flag)

    '電話番号3
    hantei_str = cells(11).Trim()
    hantei_str = csvFormatRemoveIncorrect(hantei_str, "0123456789-+()")
    cells(11) = csvFormatCutOverString(hantei_str, 15, err_msg_flag)

    '電話番号1メモ
    hantei_str = cells(8).Trim
    cells(8) = csvFormatCutOverString(hantei_str, 20, err_msg_flag)

    '電話番号2メモ
    hantei_str = cells(10).Trim
    cells(10) = csvFormatCutOverString(hantei_str, 20, err_msg_flag)

    '電話番号3メモ
    hantei_str = cells(12).Trim
    cells(12) = csvFormatCutOverString(hantei_str, 20, err_msg_flag)

    'FAX番号
    hantei_str = cells(13).Trim
    hantei_str = csvFormatRemoveIncorrect(hantei_str, "0123456789-+()")
    cells(13) = csvFormatCutOverString(hantei_str, 15, err_msg_flag)

    'メールアドレス
    hantei_str = cells(14).Trim
    ' When the ByteCount result differs from the character count, the address is cleared;
    ' otherwise it is cut to 100.
    If hantei_str.Length <> ComExtend.ByteCount(hantei_str) Then  '全角を含む場合は空にする
      cells(14) = ""
    Else
      cells(14) = csvFormatCutOverString(hantei_str, 100, err_msg_flag)
    End If

    '携帯メールアドレス
    hantei_str = cells(15).Trim
    If hantei_str.Length <> ComExtend.ByteCount(hantei_str) Then  '全角を含む場合は空にする
      cells(15) = ""
    Else
      cells(15) = csvFormatCutOverString(hantei_str, 50, err_msg_flag)
    End If

    '郵便番号
    hantei_str = cells(16)
    hantei_str = csvFormatRemoveIncorrect(hantei_str, "0123456789-")
    cells(16) = csvFormatCutOverString(hantei_str, 8, err_msg_flag)

    '都道府県
    hantei_str = cells(17)

    ' The prefecture name is replaced by its number from Prefectural.ToNumber, stored as text for
    ' PrefId.
    cells(17) = CStr(Prefectural.ToNumber(hantei_str))  '県名からIDを取得

    '住所1
    hantei_str = cells(18)
    cells(18) = csvFormatCutOverString(hantei_str, 100, err_msg_flag)

    '住所2
    hantei_str = cells(19)
    cells(19) = csvFormatCutOverString(hantei_str, 100, err_msg_flag)

    'URL
    hantei_str = cells(20)
    cells(20) = csvFormatCutOverString(hantei_str, 100, err_msg_flag)

    '勤務先名
    hantei_str = cells(21)
    cells(21) = csvFormatCutOverString(hantei_str, 50, err_msg_flag)

    '勤務先名カナ
    hantei_str = cells(22)
    cells(22) = csvFormatCutOverString(hantei_str, 50, err_msg_flag)

    '部署
    hantei_str = cells(23)
    cells(23) = csvFormatCutOverString(hantei_str, 100, err_msg_flag)

    '役職
    hantei_str = cells(24)
    cells(24) = csvFormatCutOverString(hantei_str, 60, err_msg_flag)

    '勤務先：電話番号
    hantei_str = cells(25)
    hantei_str = csvFormatRemoveIncorrect(hantei_str, "0123456789-+()")
    cells(25) = csvFormatCutOverString(hantei_str, 30, err_msg_flag)

    '勤務先：郵便番号
    hantei_str = cells(26)
    hantei_str = csvFormatRemoveIncorrect(hantei_str, "0123456789-")
    cells(26) = csvFormatCutOverString(hantei_str, 8, err_msg_flag)

    '勤務先：都道府県
    hantei_str = cells(27)
    cells(27) = CStr(Prefectural.ToNumber(hantei_str))  '県名からIDを取得

    '勤務先：住所1
    hantei_str = cells(28)
    cells(28) = csvFormatCutOverString(hantei_str, 100, err_msg_flag)

    '勤務先：住所2
    hantei_str = cells(29)
    cells(29) = csvFormatCutOverString(hantei_str, 100, err_msg_flag)


    '特別な項目（日付１、日付２、日付3）
    hantei_str = cells(30)
    ' The three custom dates follow the same parse-or-blank rule as the birth date.
    cells(30) = If(IsDate(hantei_str), CDate(hantei_str).ToString("yyyy/MM/dd 00:00:00"), "")

    hantei_str = cells(31)
    cells(31) = If(IsDate(hantei_str), CDate(hantei_str).ToString("yyyy/MM/dd 00:00:00"), "")

    hantei_str = cells(32)
    cells(32) = If(IsDate(hantei_str), CDate(hantei_str).ToString("yyyy/MM/dd 00:00:00"), "")

    '特別な項目（文字１～文字5）
    hantei_str = cells(33)
    cells(33) = csvFormatCutOverString(hantei_str, 50, err_msg_flag)

    hantei_str = cells(34)
    cells(34) = csvFormatCutOverString(hantei_str, 50, err_msg_flag)

    hantei_str = cells(35)
    cells(35) = csvFormatCutOverString(hantei_str, 50, err_msg_flag)

    hantei_str = cells(36)
    cells(36) = csvFormatCutOverString(hantei_str, 50, err_msg_flag)

    hantei_str = cells(37)
    cells(37) = csvFormatCutOverString(hantei_str, 50, err_msg_flag)

    '特別な項目（メモ1～メモ3）
    hantei_str = cells(38)
    ' Memo fields allow up to 16000 characters before truncation.
    cells(38) = csvFormatCutOverString(hantei_str, 16000, err_msg_flag)

    hantei_str = cells(39)
    cells(39) = csvFormatCutOverString(hantei_str, 16000, err_msg_flag)

    hantei_str = cells(40)
    cells(40) = csvFormatCutOverString(hantei_str, 16000, err_msg_flag)


    ' Only bit 2 can be set here, so the result is 0 or 2.
    Return err_msg_flag
  End Function

#Region " チェックルーチン "
  ''' <summary>
  ''' Cuts str to at most length characters and ORs bit 2 into err_msg when it did; for example
  ''' "ABCDEFGHIJKL" with length 10 returns "ABCDEFGHIJ". str must not be Nothing.
  ''' </summary>
  Public Shared Function csvFormatCutOverString(ByVal str As String, ByVal length As Integer, ByRef err_msg As Integer) As String
    If (length < str.Length) Then
      str = str.Substring(0, length)
      err_msg = err_msg Or 2
    End If
    Return str
  End Function

  ''' <summary>
  ''' Keeps only the characters that appear in format, preserving their order; an input with no
  ''' allowed characters returns an empty string.
  ''' </summary>
  Public Shared Function csvFormatRemoveIncorrect(ByVal str As String, ByVal format As String)
    Dim rtn As String = ""
    Dim tmp As String
    ' Each character is taken as a one-character string so Contains tests it against the allowed
    ' set.
    For Each tmp In str
      If (format.Contains(tmp)) Then
        rtn = rtn & tmp
      End If
    Next
    Return rtn
  End Function

  Public Shared Sub cellsToCustomerData(ByVal cells As String(), ByVal cd As CustomerData)
    ' Copies cells by template index into the customer's fields, so the indexes here must match
    ' those checked in checkCells; columns after index 40 are ignored.
    With cd
      .CustomerTypeId = cells(0)    '顧客種別
      .CustomerCode = cells(1)    '顧客番号
      .CustomerName = cells(2)    '顧客名
      .CustomerKana = cells(3)    '顧客名カナ
      .CustomerRyaku = cells(4)    '敬称
      .GenderId = cells(5)    '性別
      .BirthDate = cells(6)    '誕生日(例：2000年01月01日)
      .Tel1 = cells(7)    '電話番号1
      .Tel2 = cells(9)    '電話番号2
      .Tel3 = cells(11)  '電話番号3
      .Tel1Memo = cells(8)    '電話番号1メモ
      .Tel2Memo = cells(10)    '電話番号2メモ
      .Tel3Memo = cells(12)    '電話番号3メモ
      .Fax = cells(13)  'FAX番号
      .Mail = cells(14)  'メールアドレス
      .MobileMail = cells(15)  '携帯メールアドレス
      .ZipCode = cells(16)  '郵便番号
      .PrefId = cells(17)  '都道府県名（例：東京都）
      .Address1 = cells(18)  '住所１
      .Address2 = cells(19)  '住所２
      .Url = cells(20)  'URL
      .WorkPlaceName = cells(21)  '勤務先名
      .WorkPlaceKana = cells(22)  '勤務先名カナ
      .WorkPlaceUnit = cells(23)  '部署
      .WorkPlacePost = cells(24)  '役職
      .WorkPlaceTel = cells(25)  '勤務先：電話番号
      .WorkPlaceZipCode = cells(26)  '勤務先：郵便番号
      .WorkPlacePrefId = cells(27)  '勤務先：都道府県名（例：東京都）
      .WorkPlaceAddress1 = cells(28)  '勤務先：住所１
      .WorkPlaceAddress2 = cells(29)  '勤務先：住所２
      .SpecialDay1 = cells(30)  '日付１(例：2000年01月01日)
      .SpecialDay2 = cells(31)  '日付２(例：2000年01月01日)
      .SpecialDay3 = cells(32)  '日付３(例：2000年01月01日)
      .SpecialText1 = cells(33)  '文字１
      .SpecialText2 = cells(34)  '文字２
      .SpecialText3 = cells(35)  '文字３
      .SpecialText4 = cells(36)  '文字４
      .SpecialText5 = cells(37)  '文字５
      .Memo1 = cells(38)  'メモ１
      .Memo2 = cells(39)  'メモ２
      .Memo3 = cells(40)  'メモ３
    End With
  End Sub

#End Region

#End Region

#End Region

End Class
