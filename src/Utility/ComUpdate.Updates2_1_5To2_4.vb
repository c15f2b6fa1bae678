' Brings an existing Access-style database up to schema versions 2.1.5 through 2.4.0, one version
' step per method pair. Each updateForX wrapper shows a caution message and opens the file
' exclusively through MDBAssist. It then calls its updateForXSub worker and commits, or on any
' exception shows a numbered error, deletes the temporary copy and rethrows. Most workers test for
' each table or column with a SELECT, read a thrown exception as "absent", and queue the needed
' DDL in a list. They then queue any data fixes, run the list in order, and stamp
' M_INFO.DATABASE_VERSION last.
Option Strict Off
Option Explicit On

Imports Dsr.DB
Imports VB = Microsoft.VisualBasic

Namespace Utility
Partial Public Module ComUpdate

    ''' <summary>
    ''' リリース済みのデータベース変更をおこなうための処理
    ''' データベースのバージョン2.1.5
    ''' </summary>
    Private Sub updateFor2_1_5Sub(ByVal ma As MDBAssist)

        ' The reader is only assigned so the probe SELECT runs; nothing reads from it, because the
        ' probe is judged by whether ExecuteReader throws.
        Dim ctReader As IDataReader

        Dim sql As String
        ' Statements are collected here and run only after every probe has finished, so no table
        ' is created while the later probes are still inspecting the schema.
        Dim sqlList As List(Of String) = New List(Of String)

        sql = ""

        ' A table that already exists makes this SELECT succeed and nothing is queued, so running
        ' the step again on an already-updated file adds no duplicate tables.
        Try
            sql = "SELECT * FROM T_PROJECT"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            ' Any exception from the probe, not only "table not found", leads to a CREATE TABLE
            ' being queued; if the table does exist, that CREATE then fails at execution time and
            ' the whole step aborts.
            sql = ""
            sql = sql & " CREATE TABLE T_PROJECT ("
            sql = sql & "  [PROJECT_ID] INT PRIMARY KEY"
            sql = sql & " ,[CUSTOMER_ID] INT"
            sql = sql & " ,[OFFICIAL_NAME] TEXT(50)"
            sql = sql & " ,[TANTOU_ID] MEMO"
            sql = sql & " ,[BUSINESS_TYPE_ID] INT"
            sql = sql & " ,[TITLE] TEXT(100)"
            sql = sql & " ,[ACCURACY_ID] INT"
            sql = sql & " ,[PROSPECTIVE_PRICE] MONEY"
            sql = sql & " ,[COST] MONEY"
            sql = sql & " ,[ORDER_TIME] DATETIME"
            sql = sql & " ,[ORDER_STATUS] INT"
            sql = sql & " ,[ORDER_DATE] DATETIME"
            sql = sql & " ,[ORDER_PRICE] MONEY"
            sql = sql & " ,[PROJECT_STATUS] INT"
            sql = sql & " ,[FINISH_DATE] DATETIME"
            sql = sql & " ,[LST_ADD_DATE] DATETIME"
            sql = sql & " ,[LST_UPD_DATE] DATETIME"
            sql = sql & " );"
            sqlList.Add(sql)
        End Try

        Try
            sql = "SELECT * FROM T_PROJECT_DETAIL"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = ""
            sql = sql & " CREATE TABLE T_PROJECT_DETAIL ("
            sql = sql & "  [PROJECT_ID] INT"
            sql = sql & " ,[DETAIL_ID] INT"
            sql = sql & " ,[NEGOTIATE_TYPE_ID] INT"
            sql = sql & " ,[WRITE_DATE] DATETIME"
            sql = sql & " ,[WRITER_ID] INT"
            sql = sql & " ,[TITLE] TEXT(100)"
            sql = sql & " ,[DETAIL] MEMO"
            sql = sql & " ,[NEXT_WORK] TEXT(100)"
            sql = sql & " ,[LIMIT_DATE] DATETIME"
            sql = sql & " ,[DETAIL_STATUS] INT"
            sql = sql & " ,[FINISH_DATE] DATETIME"
            sql = sql & " ,[ATTACHMENT] MEMO"
            sql = sql & " ,[LST_ADD_DATE] DATETIME"
            sql = sql & " ,[LST_UPD_DATE] DATETIME"
            ' The detail, comment, status and estimate tables each name their composite key
            ' constraint PrimaryKey; rows are unique per project plus child id (plus TANTOU_ID for
            ' the status table).
            sql = sql & " ,CONSTRAINT PrimaryKey PRIMARY KEY(PROJECT_ID, DETAIL_ID)"
            sql = sql & " );"
            sqlList.Add(sql)
        End Try

        Try
            sql = "SELECT * FROM T_PROJECT_COMMENT"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = ""
            sql = sql & " CREATE TABLE T_PROJECT_COMMENT ("
            sql = sql & "  [PROJECT_ID] INT"
            sql = sql & " ,[COMMENT_ID] INT"
            sql = sql & " ,[COMMENT_DATE] DATETIME"
            sql = sql & " ,[WRITER_ID] INT"
            sql = sql & " ,[TITLE] TEXT(100)"
            sql = sql & " ,[DETAIL] MEMO"
            sql = sql & " ,CONSTRAINT PrimaryKey PRIMARY KEY(PROJECT_ID, COMMENT_ID)"
            sql = sql & " );"
            sqlList.Add(sql)
        End Try

        Try
            sql = "SELECT * FROM T_PROJECT_COMMENT_STATUS"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = ""
            sql = sql & " CREATE TABLE T_PROJECT_COMMENT_STATUS ("
            sql = sql & "  [PROJECT_ID] INT"
            sql = sql & " ,[COMMENT_ID] INT"
            sql = sql & " ,[TANTOU_ID] INT"
            sql = sql & " ,[STATUS] INT"
            sql = sql & " ,[FINISH_DATE] DATETIME"
            sql = sql & " ,CONSTRAINT PrimaryKey PRIMARY KEY(PROJECT_ID, COMMENT_ID, TANTOU_ID)"
            sql = sql & " );"
            sqlList.Add(sql)
        End Try

        Try
            sql = "SELECT * FROM T_PROJECT_MITSUMORI"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = ""
            sql = sql & " CREATE TABLE T_PROJECT_MITSUMORI ("
            sql = sql & "  [PROJECT_ID] INT"
            sql = sql & " ,[MITSUMORI_ID] INT"
            sql = sql & " ,[LST_ADD_DATE] DATETIME"
            sql = sql & " ,[LST_UPD_DATE] DATETIME"
            sql = sql & " ,CONSTRAINT PrimaryKey PRIMARY KEY(PROJECT_ID, MITSUMORI_ID)"
            sql = sql & " );"
            sqlList.Add(sql)
        End Try

        Try
            sql = "SELECT * FROM M_BUSINESS_TYPE"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = ""
            sql = sql & " CREATE TABLE M_BUSINESS_TYPE ("
            sql = sql & "  [BUSINESS_TYPE_ID] INT PRIMARY KEY"
            sql = sql & " ,[BUSINESS_TYPE_CODE] TEXT(15)"
            sql = sql & " ,[BUSINESS_TYPE_NAME] TEXT(30)"
            sql = sql & " ,[LST_ADD_DATE] DATETIME"
            sql = sql & " ,[LST_UPD_DATE] DATETIME"
            sql = sql & " ,[ENABLED] INT"
            sql = sql & " );"
            sqlList.Add(sql)

            ' The seed rows are queued right after their CREATE, inside the same Catch, so they
            ' are inserted only into a freshly created table and always run after it exists; an
            ' existing M_BUSINESS_TYPE keeps its own rows.
            sql = "INSERT INTO M_BUSINESS_TYPE VALUES (1, '0001', '事業区分1', #01/01/2012#, #01/01/2012#, 1);"
            sqlList.Add(sql)
            sql = "INSERT INTO M_BUSINESS_TYPE VALUES (2, '0002', '事業区分2', #01/01/2012#, #01/01/2012#, 1);"
            sqlList.Add(sql)
            sql = "INSERT INTO M_BUSINESS_TYPE VALUES (3, '0003', '事業区分3', #01/01/2012#, #01/01/2012#, 1);"
            sqlList.Add(sql)
        End Try

        Try
            sql = "SELECT * FROM M_NEGOTIATE_TYPE"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = ""
            sql = sql & " CREATE TABLE M_NEGOTIATE_TYPE ("
            sql = sql & "  [NEGOTIATE_TYPE_ID] INT PRIMARY KEY"
            sql = sql & " ,[NEGOTIATE_TYPE_CODE] TEXT(15)"
            sql = sql & " ,[NEGOTIATE_TYPE_NAME] TEXT(30)"
            sql = sql & " ,[LST_ADD_DATE] DATETIME"
            sql = sql & " ,[LST_UPD_DATE] DATETIME"
            sql = sql & " ,[ENABLED] INT"
            sql = sql & " );"
            sqlList.Add(sql)

            sql = "INSERT INTO M_NEGOTIATE_TYPE VALUES (1, '0001', '商談', #01/01/2012#, #01/01/2012#, 1);"
            sqlList.Add(sql)
            sql = "INSERT INTO M_NEGOTIATE_TYPE VALUES (2, '0002', '提案', #01/01/2012#, #01/01/2012#, 1);"
            sqlList.Add(sql)
            sql = "INSERT INTO M_NEGOTIATE_TYPE VALUES (3, '0003', '見積り', #01/01/2012#, #01/01/2012#, 1);"
            sqlList.Add(sql)
            sql = "INSERT INTO M_NEGOTIATE_TYPE VALUES (4, '0004', '受注', #01/01/2012#, #01/01/2012#, 1);"
            sqlList.Add(sql)
        End Try

        ' The list runs in the order it was built, so each CREATE precedes the INSERTs that depend
        ' on it; the first failing statement throws out of the worker before the version is
        ' stamped.
        For Each sql In sqlList
            ma.ExecuteNonQuery(sql, True, False)
        Next

        ' The version is written only after every queued statement has succeeded, so a failed step
        ' leaves the old version in M_INFO and the step is attempted again next time.
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.1.5.0';"
        sqlList.Add(sql)

        ma.ExecuteNonQuery(sql, True, False)

    End Sub

    ''' <summary>
    ''' リリース済みのデータベース変更をおこなうための処理
    ''' データベースのバージョン2.1.6
    ''' </summary>
    ''' <param name="dest_name">編集対象のDB</param>
    Private Sub updateFor2_1_6(ByVal dest_name As String)
        ' The caution message is shown before the database is opened, so it appears even when the
        ' open itself fails.
        ShowCautionMessage()
        Try
            ' EXCLUSIF is requested because the worker alters the schema. If the file cannot be
            ' opened in this mode, the error goes to the same Catch as a failed statement.
            Using ma As MDBAssist = New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.EXCLUSIF)
                updateFor2_1_6Sub(ma)
                ' The worker's statements and the version stamp are made permanent together by
                ' this single Commit; an exception skips it and leaves the Using block with
                ' nothing committed here.
                ma.Commit()
            End Using
        Catch ex As Exception
            ' The error code packs the target version as major, two-digit minor, two-digit patch
            ' and "00". For example, 2.1.6 gives "2010600" and 2.3.1 gives "2030100".
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2010600")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            'DB更新に失敗したことをDSRが発生させるエラーダイアログを表示しない。
            MySetting.ShowErrorMessage = False
            ' DeleteTemp is given the same path the update was run against, and it runs before the
            ' rethrow so the caller never goes on with a half-updated file.
            DeleteTemp(dest_name)
            ' A bare Throw rethrows the original exception with its stack trace, so the caller
            ' still sees the failure after the message box.
            Throw
        End Try

    End Sub
    Private Sub updateFor2_1_6Sub(ByVal ma As MDBAssist)

        Dim ctReader As IDataReader

        Dim sql As String
        Dim sqlList As List(Of String) = New List(Of String)

        sql = ""

        Try
            ' Each new M_CONFIG column is probed separately, so a file that already has one of the
            ' two columns gets only the missing ALTER.
            sql = "SELECT PROJECT_START_MONTH FROM M_CONFIG"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CONFIG ADD COLUMN [PROJECT_START_MONTH] INT;"
            sqlList.Add(sql)

        End Try
        Try
            sql = "SELECT PROJECT_ADJUST_YEAR FROM M_CONFIG"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CONFIG ADD COLUMN [PROJECT_ADJUST_YEAR] INT;"
            sqlList.Add(sql)

        End Try

        ' This SELECT is not wrapped in Try, so an M_CONFIG table that cannot be read aborts the
        ' whole 2.1.6 step.
        sql = "SELECT * FROM M_CONFIG"
        ctReader = ma.ExecuteReader(sql)

        ' ma.Read reports whether M_CONFIG has at least one row. The UPDATE has no WHERE clause,
        ' so with rows present every row gets start month 1 and adjust year 0.
        If ma.Read = True Then
            ' データあり
            sql = ""
            sql = sql & "UPDATE M_CONFIG SET"
            sql = sql & " [PROJECT_START_MONTH] = 1"
            sql = sql & ",[PROJECT_ADJUST_YEAR] = 0;"
            sqlList.Add(sql)
        Else
            ' With an empty M_CONFIG, a single row with CONFIG_ID 1 is inserted so later reads of
            ' these settings find a row; its other columns are left to their defaults.
            sql = ""
            sql = sql & " INSERT INTO M_CONFIG"
            sql = sql & " ([CONFIG_ID], [PROJECT_START_MONTH], [PROJECT_ADJUST_YEAR]) "
            sql = sql & " VALUES (1, 1, 0);"
            sqlList.Add(sql)
        End If

        For Each sql In sqlList
            ma.ExecuteNonQuery(sql, True, False)
        Next

        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.1.6.0';"
        sqlList.Add(sql)

        ma.ExecuteNonQuery(sql, True, False)

    End Sub

    ''' <summary>
    ''' リリース済みのデータベース変更をおこなうための処理
    ''' データベースのバージョン2.1.7
    ''' </summary>
    ''' <param name="dest_name">編集対象のDB</param>
    Private Sub updateFor2_1_7(ByVal dest_name As String)
        ShowCautionMessage()
        Try
            Using ma As MDBAssist = New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.EXCLUSIF)
                updateFor2_1_7Sub(ma)
                ma.Commit()
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2010700")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            'DB更新に失敗したことをDSRが発生させるエラーダイアログを表示しない。
            MySetting.ShowErrorMessage = False
            DeleteTemp(dest_name)
            Throw
        End Try

    End Sub
    Private Sub updateFor2_1_7Sub(ByVal ma As MDBAssist)

        Dim ctReader As IDataReader

        Dim sql As String
        Dim sqlList As List(Of String) = New List(Of String)

        sql = ""

        Try
            sql = "SELECT TAX_ROUND FROM M_TAX"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_TAX ADD COLUMN [TAX_ROUND] INT;"
            sqlList.Add(sql)

        End Try

        '会社テーブルに保持していた消費税計算時の丸め設定を保持
        Dim tax_round As Integer = CInt(ma.ExecuteScalar("TAX_ROUND", "M_COMPANY", "", "", 1))

        ' tax_round was read from M_COMPANY before this point and before M_COMPANY is reset below,
        ' so the old rounding setting is carried over rather than lost.
        sql = "SELECT * FROM M_TAX"
        ctReader = ma.ExecuteReader(sql)

        If ma.Read = True Then
            ' データあり
            sql = ""
            sql = sql & "UPDATE M_TAX SET"
            ' The value is concatenated as a number. For example, a tax_round of 2 yields "UPDATE
            ' M_TAX SET [TAX_ROUND] = 2;" and sets that rounding on every M_TAX row, since there
            ' is no WHERE.
            sql = sql & " [TAX_ROUND] = " & tax_round & ";"
            sqlList.Add(sql)
        Else
            ' With no M_TAX rows, one default row is inserted, and it uses the literal 1 for
            ' TAX_ROUND rather than the value read from M_COMPANY.
            sql = ""
            sql = sql & " INSERT INTO M_TAX"
            sql = sql & " ([TAX_ID], [TAX_DATE], [TAX_VALUE], [TAX_ROUND], [LST_ADD_DATE], [LST_UPD_DATE]) "
            sql = sql & " VALUES (1, #04/01/1997#, 5, 1, #01/01/2012#, #01/01/2012#);"
            sqlList.Add(sql)
        End If

        '会社テーブルの消費税計算時の丸め設定を初期化
        sql = "UPDATE M_COMPANY SET TAX_DIGIT = 0;"
        ' This reset is queued after the M_TAX statement. By the time it runs, the old company
        ' value has already been copied into the queued M_TAX UPDATE text.
        sqlList.Add(sql)

        For Each sql In sqlList
            ma.ExecuteNonQuery(sql, True, False)
        Next

        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.1.7.0';"
        sqlList.Add(sql)

        ma.ExecuteNonQuery(sql, True, False)

    End Sub

    ''' <summary>
    ''' リリース済みのデータベース変更をおこなうための処理
    ''' データベースのバージョン2.2.0
    ''' </summary>
    ''' <param name="dest_name">編集対象のDB</param>
    Private Sub updateFor2_2_0(ByVal dest_name As String)
        ShowCautionMessage()
        Try
            ' This first connection only runs the index rebuild. The worker commits or rolls back
            ' on its own, so this Using block has no Commit.
            Using ma As MDBAssist = New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.EXCLUSIF)
                updateFor2_2_0Sub(ma)
            End Using
            ' A second exclusive connection is opened only after the first has been disposed, and
            ' it stamps and commits the version separately. If the stamp fails, the committed
            ' index changes stay in place.
            Using ma As MDBAssist = New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.EXCLUSIF)
                Dim sql As String = ""
                sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.2.0.0';"
                ma.ExecuteNonQuery(sql, True, False)
                ma.Commit()
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2020000")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            'DB更新に失敗したことをDSRが発生させるエラーダイアログを表示しない。
            MySetting.ShowErrorMessage = False
            DeleteTemp(dest_name)
            Throw
        End Try

    End Sub
    Private Sub updateFor2_2_0Sub(ByVal ma As MDBAssist)

        Dim sql As String = ""

        Try
            ' Dropping EVENT_ID_INDEX is the probe: success means the index from this step already
            ' exists, so the file was updated before.
            sql = "DROP INDEX EVENT_ID_INDEX ON T_EVENT_DATA"
            ma.ExecuteNonQuery(sql, True, False)
            ' Rolling back undoes the probe's DROP, leaving the existing indexes untouched when
            ' the rebuild was already done.
            ma.RollBack()
        Catch ex As Exception
            ' The old PrimaryKey must be dropped first because it is recreated under the same
            ' name. Without this drop, the CREATE ... WITH PRIMARY below would fail.
            sql = "DROP INDEX PrimaryKey ON T_EVENT_DATA"
            ma.ExecuteNonQuery(sql, True, False)
            sql = "CREATE INDEX EVENT_ID_INDEX ON T_EVENT_DATA (EVENT_ID ASC);"
            ma.ExecuteNonQuery(sql, True, False)
            sql = "CREATE INDEX SDATE_INDEX ON T_EVENT_DATA (SDATE ASC);"
            ma.ExecuteNonQuery(sql, True, False)
            ' The primary key is rebuilt over the pair (EVENT_ID, SDATE), next to the two
            ' single-column indexes created just above.
            sql = "CREATE INDEX PrimaryKey ON T_EVENT_DATA (EVENT_ID, SDATE) WITH PRIMARY;"
            ma.ExecuteNonQuery(sql, True, False)
            ' The rebuild is committed here inside the worker, so it stands even if the later
            ' version-stamp connection fails.
            ma.Commit()
        End Try

    End Sub

    ''' <summary>
    ''' リリース済みのデータベース変更をおこなうための処理
    ''' データベースのバージョン2.3.0
    ''' </summary>
    ''' <param name="dest_name">編集対象のDB</param>
    Private Sub updateFor2_3_0(ByVal dest_name As String)
        ShowCautionMessage()
        Try
            Using ma As MDBAssist = New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.EXCLUSIF)
                updateFor2_3_0Sub(ma)
                ma.Commit()
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2030000")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            'DB更新に失敗したことをDSRが発生させるエラーダイアログを表示しない。
            MySetting.ShowErrorMessage = False
            DeleteTemp(dest_name)
            Throw
        End Try

    End Sub
    Private Sub updateFor2_3_0Sub(ByVal ma As MDBAssist)

        Dim ctReader As IDataReader

        Dim coverCommentText As String

        Dim sql As String
        Dim sqlList As List(Of String) = New List(Of String)

        sql = ""

        Try
            sql = "SELECT COVER_PRINT FROM M_CONFIG"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CONFIG ADD COLUMN [COVER_PRINT] INT;"
            sqlList.Add(sql)

        End Try

        Try
            sql = "SELECT COVER_COMMENT_TEXT FROM M_CONFIG"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CONFIG ADD COLUMN [COVER_COMMENT_TEXT] MEMO;"
            sqlList.Add(sql)

        End Try

        Try
            sql = "SELECT SALES_POST FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SALES_POST] TEXT(100);"
            sqlList.Add(sql)

        End Try

        Try
            sql = "SELECT NOUHIN_POST FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [NOUHIN_POST] TEXT(100);"
            sqlList.Add(sql)

        End Try

        Try
            sql = "SELECT SEIKYU_POST FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SEIKYU_POST] TEXT(100);"
            sqlList.Add(sql)

        End Try

        Try
            sql = "SELECT COVER_TYPE FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_TYPE] INT;"
            sqlList.Add(sql)

        End Try

        Try
            sql = "SELECT COVER_KIND FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_KIND] INT;"
            sqlList.Add(sql)

        End Try

        Try
            sql = "SELECT COVER_POST FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_POST] INT;"
            sqlList.Add(sql)

        End Try

        Try
            sql = "SELECT COVER_COMMENT_TEXT FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_COMMENT_TEXT] MEMO;"
            sqlList.Add(sql)

        End Try

        coverCommentText = ""
        ' Every piece is prefixed with vbCrLf, so the stored template starts with a line break.
        ' The text goes into a single-quoted SQL literal, so any apostrophe added to it would have
        ' to be doubled.
        coverCommentText = coverCommentText & vbCrLf & "　　　　　　　　　　　　　 書類送付のご案内"
        coverCommentText = coverCommentText & vbCrLf
        coverCommentText = coverCommentText & vbCrLf & "拝啓　貴社ますますご発展の趣、お喜び申し上げます。"
        coverCommentText = coverCommentText & vbCrLf & "さて、下記の通りご送付いたしますのでご査収のほどお願い申し上げます。"
        coverCommentText = coverCommentText & vbCrLf
        coverCommentText = coverCommentText & vbCrLf & "　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　敬具"
        coverCommentText = coverCommentText & vbCrLf
        coverCommentText = coverCommentText & vbCrLf
        coverCommentText = coverCommentText & vbCrLf & "                　　　　　　　　　記"
        coverCommentText = coverCommentText & vbCrLf
        coverCommentText = coverCommentText & vbCrLf & "　　　　　　　　　　　　　請　求　書　１　通"
        coverCommentText = coverCommentText & vbCrLf
        coverCommentText = coverCommentText & vbCrLf & "　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　以上"


        sql = "SELECT * FROM M_CONFIG"
        ctReader = ma.ExecuteReader(sql)

        If ma.Read = True Then
            ' データあり
            sql = ""
            sql = sql & "UPDATE M_CONFIG SET"
            sql = sql & " [COVER_PRINT] = 1"
            ' Every existing M_CONFIG row gets cover printing set to 1 and this template,
            ' replacing any COVER_COMMENT_TEXT already stored.
            sql = sql & ",[COVER_COMMENT_TEXT] = '" & coverCommentText & "';"
            sqlList.Add(sql)
        Else
            sql = ""
            sql = sql & " INSERT INTO M_CONFIG"
            sql = sql & " ([CONFIG_ID], [COVER_PRINT], [COVER_COMMENT_TEXT]) "
            sql = sql & " VALUES (1, 1, '" & coverCommentText & "');"
            sqlList.Add(sql)
        End If

        '既存顧客については今までの会社情報をコピーしてやる義理もないので全てクリア
        sql = "SELECT * FROM M_CUSTOMER_SALES"
        ' This check only decides whether to queue the reset; the reset itself is queued after the
        ' column ALTERs, so the new columns exist when it runs.
        ctReader = ma.ExecuteReader(sql)
        '既存レコードがあったら更新
        If ma.Read = True Then
            ' Without a WHERE clause, every customer row gets empty post texts, zeroed cover
            ' settings and an empty cover comment. With no rows, nothing is queued.
            sql = ""
            sql = sql & "UPDATE M_CUSTOMER_SALES SET"
            sql = sql & " [SALES_POST] = ''"
            sql = sql & ",[NOUHIN_POST] = ''"
            sql = sql & ",[SEIKYU_POST] = ''"
            sql = sql & ",[COVER_TYPE] = 0"
            sql = sql & ",[COVER_KIND] = 0"
            sql = sql & ",[COVER_POST] = 0"
            sql = sql & ",[COVER_COMMENT_TEXT] = '';"
            sqlList.Add(sql)
        End If

        For Each sql In sqlList
            ma.ExecuteNonQuery(sql, True, False)
        Next

        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.3.0.0';"
        sqlList.Add(sql)

        ma.ExecuteNonQuery(sql, True, False)

    End Sub

    ''' <summary>
    ''' リリース済みのデータベース変更をおこなうための処理
    ''' データベースのバージョン2.3.1
    ''' </summary>
    ''' <param name="dest_name">編集対象のDB</param>
    Private Sub updateFor2_3_1(ByVal dest_name As String)
        ShowCautionMessage()
        Try
            Using ma As MDBAssist = New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.EXCLUSIF)
                updateFor2_3_1Sub(ma)
                ma.Commit()
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2030100")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            'DB更新に失敗したことをDSRが発生させるエラーダイアログを表示しない。
            MySetting.ShowErrorMessage = False
            DeleteTemp(dest_name)
            Throw
        End Try

    End Sub
    Private Sub updateFor2_3_1Sub(ByVal ma As MDBAssist)

        Dim ctReader As IDataReader
        Dim sql As String
        Dim sqlList As List(Of String) = New List(Of String)

        sql = ""

        Try
            ' As in 2.3.0, each column is probed on its own, so only the missing ALTERs are queued
            ' and a repeated run does not re-add existing columns.
            sql = "SELECT SALES_TANTOU_RYAKU FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SALES_TANTOU_RYAKU] TEXT(30);"
            sqlList.Add(sql)
        End Try

        Try
            sql = "SELECT NOUHIN_TANTOU_RYAKU FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [NOUHIN_TANTOU_RYAKU] TEXT(30);"
            sqlList.Add(sql)
        End Try

        Try
            sql = "SELECT SEIKYU_TANTOU_RYAKU FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SEIKYU_TANTOU_RYAKU] TEXT(30);"
            sqlList.Add(sql)
        End Try

        Try
            sql = "SELECT COVER_PRINT FROM M_CUSTOMER_SALES"
            ctReader = ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_PRINT] INT;"
            sqlList.Add(sql)
        End Try

        '既存顧客については今までの会社情報をコピーしてやる義理もないので全てクリア
        sql = "SELECT * FROM M_CUSTOMER_SALES"
        ' The reset is queued only when at least one customer row exists, and it runs after the
        ' ALTERs above so all four columns are present.
        ctReader = ma.ExecuteReader(sql)
        '既存レコードがあったら更新
        If ma.Read = True Then
            ' The three abbreviation columns are emptied and COVER_PRINT is set to 0 on every row,
            ' because the UPDATE has no WHERE.
            sql = ""
            sql = sql & "UPDATE M_CUSTOMER_SALES SET"
            sql = sql & " [SALES_TANTOU_RYAKU] = ''"
            sql = sql & ",[NOUHIN_TANTOU_RYAKU] = ''"
            sql = sql & ",[SEIKYU_TANTOU_RYAKU] = ''"
            sql = sql & ",[COVER_PRINT] = 0"
            sqlList.Add(sql)
        End If

        For Each sql In sqlList
            ma.ExecuteNonQuery(sql, True, False)
        Next

        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.3.1.0';"
        sqlList.Add(sql)

        ma.ExecuteNonQuery(sql, True, False)

    End Sub

    ''' <summary>
    ''' リリース済みのデータベース変更をおこなうための処理
    ''' データベースのバージョン2.4.0
    ''' </summary>
    ''' <param name="dest_name">編集対象のDB</param>
    Private Sub updateFor2_4_0(ByVal dest_name As String)
        ShowCautionMessage()
        Try
            Using ma As MDBAssist = New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.EXCLUSIF)
                ' The 2.4.0 wrapper follows the same pattern: worker, then Commit on the same
                ' exclusive connection.
                updateFor2_4_0Sub(ma)
                ma.Commit()
            End Using
        Catch ex As Exception
            ' "2040000" follows the same error-code layout, identifying version 2.4.0 in the
            ' message.
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2040000")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            'DB更新に失敗したことをDSRが発生させるエラーダイアログを表示しない。
            MySetting.ShowErrorMessage = False
            DeleteTemp(dest_name)
            Throw
        End Try

    End Sub

End Module
End Namespace
