Imports System.Windows.Forms
Imports System.IO

Imports Fensavex.Utility
Imports TelreLin.Utility.Execute
Imports TelreLin.Utility.Communications
Imports Fensavex.Utility.Validation
Imports Fensavex.Utility.Win32APIs
Imports Fensavex.Utility.DateUtil
Imports Fensavex.Utility.StringUtil
Imports Fensavex.Utility.ControlUtil
Imports Fensavex.Utility.ContextMenuStripUtil
Imports Fensavex.Utility.ListViewUtil
Imports Fensavex.Utility.WindowsCommon
Imports Fensavex.Utility.PrintUtil
Imports Fensavex.Utility.Ftp

Namespace Utility
  Partial Public Module ComUpdate


#Region "定数"
    ''' <summary>
    ''' Format template: {0} receives the line break and {1} the step's digits, so
    ''' String.Format(ERROR_MSG, vbCrLf, "1030000") ends with the code E1030000 after a blank line.
    ''' </summary>
    Private Const ERROR_MSG As String = "データベースの更新に失敗しました。{0}{0}エラーコード：E{1}"
    Private Const METHOD As String = "POST"
    Private Const ENCODE As String = "Shift-JIS"
    Private Const CONTENT_TYPE As String = "application/x-www-form-urlencoded"
    Private Const TITLE As String = "更新処理"

    ''' <summary>
    ''' Holds the page offered for an update. Only CheckUpdate sets it, and only after the server
    ''' reports a newer version whose URL begins with one of the two accepted prefixes, so it stays
    ''' "" otherwise.
    ''' </summary>
    Private _downloadUrl As String = ""
    Public ReadOnly Property DownLoadUrl() As String
      Get
        Return _downloadUrl
      End Get
    End Property

    ''' <summary>
    ''' Lets the shared warning appear at most once per migration run, even though every step calls
    ''' ShowCautionMessage; UpdateDataBase resets it at the end.
    ''' </summary>
    Private shownCautionMessage As Boolean = False

    ''' <summary>
    ''' Filled by UpdateDataBase from M_INFO and Nothing until then, a case CheckUpdate handles by
    ''' sending 0.0.0.0.
    ''' </summary>
    Public DataBaseVersion As System.Version = Nothing
    ''' <summary>
    ''' Schema level this build understands: Update2xSub migrates up to it, and UpdateDataBase
    ''' refuses any database newer than it.
    ''' </summary>
    Public ReadOnly ApplicationVersion As New System.Version(2, 7, 0, 5)

#End Region

#Region "公開メソッド"

    ''' <summary>
    ''' Asks before the first schema step touches the file. Any answer but Yes terminates the
    ''' process with End, so the temp copy is never copied over the original database.
    ''' </summary>
    Private Sub ShowCautionMessage()

      If shownCautionMessage = False Then
        Dim message As String = "データベースを更新します。" + vbCrLf + vbCrLf _
                        + "他のユーザーとデータベースを共有している場合は、" + vbCrLf _
                        + "アプリケーションを終了するように、促してください。" + vbCrLf _
                        + "他のユーザーがアプリケーションを使用中に更新を続行した場合、" + vbCrLf _
                        + "データベースが破損する恐れがあります。" + vbCrLf + vbCrLf _
                        + "更新を続行しますか？"

        If MsgBox(message, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, TITLE) <> MsgBoxResult.Yes Then
          MsgBox("アプリケーションを終了します。", MsgBoxStyle.Information)
          End

        End If
        ' Set only after Yes, so later steps in the same run skip the prompt.
        shownCautionMessage = True
      End If
    End Sub

    ''' <summary>
    ''' Runs the migration in a fixed order: check that the file can be read and written, read the
    ''' version and download type, apply the 1.x chain only below 2.0, always call the 2.x chain
    ''' (which returns at once when nothing is due), and finally refuse a database newer than this
    ''' build.
    ''' </summary>
    Public Sub UpdateDataBase()

      Dim msg As String = ""

      Dim result As Boolean = CheckDataBaseNormalization(Ini.Basic.DataBasePath, msg)
      ' Any failure ends the application here, before any copy or schema change is attempted.
      If result = False Then
        MsgBox(msg, MsgBoxStyle.Information, TITLE)
        End
      End If

      Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Write)
        Dim strDBVer As String = ma.ExecuteScalar("DATABASE_VERSION", "M_INFO", "", "", "1.0.0.0")
        Dim strDLtype As String = ma.ExecuteScalar("DL_TYPE", "M_INFO", "", "", 1)
        Try
          DataBaseVersion = New System.Version(strDBVer)
        Catch
          DataBaseVersion = New System.Version("1.0.0.0")
        End Try
        Try
          ' A non-numeric DL_TYPE falls back to 1, the same value the 1.0.1 step inserts.
          MySetting.DownloadType = CType(strDLtype, Integer)
        Catch
          MySetting.DownloadType = 1
        End Try

      End Using

      If DataBaseVersion < New System.Version(2, 0, 0, 0) Then
        Update1xSub()
      End If
      Update2xSub()

      If ApplicationVersion < DataBaseVersion Then
        '更新するとデータベースの更新が保証できない場合、
        msg = "お使いのアプリケーションのバージョンが古いため、{0}データベースを開けません。" _
              + "{0}最新バージョンをインストールすればご利用頂けます。" _
              + "{0}{0}最新バージョンの案内をご覧になりますか？"
        msg = String.Format(msg, vbLf)

        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, TITLE) = MsgBoxResult.Yes Then
          OpenUrl("http://www.vendor-site.example/products/customer/download.html", True)
        End If

        End

      End If

      ' Cleared so that a later call to UpdateDataBase in the same process warns again before
      ' migrating.
      shownCautionMessage = False

    End Sub

    ''' <summary>
    ''' データベースの状態をチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckDataBaseNormalization(ByVal path As String, ByRef msg As String) As Boolean

      'データベースの読み込み
      Try
        ' First probe: opens the given path directly and parses its version. A missing value
        ' reaches New Version as Nothing and throws, so it lands in the catch just like an open
        ' failure or an unparseable string.
        Using ma2 As New Fensavex.DB.MDBAssist(path, "", "Admin", MySetting.DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.Write)
          Dim strDBVer As String = ma2.ExecuteScalar("DATABASE_VERSION", "M_INFO", "", "", vbNullString)
          Dim version As New Version(strDBVer)
        End Using
      Catch ex As Exception
        msg = "データベースのバージョン情報が読み取れません。" + VbLf + VbLf _
            + "・データベースが破損している可能性があります。" + VbLf _
            + "・ファイル共有をしている場合は、" + VbLf _
            + "　権限が正しく設定されていない可能性があります。" + VbLf + VbLf _
            + "アプリケーションやOSの再起動をしても" + VbLf _
            + "同様のメッセージが表示される場合は" + VbLf _
            + "バックアップファイルをデータファイルに上書きして" + VbLf _
            + "アプリケーションを再起動してください。"
        ' msg is assigned only on failure; on success the caller's value is left untouched.
        Return False
      End Try

      'データベースの書き込み
      Try
        ' Second probe: writes SYSTEM_ID = 1 to M_SYSTEM and commits, so a read-only file or
        ' folder or a missing permission shows up here rather than midway through a migration.
        Dim dic As New Dictionary(Of String, Object)
        dic("SYSTEM_ID") = 1

        Using ma2 As New Fensavex.DB.MDBAssist(path, "", "Admin", MySetting.DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.Write)
          ma2.UpdateData("M_SYSTEM", dic, "", True, False)
          ma2.Commit()
        End Using
      Catch ex As Exception
        msg = "データベースファイルへのアクセスに失敗しました。" + VbLf _
            + "データベースファイルやフォルダが読み取り専用になっている、" + VbLf _
            + "もしくはユーザーの権限が正しく設定されていない可能性があります。"
        Return False
      End Try

      ' True only after both the read probe and the write probe succeeded.
      Return True
    End Function


#End Region


    Private Sub Update1xSub()

      If DataBaseVersion <= New Version(1, 10, 0, 0) Then
        Dim fi As New FileInfo(Ini.Basic.DataBasePath)
        ' The name is built from the current time down to milliseconds; the loop sleeps 10 ms and
        ' rebuilds it until no file of that name exists, so an existing file is never reused.
        Dim strTempName As String = fi.DirectoryName + "\" + Now.ToString("yyyyMMddHHmmssfff") + ".temp"
        While File.Exists(strTempName)
          System.Threading.Thread.Sleep(10)
          strTempName = fi.DirectoryName + "\" + Now.ToString("yyyyMMddHHmmssfff") + ".temp"
        End While

        'フルコピー ファイルを複製する
        fi.CopyTo(strTempName)

        Dim ma2 As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Read)
        Try

          If DataBaseVersion < New Version(1, 0, 1, 0) Then
            updateFor1_0_1(strTempName)
          End If
          If DataBaseVersion < New Version(1, 3, 0, 0) Then
            updateFor1_3_0(strTempName)
          End If
          If DataBaseVersion < New Version(1, 4, 0, 0) Then
            updateFor1_4_0(strTempName)
          End If
          If DataBaseVersion < New Version(1, 4, 2, 0) Then
            updateFor1_4_2(strTempName)
          End If
          If DataBaseVersion < New Version(1, 5, 0, 0) Then
            updateFor1_5_0(strTempName)
          End If
          If DataBaseVersion < New Version(1, 5, 1, 0) Then
            updateFor1_5_1(strTempName)
          End If
          If DataBaseVersion < New Version(1, 5, 4, 0) Then
            updateFor1_5_4(strTempName)
          End If
          If DataBaseVersion < New Version(1, 6, 0, 0) Then
            updateFor1_6_0(strTempName)
          End If
          If DataBaseVersion < New Version(1, 6, 1, 0) Then
            updateFor1_6_1(strTempName)
          End If
          If DataBaseVersion < New Version(1, 8, 0, 0) Then
            updateFor1_8_0(strTempName)
          End If
          If DataBaseVersion < New Version(1, 9, 0, 0) Then
            updateFor1_9_0(strTempName)
          End If
          If DataBaseVersion < New Version(1, 10, 0, 0) Then
            updateFor1_10_0(strTempName)
          End If

          ' Runs unconditionally for every database that entered this block, since all of them are
          ' below 2.0.
          updateFor2_0_0(strTempName)

        Finally
          If ma2 IsNot Nothing Then
            ma2.Dispose()
          End If
        End Try

        'ファイルを複製する
        File.Copy(strTempName, fi.FullName, True)

        'テンポラリファイルを削除する
        DeleteTemp(strTempName)

      End If

    End Sub

    ''' <summary>
    ''' Same copy, apply and overwrite pattern for the 2.x chain, guarded by ApplicationVersion
    ''' instead of a fixed upper bound.
    ''' </summary>
    Private Sub Update2xSub()
      If ApplicationVersion <= DataBaseVersion Then
        Return
      End If

      Dim fi As New FileInfo(Ini.Basic.DataBasePath)
      Dim strTempName As String = fi.DirectoryName + "\" + Now.ToString("yyyyMMddHHmmssfff") + ".temp"
      While File.Exists(strTempName)
        System.Threading.Thread.Sleep(10)
        strTempName = fi.DirectoryName + "\" + Now.ToString("yyyyMMddHHmmssfff") + ".temp"
      End While

      'フルコピー ファイルを複製する
      fi.CopyTo(strTempName)
      ' Opened on the live database rather than on the temp copy, and committed only after every
      ' due step has returned, so its hold lasts across the whole chain.
      Dim ma2 As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Write)
      Try
        '2.0以降はカスタムファイルをあつかっていないため、
        'Read時に書き込み処理が入らない。
        'そのため、ここでUpdateでレコードロックを掛ける
        ma2.ExecuteNonQuery("UPDATE M_SYSTEM SET SYSTEM_ID = SYSTEM_ID", True, False)

        If DataBaseVersion < New Version(2, 0, 2, 0) Then
          updateFor2_0_2(strTempName)
        End If
        If DataBaseVersion < New Version(2, 1, 0, 0) Then
          updateFor2_1_0(strTempName)
        End If
        If DataBaseVersion < New Version(2, 1, 1, 0) Then
          updateFor2_1_1(strTempName)
        End If
        If DataBaseVersion < New Version(2, 1, 2, 0) Then
          updateFor2_1_2(strTempName)
        End If
        If DataBaseVersion < New Version(2, 1, 3, 0) Then
          updateFor2_1_3(strTempName)
        End If
        If DataBaseVersion < New Version(2, 1, 4, 0) Then
          updateFor2_1_4(strTempName)
        End If
        If DataBaseVersion < New Version(2, 1, 5, 0) Then
          updateFor2_1_5(strTempName)
        End If
        If DataBaseVersion < New Version(2, 1, 6, 0) Then
          updateFor2_1_6(strTempName)
        End If
        If DataBaseVersion < New Version(2, 1, 7, 0) Then
          updateFor2_1_7(strTempName)
        End If
        If DataBaseVersion < New Version(2, 2, 0, 0) Then
          updateFor2_2_0(strTempName)
        End If
        If DataBaseVersion < New Version(2, 3, 0, 0) Then
          updateFor2_3_0(strTempName)
        End If
        If DataBaseVersion < New Version(2, 3, 1, 0) Then
          updateFor2_3_1(strTempName)
        End If
        If DataBaseVersion < New Version(2, 4, 0, 0) Then
          updateFor2_4_0(strTempName)
        End If
        If DataBaseVersion < New Version(2, 5, 0, 0) Then
          updateFor2_5_0(strTempName)
        End If
        If DataBaseVersion < New Version(2, 6, 0, 0) Then
          updateFor2_6_0(strTempName)
        End If
        If DataBaseVersion < New Version(2, 6, 0, 1) Then
          updateFor2_6_0_1(strTempName)
        End If
        If DataBaseVersion < New Version(2, 6, 0, 2) Then
          updateFor2_6_0_2(strTempName)
        End If
        If DataBaseVersion < New Version(2, 6, 0, 3) Then
          updateFor2_6_0_3(strTempName)
        End If
        If DataBaseVersion < New Version(2, 7, 0, 0) Then
          updateFor2_7_0(strTempName)
        End If
        If DataBaseVersion < New Version(2, 7, 0, 1) Then
          updateFor2_7_0_1(strTempName)
        End If
        If DataBaseVersion < New Version(2, 7, 0, 2) Then
          updateFor2_7_0_2(strTempName)
        End If
        If DataBaseVersion < New Version(2, 7, 0, 3) Then
          updateFor2_7_0_3(strTempName)
        End If
        If DataBaseVersion < New Version(2, 7, 0, 4) Then
          updateFor2_7_0_4(strTempName)
        End If
        ' This threshold equals ApplicationVersion, so any database that got past the early return
        ' reaches at least this step.
        If DataBaseVersion < New Version(2, 7, 0, 5) Then
          updateFor2_7_0_5(strTempName)
        End If

        ma2.Commit()

      Finally
        If ma2 IsNot Nothing Then
          ma2.Dispose()
        End If
      End Try

      'ファイルを複製する
      File.Copy(strTempName, fi.FullName, True)

      'テンポラリファイルを削除する
      DeleteTemp(strTempName)

    End Sub

    ''' <summary>
    ''' Asks the update server whether a newer build exists. It makes sure a serial code is present,
    ''' posts product, serial, application and database versions, download type and usage counts,
    ''' then parses a two-line reply. Returns Update only for a newer version with an accepted URL,
    ''' None otherwise, and Error on any exception.
    ''' </summary>
    Public Function CheckUpdate() As CheckUpdateResult
      '----------------------------------
      'スクリプトに送るパラメーター指定
      'p_code : 製品コード
      'ser_code : ユーザーのシリアル番号。
      '                    シリアル番号がなければnull or 空白にする
      'ver : 現在のバージョン
      '----------------------------------

      Dim dataMap As New Dictionary(Of String, String)



      Try


        ' Requests a serial from the server first when none is stored; if that still yields none,
        ' the empty value is sent.
        If String.IsNullOrEmpty(Ini.Basic.SerialCode) Then
          GetNewSerialCode()
        End If

        dataMap("p_code") = MySetting.ProductCode
        dataMap("serial") = Ini.Basic.SerialCode
        dataMap("ver") = My.Application.Info.Version.ToString(4)
        dataMap("db_ver") = If(DataBaseVersion Is Nothing, "0.0.0.0", DataBaseVersion.ToString(4))
        dataMap("dl_type") = MySetting.DownloadType
        ' Adds the W-prefixed open counts and the record counts to the same map before posting.
        GetOpenCountToPostDataForSFAM(dataMap)

        Dim strResult As String = SubmitPostData("http://update.vendor-site.example/PRODUCTS/CustomerManager/upd/upd_check.php", dataMap, MySetting.Utf8Encoding)
        Dim splitLine As String() = strResult.Split(Chr(10))
        Dim serverVersion As Version = Nothing
        Dim serverVersionValue As String = "0.0.0.0"
        Dim downloadUrl As String = "http://www.vendor-site.example/products/customer/download.html"
        If 2 <= splitLine.Length Then
          If splitLine(0).Contains("version") Then
            ' Takes only the text between the first and second '='.
            serverVersionValue = splitLine(0).Split("="c)(1)
          End If
          If splitLine(1).Contains("download_url") Then
            ' Limits the split to two parts so a URL carrying its own '=' (a query such as
            ' "?id=3") stays whole.
            downloadUrl = splitLine(1).Split(New Char() {"="c}, 2)(1)
          End If
        End If
        Try
          'バージョン比較
          serverVersion = New Version(serverVersionValue)
          ' Equal or older versions report None, and so do unparseable ones through the catch.
          If serverVersion <= My.Application.Info.Version Then
            Return CheckUpdateResult.None
          End If
        Catch
          Return CheckUpdateResult.None
        End Try

        ' The URL must start with one of the two fixed prefixes; otherwise the result is None and
        ' DownLoadUrl keeps its previous value.
        If downloadUrl.IndexOf("http://www.vendor-site.example/") <> 0 AndAlso downloadUrl.IndexOf("https://www.vendor-site.example/") <> 0 Then
          Return CheckUpdateResult.None
        Else
          _downloadUrl = downloadUrl
        End If
        Return CheckUpdateResult.Update

      Catch
        ' Network, serial or database failures all end here.
        Return CheckUpdateResult.Error
      End Try

    End Function

    ''' <summary>
    ''' Maps each T_OPEN_COUNTER row to the key "W" plus its WINDOW_TYPE (WINDOW_TYPE 3 gives "W3")
    ''' holding its OPEN_COUNT, then adds the customer count as reg_count. Rows sharing a
    ''' WINDOW_TYPE overwrite each other, and the last one read wins.
    ''' </summary>
    Private Sub GetOpenCountToPostData(ByVal data As Dictionary(Of String, String))

      Dim strSql As String = "SELECT * FROM T_OPEN_COUNTER ORDER BY WINDOW_TYPE ASC"
      Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Read)
        ma.ExecuteReader(strSql)
        While ma.Read()
          data("W" + ma("WINDOW_TYPE", 0).ToString()) = ma("OPEN_COUNT", 0)
        End While

        Dim regCount As Integer = ma.ExecuteScalar("COUNT(*)", "M_CUSTOMER", "", "", 0)
        data("reg_count") = regCount
      End Using
    End Sub

    ''' <summary>
    ''' バージョン判定用のカウンタ情報を渡す。
    ''' </summary>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Private Sub GetOpenCountToPostDataForSales(ByVal data As Dictionary(Of String, String))
      ' Same open counts as above, plus row counts of M_CUSTOMER, T_MITSUMORI, T_ORDER and
      ' T_SALES; the third ExecuteScalar argument limits the product count to rows with ENABLED =
      ' 1.
      Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Read)
        '起動数
        Dim strSql As String = "SELECT * FROM T_OPEN_COUNTER ORDER BY WINDOW_TYPE ASC"
        ma.ExecuteReader(strSql)
        While ma.Read()
          Dim key As String = "W" + ma("WINDOW_TYPE", 0).ToString()
          data(key) = ma("OPEN_COUNT", 0)
        End While
        '顧客数
        Dim regCount As Integer = ma.ExecuteScalar("COUNT(*)", "M_CUSTOMER", "", "", 0)
        '見積数
        Dim mitsumoriCount As Integer = ma.ExecuteScalar("COUNT(*)", "T_MITSUMORI", "", "", 0)
        '受注数
        Dim orderCount As Integer = ma.ExecuteScalar("COUNT(*)", "T_ORDER", "", "", 0)
        '売上数
        Dim salesCount As Integer = ma.ExecuteScalar("COUNT(*)", "T_SALES", "", "", 0)
        '品物数
        Dim productCount As Integer = ma.ExecuteScalar("COUNT(*)", "M_PRODUCT", "ENABLED = 1", "", 0)

        ' These fixed keys overwrite any key of the same name already in the map.
        data("reg_count") = regCount
        data("mitsumori_count") = mitsumoriCount
        data("order_count") = orderCount
        data("sales_count") = salesCount
        data("products_count") = productCount
      End Using

    End Sub
    ''' <summary>
    ''' Variant used by CheckUpdate: open counts, then row counts of M_CUSTOMER, T_MITSUMORI, the
    ''' three T_PROJECT tables and enabled M_PRODUCT rows.
    ''' </summary>
    Private Sub GetOpenCountToPostDataForSFAM(ByVal data As Dictionary(Of String, String))
      Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Read)
        '起動数
        Dim strSql As String = "SELECT * FROM T_OPEN_COUNTER ORDER BY WINDOW_TYPE ASC"
        ma.ExecuteReader(strSql)
        While ma.Read()
          Dim key As String = "W" + ma("WINDOW_TYPE", 0).ToString()
          data(key) = ma("OPEN_COUNT", 0)
        End While
        '顧客数
        Dim regCount As Integer = ma.ExecuteScalar("COUNT(*)", "M_CUSTOMER", "", "", 0)
        '見積数
        Dim mitsumoriCount As Integer = ma.ExecuteScalar("COUNT(*)", "T_MITSUMORI", "", "", 0)
        'プロジェクト数
        Dim projectCount As Integer = ma.ExecuteScalar("COUNT(*)", "T_PROJECT", "", "", 0)
        'プロジェクト明細数
        Dim projectDetailCount As Integer = ma.ExecuteScalar("COUNT(*)", "T_PROJECT_DETAIL", "", "", 0)
        'プロジェクトコメント数
        Dim projectCommentCount As Integer = ma.ExecuteScalar("COUNT(*)", "T_PROJECT_COMMENT", "", "", 0)
        '品物数
        Dim productCount As Integer = ma.ExecuteScalar("COUNT(*)", "M_PRODUCT", "ENABLED = 1", "", 0)

        data("reg_count") = regCount
        data("mitsumori_count") = mitsumoriCount
        data("project_count") = projectCount
        data("project_detail_count") = projectDetailCount
        data("project_comment_count") = projectCommentCount
        data("products_count") = productCount
      End Using

    End Sub

    ''' <summary>
    '''  新しい購入コードをサーバーから取得
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetNewSerialCode()
      Dim data As New Dictionary(Of String, String)
      Dim result As String = ""
      Dim serialCode As String = ""
      ' Only the product code is posted for this request.
      data("p_code") = MySetting.ProductCode
      result = SubmitPostData("http://update.vendor-site.example/PRODUCTS/CustomerManager/upd/seri_check.php", data, MySetting.Utf8Encoding)
      If String.IsNullOrEmpty(result) = False Then
        ' An empty reply, or one without "serial=", leaves the stored serial unchanged.
        If result.Contains("serial=") Then
          ' Removes every occurrence of the marker and trims, so "serial=AB12" plus a line break
          ' becomes "AB12". The value is then saved with HiddenSave, so later runs skip this
          ' request.
          serialCode = result.Replace("serial=", "")
          serialCode = serialCode.Trim
          Ini.Basic.SerialCode = serialCode
          Ini.HiddenSave()
        End If
      End If
    End Sub

#Region "ユーティリティ"

    ''' <summary>
    ''' Builds an SQL string literal by doubling single quotes and wrapping the result in quotes, so
    ''' O'Neil becomes 'O''Neil'. A Nothing argument throws on Contains.
    ''' </summary>
    Private Function ToVarchar(ByVal str As String) As String

      If str.Contains("'") Then
        str = str.Replace("'", "''")
      End If

      str = "'" & str & "'"
      Return str

    End Function

    ''' <summary>
    ''' Cleanup never raises: any delete error is ignored, so a step's rethrown exception is not
    ''' replaced by an I/O exception.
    ''' </summary>
    Private Sub DeleteTemp(ByVal name As String)
      Try
        File.Delete(name)
      Catch

      End Try

    End Sub

    ''' <summary>
    ''' Probes the column with a SELECT. Any failure, whether the column or the whole table is
    ''' missing, queues an ALTER TABLE ADD COLUMN into lst instead of running it, so the caller
    ''' decides when to execute. Example: M_CUSTOMER, FIELD6, TEXT (200) queues " ALTER TABLE
    ''' M_CUSTOMER ADD COLUMN [FIELD6] TEXT (200);".
    ''' </summary>
    Private Sub AlterTableAddColumn(ByVal ma As Fensavex.DB.MDBAssist, ByVal table_name As String, ByVal field_name As String, ByVal type_name As String, ByVal lst As List(Of String))
      Dim strSql As String = ""
      Try
        strSql = "SELECT [" & field_name & "] FROM " & table_name
        ma.ExecuteReader(strSql)

      Catch
        strSql = " ALTER TABLE " & table_name & " ADD COLUMN [" & field_name & "] " & type_name & ";"
        lst.Add(strSql)
      End Try


    End Sub

#End Region


#Region "v1.0.1"

    Private Sub updateFor1_0_1(ByVal dest_name As String)

      ShowCautionMessage()

      Try
        Using ma3 As New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.Write)
          updateFor1_0_1Sub(ma3)
          ma3.Commit()
        End Using
      Catch ex As Exception

        Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1000100")

        MsgBox(msg, MsgBoxStyle.Information, TITLE)
        MySetting.ShowErrorMessage = False
        DeleteTemp(dest_name)

        ' Throw without an argument rethrows the original exception with its stack trace.
        Throw

      End Try


    End Sub

    ''' <summary>
    ''' Queues 33 statements and runs them in order: two CREATE TABLEs, five FIELDn TEXT (200)
    ''' columns for each of six tables, then the version row. M_INFO must exist before the final
    ''' INSERT, so this order matters.
    ''' </summary>
    Private Sub updateFor1_0_1Sub(ByVal ma As Fensavex.DB.MDBAssist)

      Dim strSql As String = ""
      Dim lstSql As New List(Of String)

      'テーブルの作成　M_INFO
      strSql = "
 CREATE TABLE
   M_INFO
 ( INFO_ID AUTOINCREMENT PRIMARY KEY
  ,DATABASE_VERSION TEXT (25)
  ,SERIAL_CODE TEXT (255)
  ,DL_TYPE INTEGER
  ,DL_URL MEMO
  ,AUTO_VER_CHECK INTEGER
  ,SETTING1 INTEGER
  ,SETTING2 INTEGER
  ,SETTING3 INTEGER
  ,SETTING4 INTEGER
  ,SETTING5 INTEGER
  ,FIELD1 TEXT (200)
  ,FIELD2 TEXT (200)
  ,FIELD3 TEXT (200)
  ,FIELD4 TEXT (200)
  ,FIELD5 TEXT (200)
 );
 "
      lstSql.Add(strSql)

      'テーブルの作成　T_SCHEDULE
      strSql = "
 CREATE TABLE
   T_SCHEDULE
 ( SCHEDULE_ID AUTOINCREMENT PRIMARY KEY
  ,START_DATE TEXT (12)
  ,CUSTOMER_ID INTEGER
  ,CUSTOMER_NAME TEXT (200)
  ,PLACE TEXT (255)
  ,DETAIL MEMO
  ,STATUS INTEGER
  ,FIELD1 TEXT (200)
  ,FIELD2 TEXT (200)
  ,FIELD3 TEXT (200)
  ,FIELD4 TEXT (200)
  ,FIELD5 TEXT (200)
  ,LST_ADD_DATE DATETIME
  ,LST_UPD_DATE DATETIME
 );"
      lstSql.Add(strSql)


      'フィールドの追加
      Dim lstTable As New List(Of String)

      lstTable.Add("M_SYSTEM")
      lstTable.Add("M_JOB")
      lstTable.Add("M_GROUP")
      lstTable.Add("M_CUSTOMER")
      lstTable.Add("M_CUSTOMER_DETAIL")
      lstTable.Add("T_CONTACT")

      Dim strTable As String
      Dim i As Integer

      For Each strTable In lstTable
        For i = 1 To 5
          ' These columns are added directly, without the existence probe that AlterTableAddColumn
          ' performs.
          strSql = String.Format("ALTER TABLE {0} ADD FIELD{1} TEXT (200);", strTable, i)
          lstSql.Add(strSql)
        Next
      Next

      '新しいデータベースバージョンを書きこむ
      strSql = "
 INSERT INTO
   M_INFO
 ( DATABASE_VERSION
  ,SERIAL_CODE
  ,DL_TYPE
  ,DL_URL
 ) VALUES (
   '1.0.1.0'
  ,''
  ,1
  ,'http://software-catalog.example/soft/winnt/business/product.html'
 );
 "
      lstSql.Add(strSql)

      Dim strQuery As String

      For Each strQuery In lstSql
        ' Any failing statement propagates to updateFor1_0_1, which reports it and rethrows.
        ma.ExecuteNonQuery(strQuery, True, False)

      Next


    End Sub

#End Region

#Region "v1.3"

    ''' <summary>
    ''' Same pattern as updateFor1_0_1, reporting error code E1030000 for 1.3.0.0.
    ''' </summary>
    Private Sub updateFor1_3_0(ByVal dest_name As String)

      ShowCautionMessage()

      Try
        Using ma3 As New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.Write)
          updateFor1_3_0Sub(ma3)
          ma3.Commit()
        End Using
      Catch ex As Exception
        Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1030000")

        MsgBox(msg, MsgBoxStyle.Information, TITLE)
        MySetting.ShowErrorMessage = False
        DeleteTemp(dest_name)
        Throw

      End Try


    End Sub

#End Region


  End Module
End Namespace
