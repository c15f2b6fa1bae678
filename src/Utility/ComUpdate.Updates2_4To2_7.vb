' Migrates an Access database file step by step through the schema versions named in each method,
' from the 2.3.23-era event layout up to 2.7.0.0. Each outer method takes a file path, shows a
' caution message, opens the file exclusively through MDBAssist and hands the connection to its
' matching Sub method. On any exception it shows ERROR_MSG with that step's numeric code, sets
' MySetting.ShowErrorMessage to False, calls DeleteTemp on the file and rethrows. Each Sub method
' probes for a table or column with a query, treats an exception as "missing", applies the schema
' or data change and then writes the new DATABASE_VERSION into M_INFO. Where Commit is called
' differs by step: either the outer method commits after the Sub returns, or the Sub commits
' itself.
Imports Fensavex.DB
Imports Fensavex.Utility

Namespace Utility
    Partial Public Module ComUpdate

        ''' <summary>
        ''' ver.2.3.23 --> ver 2.4.0.0 更新処理(サブ)
        ''' </summary>
        ''' <param name="ma">MDBAssist</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_4_0Sub(ByVal ma As MDBAssist)

            ' Statements are gathered here and run only after the probe and the read loop finish,
            ' so no UPDATE is executed while rows of T_EVENT are still being read through ma.
            Dim l_sql_list As New List(Of String)
            Dim sql As String = ""

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'スケジュールの繰り返し関係を修正
            Try
                '第１世代プログラムでは繰り返しの間隔（月または年単位）を
                'REPEAT_MODEに格納していた
                sql = "SELECT REPEAT_INTERVAL FROM T_EVENT"
                ' If REPEAT_INTERVAL already exists this query succeeds and the whole conversion
                ' is skipped. Any exception from it is taken to mean the column is missing.
                ma.ExecuteReader(sql)
            Catch
                '新しいカラム、REPEAT_INTERVALを作る
                sql = "ALTER TABLE T_EVENT ADD COLUMN REPEAT_INTERVAL INT;"
                ' The ALTER is queued first, and the list keeps its order, so the column exists
                ' before any queued UPDATE writes REPEAT_INTERVAL.
                l_sql_list.Add(sql)

                'REPEAT_MODEをREPEAT_INTERVALに移し、
                'REPEAT_MODEに定数を格納する
                sql = "SELECT * FROM T_EVENT"
                ' This read only uses EVENT_ID and REPEAT_MODE, which exist before the ALTER runs,
                ' so it can run while the new column is still only queued.
                ma.ExecuteReader(sql)
                While ma.Read
                    ' -1 and 0 are the fallback values passed to ma's indexer for these two
                    ' columns.
                    Dim eventId As Integer = CInt(ma("EVENT_ID", -1))
                    Dim repeatMode As Integer = CInt(ma("REPEAT_MODE", 0))

                    ' {0} receives the new REPEAT_MODE code and {1} the interval. The event id is
                    ' concatenated directly, so it is already fixed before String.Format fills the
                    ' placeholders.
                    sql = "UPDATE T_EVENT SET REPEAT_MODE = {0}, REPEAT_INTERVAL = {1} WHERE EVENT_ID= " & eventId

                    ' The branches cover every integer, in order. A negative value maps to 900
                    ' with the value kept as interval; 0 maps to 0/0; 1 maps to 400 with interval
                    ' 1; exactly 12 maps to 700 with interval 12, because it is tested before the
                    ' multiple-of-12 branch. Other multiples of 12 map to 800, and any other
                    ' positive value maps to 500 with the value as interval. The final ElseIf is
                    ' always true when reached, so each row gets an UPDATE.
                    If repeatMode < 0 Then
                        sql = String.Format(sql, 900, repeatMode)
                    ElseIf repeatMode = 0 Then
                        sql = String.Format(sql, 0, repeatMode)
                    ElseIf repeatMode = 1 Then
                        sql = String.Format(sql, 400, repeatMode)
                    ElseIf repeatMode = 12 Then
                        sql = String.Format(sql, 700, repeatMode)
                    ElseIf repeatMode Mod 12 = 0 Then
                        ' The interval becomes a count of twelves: REPEAT_MODE 24 gives
                        ' Math.Floor(24 / 12) = 2, so the row gets mode 800 and interval 2.
                        ' REPEAT_MODE 36 gives 800 and 3.
                        sql = String.Format(sql, 800, Math.Floor(repeatMode / 12))
                    ElseIf repeatMode Mod 12 <> 0 Then
                        ' Example: REPEAT_MODE 3 fails all earlier tests (3 Mod 12 = 3), so it
                        ' becomes mode 500 with interval 3.
                        sql = String.Format(sql, 500, repeatMode)
                    End If

                    l_sql_list.Add(sql)
                End While
            End Try

            'SQLの実行
            For Each sql In l_sql_list
                ' Runs the queued statements in insertion order: the ALTER first, then one UPDATE
                ' per event row. When the probe succeeded, the list is empty and nothing runs.
                ma.ExecuteNonQuery(sql, True, False)
            Next

            'データベースのバージョンを上げる
            sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.4.0.0';"
            ' The version is written whether or not any conversion ran, and this method itself
            ' calls no Commit.
            ma.ExecuteNonQuery(sql, True, False)

        End Sub

        ''' <summary>
        ''' ver.2.4.0.0 --> ver 2.5.0.0 更新処理
        ''' </summary>
        ''' <param name="dest_name">処理対象のファイル</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_5_0(ByVal dest_name As String)
            ' The caution message is shown before the file is opened, so it appears even if
            ' opening fails.
            ShowCautionMessage()

            Try
                '新しく定期テーブル（定期ヘッダー、定期ダイアログ、定期パターンヘッダー、定期パターン明細
                'を追加する処理
                Using ma As New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive_)
                    updateFor2_5_0Sub(ma)
                    ' Commit is reached only if updateFor2_5_0Sub returned normally. An exception
                    ' skips it and goes straight to the Catch block.
                    ma.Commit()
                End Using
            Catch ex As Exception
                ' ERROR_MSG receives a line break as {0} and this step's code "2050000" as {1},
                ' which identifies the step that failed.
                Dim str As String = String.Format(ERROR_MSG, vbCrLf, "2050000")

                MsgBox(str, MsgBoxStyle.Information, TITLE)
                MySetting.ShowErrorMessage = False
                ' After the flag is cleared and the file is passed to DeleteTemp, Throw rethrows
                ' the original exception with its stack intact.
                DeleteTemp(dest_name)
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' ver.2.4.0.0 --> ver 2.5.0.0 更新処理(サブ)
        ''' </summary>
        ''' <param name="ma">MDBAssist</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_5_0Sub(ByVal ma As MDBAssist)

            ' Seven tables are probed in turn, and a CREATE TABLE is queued only for each one
            ' whose probe query throws.
            Dim l_sql_list As New List(Of String)
            Dim sql As String = ""

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '新テーブルT_REGULARのテーブル有無を確認
            Try
                sql = "SELECT * FROM T_REGULAR"
                ' A successful SELECT means the table exists, and nothing is queued for it.
                ma.ExecuteReader(sql)
            Catch
                'T_REGULARが見つからない場合はT_REGULARテーブルを追加
                'なければ作る
                sql = ""
                ' Access DDL: MEMO, MONEY and TEXT(n) are Jet column types. REGULAR_ID alone is
                ' the primary key here, so each id appears once.
                sql &= " CREATE TABLE T_REGULAR ("
                sql &= "  [REGULAR_ID] INT PRIMARY KEY"
                sql &= " ,[REGULAR_TYPE] INT"
                sql &= " ,[CUSTOMER_ID] INT"
                sql &= " ,[SDATE] DATETIME"
                sql &= " ,[REPEAT_MODE] INT"
                sql &= " ,[REPEAT_END_DATE] DATETIME"
                sql &= " ,[IRREGULAR] MEMO"
                sql &= " ,[DETAIL] MEMO"
                sql &= " ,[LAST_DAY] INT"
                sql &= " ,[REPEAT_INTERVAL] INT"
                sql &= " ,[TANTOU_ID] INT"
                sql &= " ,[WRITER_ID] INT"
                sql &= " ,[LST_ADD_DATE] DATETIME"
                sql &= " ,[LST_UPD_DATE] DATETIME"
                sql &= " );"
                l_sql_list.Add(sql)
            End Try

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '新テーブルT_REGULAR_DATAのテーブル有無を確認
            Try
                sql = "SELECT * FROM T_REGULAR_DATA"
                ma.ExecuteReader(sql)
            Catch
                'T_REGULAR_DATAが見つからない場合はT_REGULAR_DATAテーブルを追加
                'なければ作る
                sql = ""
                sql &= " CREATE TABLE T_REGULAR_DATA ("
                sql &= "  [REGULAR_ID] INT"
                sql &= " ,[SDATE] DATETIME"
                sql &= " ,[IRREGULAR_MEMO] TEXT (50)"
                sql &= " ,[STATUS] INT"
                sql &= " ,[LST_ADD_DATE] DATETIME"
                sql &= " ,[LST_UPD_DATE] DATETIME"
                ' The composite key allows many SDATE rows per REGULAR_ID, but only one row for
                ' each pair of id and date.
                sql &= " ,CONSTRAINT PrimaryKey PRIMARY KEY([REGULAR_ID], [SDATE])"
                sql &= " );"
                l_sql_list.Add(sql)
            End Try

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '新テーブルT_REGULAR_PATTERNのテーブル有無を確認
            Try
                sql = "SELECT * FROM T_REGULAR_PATTERN"
                ma.ExecuteReader(sql)
            Catch
                'T_REGULAR_PATTERNが見つからない場合はT_REGULAR_PATTERNテーブルを追加
                'なければ作る
                sql = ""
                sql &= " CREATE TABLE T_REGULAR_PATTERN ("
                ' REGULAR_ID is the sole primary key, so this table holds at most one pattern row
                ' per id.
                sql &= "  [REGULAR_ID] INT PRIMARY KEY"
                sql &= " ,[KENMEI] TEXT(50)"
                sql &= " ,[SUBTOTAL] MONEY"
                sql &= " ,[TAX] MONEY"
                sql &= " ,[ADJUST] MONEY"
                sql &= " ,[TOTAL] MONEY"
                sql &= " ,[DETAIL_CNT] INT"
                'ここから受注者行
                sql &= " ,[CUSTOMER_ID] INT"
                sql &= " ,[CUSTOMER_NAME] TEXT(30)"
                sql &= " ,[CUSTOMER_RYAKU] TEXT(30)"
                sql &= " ,[CUSTOMER_TEL] TEXT(30)"
                sql &= " ,[CUSTOMER_ZIPCODE] TEXT(10)"
                sql &= " ,[CUSTOMER_PREF] INT"
                sql &= " ,[CUSTOMER_ADDRESS1] TEXT(100)"
                sql &= " ,[CUSTOMER_ADDRESS2] TEXT(100)"
                sql &= " ,[CUSTOMER_TANTOU_NAME] TEXT(20)"
                sql &= " ,[CUSTOMER_DEPOSIT_TYPE] INT"
                'ここから顧客行
                sql &= " ,[NOUHIN_ZIPCODE] TEXT(10)"
                sql &= " ,[NOUHIN_PREF] INT"
                sql &= " ,[NOUHIN_ADDRESS1] TEXT(100)"
                sql &= " ,[NOUHIN_ADDRESS2] TEXT(100)"
                sql &= " ,[NOUHIN_TANTOU] TEXT(20)"
                sql &= " ,[NOUHIN_TEL] TEXT(30)"
                'ここから請求先行
                sql &= " ,[SEIKYU_ZIPCODE] TEXT(10)"
                sql &= " ,[SEIKYU_PREF] INT"
                sql &= " ,[SEIKYU_ADDRESS1] TEXT(100)"
                sql &= " ,[SEIKYU_ADDRESS2] TEXT(100)"
                sql &= " ,[SEIKYU_TANTOU] TEXT(20)"
                sql &= " ,[SEIKYU_TEL] TEXT(30)"
                'ここから発注行
                sql &= " ,[TANTOU_ID] INT"
                sql &= " ,[WRITER_ID] INT"
                'ここから見積納品支払行
                sql &= " ,[NOUNYU_LIMIT] TEXT(50)"
                sql &= " ,[NOUNYU_BASYO] TEXT(50)"
                sql &= " ,[YUUKOU_LIMIT] TEXT(50)"
                sql &= " ,[SHIHARAI_JYOUKEN] TEXT(50)"
                sql &= " ,[HACCHU_CODE] TEXT(50)"
                sql &= " ,[NOUHIN_DATE] TEXT(50)"
                sql &= " ,[MEMO] MEMO"
                sql &= " ,[FILE_PATH] MEMO"
                '最後に追加
                sql &= " ,[LST_ADD_DATE] DATETIME"
                sql &= " ,[LST_UPD_DATE] DATETIME"
                sql &= " );"
                l_sql_list.Add(sql)
            End Try

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '新テーブルT_REGULAR_PATTERN_DETAILのテーブル有無を確認
            Try
                sql = "SELECT * FROM T_REGULAR_PATTERN_DETAIL"
                ma.ExecuteReader(sql)
            Catch
                'T_REGULAR_PATTERN_DETAILが見つからない場合はT_REGULAR_PATTERN_DETAILテーブルを追加
                'なければ作る
                sql = ""
                sql &= " CREATE TABLE T_REGULAR_PATTERN_DETAIL ("
                sql &= "  [REGULAR_ID] INT"
                sql &= " ,[PRODUCT_NO] INT"
                sql &= " ,[PRODUCT_ID] INT"
                sql &= " ,[PRODUCT_NAME] TEXT(30)"
                sql &= " ,[PRODUCT_KANA] TEXT(30)"
                sql &= " ,[AMOUNT] INT"
                sql &= " ,[UNIT] TEXT(50)"
                sql &= " ,[COST] MONEY"
                sql &= " ,[PRICE] MONEY"
                sql &= " ,[PRICE_TYPE] INT"
                sql &= " ,[BIKO] MEMO"
                ' PRODUCT_NO is the second key part, so lines of one pattern are distinguished by
                ' their number, and duplicates of a number are rejected.
                sql &= " ,CONSTRAINT PrimaryKey PRIMARY KEY([REGULAR_ID], [PRODUCT_NO])"
                sql &= " );"
                l_sql_list.Add(sql)
            End Try

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '新テーブルT_REGULAR_ORDERのテーブル有無を確認
            Try
                sql = "SELECT * FROM T_REGULAR_ORDER"
                ma.ExecuteReader(sql)
            Catch
                'T_REGULAR_ORDERが見つからない場合はT_REGULAR_ORDERテーブルを追加
                'なければ作る
                sql = ""
                sql &= " CREATE TABLE T_REGULAR_ORDER ("
                sql &= "  [REGULAR_ID] INT"
                sql &= " ,[ORDER_ID] INT"
                sql &= " ,[LST_ADD_DATE] DATETIME"
                sql &= " ,[LST_UPD_DATE] DATETIME"
                ' A link table whose key is the pair of ids, so the same REGULAR_ID and ORDER_ID
                ' pair can be stored only once.
                sql &= " ,CONSTRAINT PrimaryKey PRIMARY KEY([REGULAR_ID], [ORDER_ID])"
                sql &= " );"
                l_sql_list.Add(sql)
            End Try

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '新テーブルT_REGULAR_SALESのテーブル有無を確認
            Try
                sql = "SELECT * FROM T_REGULAR_SALES"
                ma.ExecuteReader(sql)
            Catch
                'T_REGULAR_SALESが見つからない場合はT_REGULAR_SALESテーブルを追加
                'なければ作る
                sql = ""
                sql &= " CREATE TABLE T_REGULAR_SALES ("
                sql &= "  [REGULAR_ID] INT"
                sql &= " ,[SALES_ID] INT"
                sql &= " ,[LST_ADD_DATE] DATETIME"
                sql &= " ,[LST_UPD_DATE] DATETIME"
                sql &= " ,CONSTRAINT PrimaryKey PRIMARY KEY([REGULAR_ID], [SALES_ID])"
                sql &= " );"
                l_sql_list.Add(sql)
            End Try

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '新テーブルT_REGULAR_SEIKYUのテーブル有無を確認
            Try
                sql = "SELECT * FROM T_REGULAR_SEIKYU"
                ma.ExecuteReader(sql)
            Catch
                'T_REGULAR_SEIKYUが見つからない場合はT_REGULAR_SEIKYUテーブルを追加
                'なければ作る
                sql = ""
                sql &= " CREATE TABLE T_REGULAR_SEIKYU ("
                sql &= "  [REGULAR_ID] INT"
                sql &= " ,[SEIKYU_ID] INT"
                sql &= " ,[LST_ADD_DATE] DATETIME"
                sql &= " ,[LST_UPD_DATE] DATETIME"
                sql &= " ,CONSTRAINT PrimaryKey PRIMARY KEY([REGULAR_ID], [SEIKYU_ID])"
                sql &= " );"
                l_sql_list.Add(sql)
            End Try

            'SQLの実行
            For Each sql In l_sql_list
                ' No foreign keys are declared between the new tables, so their creation order
                ' does not matter. They run in probe order.
                ma.ExecuteNonQuery(sql, True, False)
            Next

            'データベースのバージョンを上げる
            sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.5.0.0';"
            ' The version is written even if all seven tables already existed and nothing was
            ' created.
            ma.ExecuteNonQuery(sql, True, False)

        End Sub

        ''' <summary>
        ''' ver.2.5.0.0 --> ver 2.6.0.0 更新処理
        ''' </summary>
        ''' <param name="dest_name">処理対象のファイル</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_6_0(ByVal dest_name As String)
            ShowCautionMessage()

            Try
                ' Same open-and-commit pattern as updateFor2_5_0, with the failure code "2060000"
                ' below.
                Using ma As New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive_)
                    updateFor2_6_0Sub(ma)
                    ma.Commit()
                End Using
            Catch ex As Exception
                Dim str As String = String.Format(ERROR_MSG, vbCrLf, "2060000")

                MsgBox(str, MsgBoxStyle.Information, TITLE)
                MySetting.ShowErrorMessage = False
                DeleteTemp(dest_name)
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' ver.2.5.0 --> ver 2.6.0.0 更新処理(サブ)
        ''' </summary>
        ''' <param name="ma">MDBAssist</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_6_0Sub(ByVal ma As MDBAssist)

            Dim l_sql_list As New List(Of String)
            Dim sql As String = ""

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '日時スケジュールに(FINISH_DATE)終了時刻追加対応
            Try
                ' Probe for the FINISH_DATE column; an exception means it must be added and
                ' backfilled.
                sql = "SELECT FINISH_DATE FROM T_SCHEDULE"
                ma.ExecuteReader(sql)
            Catch
                'FINISH_DATEが見つからない場合はT_SCHEDULEテーブルにFINISH_DATEカラムを追加
                sql = "ALTER TABLE T_SCHEDULE ADD COLUMN FINISH_DATE DATETIME;"
                ' The ALTER is queued before the UPDATE that references FINISH_DATE, so the column
                ' exists when the backfill runs.
                l_sql_list.Add(sql)

                '追加したカラムに良同欄にあった入力日時を[終了時刻]として入れる
                sql = "UPDATE T_SCHEDULE SET [FINISH_DATE] = [LST_UPD_DATE]"

                ' Every existing schedule row gets its last-update time as its finish time; rows
                ' whose LST_UPD_DATE is null keep a null FINISH_DATE.
                l_sql_list.Add(sql)
            End Try

            'SQLの実行
            For Each sql In l_sql_list
                ma.ExecuteNonQuery(sql, True, False)
            Next

            'データベースのバージョンを上げる
            sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.6.0.0';"
            ma.ExecuteNonQuery(sql, True, False)

        End Sub

        ''' <summary>
        ''' ver.2.6.0.0 --> ver 2.6.0.1 更新処理
        ''' </summary>
        ''' <param name="dest_name">処理対象のファイル</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_6_0_1(ByVal dest_name As String)
            ShowCautionMessage()

            Try
                ' Unlike the 2.5 and 2.6.0 steps, there is no Commit after the Sub here;
                ' updateFor2_6_0_1Sub commits by itself.
                Using ma As New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive_)
                    updateFor2_6_0_1Sub(ma)
                End Using
            Catch ex As Exception
                Dim str As String = String.Format(ERROR_MSG, vbCrLf, "2060001")

                MsgBox(str, MsgBoxStyle.Information, TITLE)
                MySetting.ShowErrorMessage = False
                DeleteTemp(dest_name)
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' ver.2.6.0.0 --> ver 2.6.0.1 更新処理(サブ)
        ''' </summary>
        ''' <param name="ma">MDBAssist</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_6_0_1Sub(ByVal ma As MDBAssist)

            Dim l_sql_list As New List(Of String)
            Dim sql As String = ""

            '####################################
            'T_SCHEDULEのインデックスを張り直し
            Try
                ' Each index is handled by trying to drop it first. A successful drop is followed
                ' by RollBack, so the existing index is meant to stay. Only a failing drop, as
                ' when the index is absent, leads to CREATE.
                sql = "DROP INDEX SCHEDULE_SDATE ON T_SCHEDULE"
                ma.ExecuteNonQuery(sql, True, False)
                ma.RollBack()
            Catch
                sql = "CREATE INDEX SCHEDULE_SDATE ON T_SCHEDULE (START_DATE ASC);"
                ma.ExecuteNonQuery(sql, True, False)
                ' The newly created index is committed at once, before the next index is handled.
                ma.Commit()
            End Try

            Try
                ' Same drop-then-rollback test as above, applied to the CUSTOMER_ID index.
                sql = "DROP INDEX SCHEDULE_CUSTOMER_ID ON T_SCHEDULE"
                ma.ExecuteNonQuery(sql, True, False)
                ma.RollBack()
            Catch
                sql = "CREATE INDEX SCHEDULE_CUSTOMER_ID ON T_SCHEDULE (CUSTOMER_ID ASC);"
                ma.ExecuteNonQuery(sql, True, False)
                ma.Commit()
            End Try

            Try
                ' Same test for the STATUS index. Here the CREATE branch has no Commit of its own.
                sql = "DROP INDEX SCHEDULE_STATUS ON T_SCHEDULE"
                ma.ExecuteNonQuery(sql, True, False)
                ma.RollBack()
            Catch
                sql = "CREATE INDEX SCHEDULE_STATUS ON T_SCHEDULE (STATUS ASC);"
                ma.ExecuteNonQuery(sql, True, False)
            End Try

            Try
                ' Probe for REGIST_DATE; the column is added and filled only when this query
                ' throws.
                sql = "SELECT REGIST_DATE FROM M_CUSTOMER"
                ma.ExecuteReader(sql)
            Catch
                sql = "ALTER TABLE M_CUSTOMER ADD COLUMN [REGIST_DATE] DATETIME;"
                ma.ExecuteNonQuery(sql, True, False)

                ' FORMAT keeps only the day part, so a LST_ADD_DATE at 14:23 is stored as midnight
                ' of that same day. Rows with a null LST_ADD_DATE are left null.
                sql = "UPDATE M_CUSTOMER SET [REGIST_DATE] = FORMAT([LST_ADD_DATE], 'yyyy/MM/dd') WHERE LST_ADD_DATE IS NOT NULL"
                ma.ExecuteNonQuery(sql, True, False)
            End Try

            'データベースのバージョンを上げる
            sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.6.0.1';"
            ma.ExecuteNonQuery(sql, True, False)

            ' This Commit covers the index, REGIST_DATE and version changes made since the last
            ' RollBack or Commit.
            ma.Commit()
        End Sub


        ''' <summary>
        ''' ver.2.6.0.1 --> ver 2.6.0.2 更新処理
        ''' </summary>
        ''' <param name="dest_name">処理対象のファイル</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_6_0_2(ByVal dest_name As String)
            ShowCautionMessage()

            Try
                ' No Commit follows the Sub; updateFor2_6_0_2Sub commits by itself at its end.
                Using ma As New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive_)
                    updateFor2_6_0_2Sub(ma)
                End Using
            Catch ex As Exception
                Dim str As String = String.Format(ERROR_MSG, vbCrLf, "2060002")

                MsgBox(str, MsgBoxStyle.Information, TITLE)
                MySetting.ShowErrorMessage = False
                DeleteTemp(dest_name)
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' ver.2.6.0.1 --> ver 2.6.0.2 更新処理(サブ)
        ''' </summary>
        ''' <param name="ma">MDBAssist</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_6_0_2Sub(ByVal ma As MDBAssist)

            Dim l_sql_list As New List(Of String)
            Dim sql As String = ""

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '日時スケジュールのFINISH_DATEの設定
            '現CM2のFINISH_DATE（終了時刻）はSTART_DATEのデータをパースしていたために、
            '日時スケジュール登録時、分単位までの秒数（XX:00:XX秒分）を正しく設定できなかった。
            '（ex.14:23:45作成したスケジュールXX:00:45でしか登録できなかった。）
            '4/25のリビジョン1237では秒数00:00に統一したが、現CM2でexeで入力してしまった
            '日時スケジュールのSTART_DATEを元に作成日と秒数を修正

            sql = "SELECT * FROM T_SCHEDULE WHERE STATUS = 1"

            ' Only schedules with STATUS = 1 are corrected. No probe is done here, so the
            ' correction runs on every pass through this step.
            ma.ExecuteReader(sql)

            While ma.Read
                Dim str_fdate As String
                ' START_DATE is read as text; the fallback is twelve zeros, matching the length
                ' check below.
                Dim str_sdate As String = CStr(ma("START_DATE", "000000000000"))

                ' Values shorter than 12 characters are skipped, so Substring cannot run past the
                ' end.
                If str_sdate.Length >= 12 Then
                    ' The first 12 characters are read as 4-digit year, 2-digit month, day, hour
                    ' and minute, and rebuilt with seconds fixed at 00. The twelve-zero fallback
                    ' gives month 00, so IsDate rejects it and the row is skipped.
                    str_fdate = str_sdate.Substring(0, 4) & "/" & str_sdate.Substring(4, 2) & "/" & str_sdate.Substring(6, 2) & " " & _
                        str_sdate.Substring(8, 2) & ":" & str_sdate.Substring(10, 2) & ":00"

                    If IsDate(str_fdate) Then
                        ' FINISH_DATE is set to the start time with seconds forced to 00, written
                        ' between # signs as an Access date literal. SCHEDULE_ID is concatenated
                        ' directly into the statement.
                        sql = "UPDATE T_SCHEDULE SET FINISH_DATE = #{0:yyyy/MM/dd HH:mm:00}# WHERE SCHEDULE_ID = " & ma("SCHEDULE_ID", -1)
                        sql = String.Format(sql, CDate(str_fdate))
                        l_sql_list.Add(sql)
                    End If
                End If
            End While


            'SQLの実行
            For Each sql In l_sql_list
                ' The updates run only after the read loop over T_SCHEDULE has finished.
                ma.ExecuteNonQuery(sql, True, False)
            Next

            'データベースのバージョンを上げる
            sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.6.0.2';"
            ma.ExecuteNonQuery(sql, True, False)

            ' This Commit covers both the FINISH_DATE updates and the version change.
            ma.Commit()
        End Sub

        ''' <summary>
        ''' ver.2.6.0.2 --> ver 2.6.0.3 更新処理
        ''' </summary>
        ''' <param name="dest_name">処理対象のファイル</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_6_0_3(ByVal dest_name As String)
            ShowCautionMessage()

            Try
                Using ma As New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive_)
                    ' No Commit follows the Sub here; updateFor2_6_0_3Sub commits by itself.
                    updateFor2_6_0_3Sub(ma)
                End Using
            Catch ex As Exception
                Dim str As String = String.Format(ERROR_MSG, vbCrLf, "2060003")

                MsgBox(str, MsgBoxStyle.Information, TITLE)
                MySetting.ShowErrorMessage = False
                DeleteTemp(dest_name)
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' ver.2.6.0.2 --> ver 2.6.0.3 更新処理(サブ)
        ''' </summary>
        ''' <param name="ma">MDBAssist</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_6_0_3Sub(ByVal ma As MDBAssist)

            Dim l_sql_list As New List(Of String)
            Dim sql As String = ""

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'M_SYSTEMにLIST_ITEM_SFAMカラムを追加

            Try
                ' Probe for LIST_ITEM_SFAM. Unlike earlier steps, the ALTER in the Catch runs
                ' immediately instead of being queued.
                sql = "SELECT [LIST_ITEM_SFAM] FROM M_SYSTEM"
                ma.ExecuteReader(sql)
            Catch
                sql = "ALTER TABLE M_SYSTEM ADD COLUMN [LIST_ITEM_SFAM] MEMO;"
                ma.ExecuteNonQuery(sql, True, False)
            End Try


            'データベースのバージョンを上げる
            sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.6.0.3';"
            ma.ExecuteNonQuery(sql, True, False)

            ' This Commit covers the added column and the version write.
            ma.Commit()
        End Sub

        ''' <summary>
        ''' ver.2.6.0.3 --> ver 2.7.0.0 更新処理
        ''' </summary>
        ''' <param name="dest_name">処理対象のファイル</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_7_0(ByVal dest_name As String)
            ShowCautionMessage()

            Try
                Using ma As New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive_)
                    updateFor2_7_0Sub(ma)
                    ' Commit runs only when updateFor2_7_0Sub returns without throwing.
                    ma.Commit()
                End Using
            Catch ex As Exception
                ' "2070000" is this step's code in the error message, in the same pattern as the
                ' other steps.
                Dim str As String = String.Format(ERROR_MSG, vbCrLf, "2070000")

                MsgBox(str, MsgBoxStyle.Information, TITLE)
                MySetting.ShowErrorMessage = False
                DeleteTemp(dest_name)
                Throw
            End Try

        End Sub

    End Module
End Namespace
