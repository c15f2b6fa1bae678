' Upgrades an Access database file step by step to schema versions 2.0.2, 2.1.0, 2.1.1 and 2.1.2.
' Each step is a pair of methods. A wrapper shows a caution, opens the file through MDBAssist in
' transaction mode, hands the open connection to its worker and then commits. The worker issues
' the SQL for that version on the shared connection, and the shown workers write the new
' M_INFO.DATABASE_VERSION as their last statement. On any exception the wrapper shows a coded
' message, turns off MySetting.ShowErrorMessage, calls DeleteTemp on the same path and rethrows.
Option Strict Off
Option Explicit On

Namespace Utility
Partial Public Module ComUpdate

    ''' <summary>2.0.2用のデータベース更新処理</summary>
    ''' <param name="dest_name">データベースファイルのパス</param>
    ''' <remarks></remarks>
    Private Sub updateFor2_0_2(ByVal dest_name As String)

        ' The caution is shown before the connection is opened, so the user sees it even if
        ' opening the file then fails.
        ShowCautionMessage()

        Try
            ' The empty second argument, the fixed Admin user and the password from MySetting are
            ' passed as given. Transaction mode groups every statement the worker runs until
            ' Commit is called.
            Using ma As New Dsr.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Dsr.DB.MDBAssist.OpenMode.Transaction)
                updateFor2_0_2Sub(ma)

                ' Reached only when the worker returns normally. Any exception skips the commit
                ' and leaves the Using block, disposing ma, before the Catch block runs.
                ma.Commit()
            End Using
        Catch ex As Exception
            ' ERROR_MSG receives a line break as argument 0 and this step's own code as argument
            ' 1, so each version reports a distinct code.
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2000200")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)

            ' Set to False before the rethrow, since the user has already been shown this step's
            ' message.
            MySetting.ShowErrorMessage = False

            ' Called with the same path that was opened, after ma has already been disposed by
            ' leaving the Using block.
            DeleteTemp(dest_name)

            ' Throw without an argument keeps the original exception and its stack trace, so the
            ' caller sees the real failure rather than a new one.
            Throw
        End Try

    End Sub

    ''' <summary>2.0.2用のデータベース更新（下請け）</summary>
    ''' <param name="ma">データベースアクセスオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub updateFor2_0_2Sub(ByVal ma As Dsr.DB.MDBAssist)

        ' Runs before the version update, so if altering the column fails the version is not
        ' advanced.
        Dim sql As String = "ALTER TABLE T_SALES ALTER COLUMN [CUSTOMER_TANTOU_NAME] TEXT(50);"
        ma.ExecuteNonQuery(sql, True, False)

        'UPDATE FOR DBVERSION
        sql = vbLf & " UPDATE" & _
                vbLf & "   M_INFO" & _
                vbLf & " SET" & _
                vbLf & "   DATABASE_VERSION = '2.0.2.0'" & vbLf & " "

        ' The UPDATE has no WHERE clause, so it sets the version on every M_INFO row. The
        ' surrounding line feeds are only whitespace to the SQL parser.
        ma.ExecuteNonQuery(sql, True, False)
    End Sub

    ''' <summary>2.1.0用のデータベース更新処理</summary>
    ''' <param name="dest_name">データベースファイルのパス</param>
    ''' <remarks></remarks>
    Private Sub updateFor2_1_0(ByVal dest_name As String)

        ShowCautionMessage()

        Try
            ' Same open, run and commit sequence as the 2.0.2 step, with the 2.1.0 worker.
            Using ma As New Dsr.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Dsr.DB.MDBAssist.OpenMode.Transaction)
                updateFor2_1_0Sub(ma)

                ma.Commit()
            End Using
        Catch ex As Exception
            ' Same reporting path as the 2.0.2 wrapper, differing only in this step's code.
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2010000")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)

            MySetting.ShowErrorMessage = False

            DeleteTemp(dest_name)

            Throw
        End Try

    End Sub

    ''' <summary>2.1.0用のデータベース更新（下請け）</summary>
    ''' <param name="ma">データベースアクセスオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub updateFor2_1_0Sub(ByVal ma As Dsr.DB.MDBAssist)
        ' Statements are only queued here and run in list order at the end. This order is what
        ' places each CREATE or ALTER ahead of the inserts and updates that depend on it.
        Dim lstSql As New List(Of String)
        Dim sql As String = ""

        Try
            ' This probe decides the schema work. If M_CUSTOMER already has an ENABLED column the
            ' read succeeds and the whole block in the Catch is skipped. A missing column raises
            ' OleDbException, and only then are the 2.1.0 columns and tables queued.
            ma.ExecuteReader("SELECT [ENABLED] FROM M_CUSTOMER")
            ' Only OleDbException is caught, so any other exception from the probe propagates to
            ' the wrapper and aborts the step.
            ma.Read()
        Catch ex As System.Data.OleDb.OleDbException
            'カラム追加 M_CUSTOMER.ENABLE
            sql = "ALTER TABLE M_CUSTOMER ADD COLUMN [ENABLED] INT;"
            ' ENABLED is added here and filled with 1 after the Try, so existing customers end up
            ' enabled.
            lstSql.Add(sql)

            'カラム追加 M_COMPANY.TAX_TYPE
            sql = "ALTER TABLE M_COMPANY ADD COLUMN [TAX_TYPE] INT;"
            ' TAX_TYPE must be queued before the M_COMPANY update further down, which relies on
            ' the list running in order.
            lstSql.Add(sql)

            'カラム追加 M_COMPANY.LOGO_FILE
            sql = "ALTER TABLE M_COMPANY ADD COLUMN [LOGO_FILE] TEXT(50);"
            lstSql.Add(sql)

            'テーブル追加 M_CONFIG
            sql = "CREATE TABLE M_CONFIG (" & _
                  "CONFIG_ID INT PRIMARY KEY, " & _
                  "MITSUMORI_PRINT_TANTOU INT, " & _
                  "MITSUMORI_OTHER_TEXT MEMO" & _
                  ");"
            ' M_CONFIG gets a single-column primary key but no seed rows in this step.
            lstSql.Add(sql)

            'テーブル追加 M_CUSTOMER_SALES
            sql = "CREATE TABLE M_CUSTOMER_SALES ( " & _
                  "CUSTOMER_ID INT PRIMARY KEY, " & _
                  "GYOUSYU TEXT(100), " & _
                  "SALES_TANTOU TEXT(30), " & _
                  "DEPOSIT_TYPE_ID INT, " & _
                  "BIKO MEMO, " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME" & _
                  ");"
            lstSql.Add(sql)

            'テーブル追加 M_DEPOSIT_TYPE
            sql = "CREATE TABLE M_DEPOSIT_TYPE ( " & _
                  "DEPOSIT_TYPE_ID INT PRIMARY KEY, " & _
                  "DEPOSIT_TYPE_CODE TEXT(6), " & _
                  "DEPOSIT_TYPE_NAME TEXT(20), " & _
                  "SHARE_TYPE INT, " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME, " & _
                  "ENABLED INT" & _
                  ");"
            lstSql.Add(sql)

            'テーブル追加 M_JYUCHU_KAKUDO
            sql = "CREATE TABLE M_JYUCHU_KAKUDO ( " & _
                  "JYUCHU_KAKUDO_ID INT PRIMARY KEY, " & _
                  "JYUCHU_KAKUDO_CODE TEXT(15), " & _
                  "JYUCHU_KAKUDO_NAME TEXT(30), " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME, " & _
                  "ENABLED INT" & _
                  ");"
            lstSql.Add(sql)

            'テーブル追加 M_MITSUMORI_STATUS
            sql = "CREATE TABLE M_MITSUMORI_STATUS ( " & _
                  "MITSUMORI_STATUS_ID INT PRIMARY KEY, " & _
                  "MITSUMORI_STATUS_CODE TEXT(15), " & _
                  "MITSUMORI_STATUS_NAME TEXT(20), " & _
                  " " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME, " & _
                  "ENABLED INT" & _
                  ");"
            ' The lone space fragment only adds whitespace between column definitions and creates
            ' no column.
            lstSql.Add(sql)

            'テーブル追加 M_NOUNYU_BASYO
            sql = "CREATE TABLE M_NOUNYU_BASYO ( " & _
                  "NOUNYU_BASYO_ID INT PRIMARY KEY, " & _
                  "NOUNYU_BASYO_CODE TEXT(15), " & _
                  "NOUNYU_BASYO_NAME TEXT(30), " & _
                  " " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME, " & _
                  "ENABLED INT" & _
                  ");"
            lstSql.Add(sql)

            'テーブル追加 M_NOUNYU_LIMIT
            sql = "CREATE TABLE M_NOUNYU_LIMIT ( " & _
                  "NOUNYU_LIMIT_ID INT PRIMARY KEY, " & _
                  "NOUNYU_LIMIT_CODE TEXT(15), " & _
                  "NOUNYU_LIMIT_NAME TEXT(30), " & _
                  " " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME, " & _
                  "ENABLED INT" & _
                  ");"
            lstSql.Add(sql)

            'テーブル追加 M_PRODUCT_SET
            sql = "CREATE TABLE M_PRODUCT_SET ( " & _
                  "PRODUCT_ID INT, " & _
                  "SET_NO INT, " & _
                  "SET_PRODUCT_ID INT, " & _
                  "SU INT, " & _
                  "BIKO MEMO, " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME, " & _
                  "CONSTRAINT PrimaryKey PRIMARY KEY(PRODUCT_ID, SET_NO) " & _
                  ");"
            ' Composite key: the same PRODUCT_ID can have several rows, each distinguished by
            ' SET_NO.
            lstSql.Add(sql)

            'テーブル追加 M_SHIHARAI_JYOUKEN
            sql = "CREATE TABLE M_SHIHARAI_JYOUKEN ( " & _
                  "SHIHARAI_JYOUKEN_ID INT PRIMARY KEY, " & _
                  "SHIHARAI_JYOUKEN_CODE TEXT(15), " & _
                  "SHIHARAI_JYOUKEN_NAME TEXT(30), " & _
                  " " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME, " & _
                  "ENABLED INT" & _
                  ");"
            lstSql.Add(sql)

            'テーブル追加 M_YUUKOU_LIMIT
            sql = "CREATE TABLE M_YUUKOU_LIMIT ( " & _
                  "YUUKOU_LIMIT_ID INT PRIMARY KEY, " & _
                  "YUUKOU_LIMIT_CODE TEXT(15), " & _
                  "YUUKOU_LIMIT_NAME TEXT(30), " & _
                  " " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME, " & _
                  "ENABLED INT" & _
                  ");"
            lstSql.Add(sql)

            'テーブル追加 T_MITSUMORI
            sql = "CREATE TABLE T_MITSUMORI ( " & _
                  "MITSUMORI_ID INT PRIMARY KEY, " & _
                  "MITSUMORI_CODE TEXT(20), " & _
                  "MITSUMORI_DATE DATETIME, " & _
                  "MITSUMORI_STATUS INT, " & _
                  "MITSUMORI_TYPE INT, " & _
                  "KENMEI TEXT(50), " & _
                  "SUBTOTAL MONEY, " & _
                  "TAX MONEY, " & _
                  "ADJUST MONEY, " & _
                  "TOTAL MONEY, " & _
                  "DETAIL_CNT INT, " & _
                  "CUSTOMER_ID INT, " & _
                  "CUSTOMER_NAME TEXT(30), " & _
                  "CUSTOMER_RYAKU TEXT(30), " & _
                  "CUSTOMER_TEL TEXT(30), " & _
                  "CUSTOMER_ZIPCODE TEXT(10), " & _
                  "CUSTOMER_PREF INT, " & _
                  "CUSTOMER_ADDRESS1 TEXT(100), " & _
                  "CUSTOMER_ADDRESS2 TEXT(100), " & _
                  "CUSTOMER_TANTOU_NAME TEXT(20), " & _
                  "CUSTOMER_DEPOSIT_TYPE INT, " & _
                  "TANTOU_ID INT, " & _
                  "NOUNYU_LIMIT TEXT(50), " & _
                  "NOUNYU_BASYO TEXT(50), " & _
                  "YUUKOU_LIMIT TEXT(50), " & _
                  "SHIHARAI_JYOUKEN TEXT(50), " & _
                  "JYUCHU_KAKUDO TEXT(50), " & _
                  "[OTHER] MEMO, " & _
                  "FILE_PATH MEMO, " & _
                  "LST_ADD_DATE DATETIME, " & _
                  "LST_UPD_DATE DATETIME" & _
                  ");"
            ' [OTHER] is bracketed so it is read as an identifier rather than a keyword.
            lstSql.Add(sql)

            'テーブル追加 T_MITSUMORI_DETAIL
            sql = "CREATE TABLE T_MITSUMORI_DETAIL ( " & _
                  "MITSUMORI_ID INT, " & _
                  "PRODUCT_NO INT, " & _
                  "PRODUCT_ID INT, " & _
                  "PRODUCT_NAME TEXT(50), " & _
                  "PRODUCT_KANA TEXT(30), " & _
                  "AMOUNT INT, " & _
                  "UNIT TEXT(50), " & _
                  "COST MONEY, " & _
                  "PRICE MONEY, " & _
                  "PRICE_TYPE INT, " & _
                  "BIKO MEMO, " & _
                  "CONSTRAINT PrimaryKey PRIMARY KEY(MITSUMORI_ID, PRODUCT_NO) " & _
                  ");"
            ' Rows are keyed by MITSUMORI_ID plus PRODUCT_NO, so PRODUCT_NO must be unique within
            ' one MITSUMORI_ID.
            lstSql.Add(sql)

            'テーブル追加 T_MITSUMORI_PRINT
            sql = "CREATE TABLE T_MITSUMORI_PRINT ( " & _
                  "MITSUMORI_ID INT, " & _
                  "[INDEX] INT, " & _
                  "[TYPE] INT, " & _
                  "[NO] INT, " & _
                  "[NAME] TEXT(255), " & _
                  "CONSTRAINT PrimaryKey PRIMARY KEY(MITSUMORI_ID, [INDEX]) " & _
                  ");"
            ' INDEX, TYPE, NO and NAME are bracketed so they are read as identifiers. The key is
            ' MITSUMORI_ID together with [INDEX].
            lstSql.Add(sql)

            '初期データ追加
            'M_COMPANY
            'TAX_TYPE あたりを初期化
            sql = "UPDATE M_COMPANY SET TAX_TYPE = " & (1).ToString
            ' (1).ToString yields "1", so the statement becomes UPDATE M_COMPANY SET TAX_TYPE = 1.
            ' Lacking a WHERE clause, it sets every company row.
            lstSql.Add(sql)

            'M_JYUCHU_KAKUDO
            sql = "INSERT INTO M_JYUCHU_KAKUDO VALUES (1, '1', '高', #2012/11/01#, #2012/11/01#, 1);"
            ' These INSERTs are positional. The six values map to ID, CODE, NAME, LST_ADD_DATE,
            ' LST_UPD_DATE and ENABLED in the order the CREATE TABLE above declared them, so
            ' reordering those columns would misplace data.
            lstSql.Add(sql)
            sql = "INSERT INTO M_JYUCHU_KAKUDO VALUES (2, '2', '中', #2012/11/01#, #2012/11/01#, 1);"
            lstSql.Add(sql)
            sql = "INSERT INTO M_JYUCHU_KAKUDO VALUES (3, '3', '低', #2012/11/01#, #2012/11/01#, 1);"
            lstSql.Add(sql)

            'M_MITSUMORI_STATUS
            sql = "INSERT INTO M_MITSUMORI_STATUS VALUES (1, '1', '見積', #2012/11/01#, #2012/11/01#, 1);"
            lstSql.Add(sql)
            sql = "INSERT INTO M_MITSUMORI_STATUS VALUES (2, '2', '受注', #2012/11/01#, #2012/11/01#, 1);"
            lstSql.Add(sql)
            ' Status IDs are 1, 2 and 9, not consecutive, and each CODE text matches its ID.
            sql = "INSERT INTO M_MITSUMORI_STATUS VALUES (9, '9', 'ｷｬﾝｾﾙ', #2012/11/01#, #2012/11/01#, 1);"
            lstSql.Add(sql)

            'M_NOUNYU_BASYO
            sql = "INSERT INTO M_NOUNYU_BASYO VALUES (1, '1', '御 指 示 通 り', #2012/11/01#, #2012/11/01#, 1);"
            lstSql.Add(sql)

            'M_NOUNYU_LIMIT
            sql = "INSERT INTO M_NOUNYU_LIMIT VALUES (1, '1', '協 議 の 上', #2012/11/01#, #2012/11/01#, 1);"
            lstSql.Add(sql)

            'M_SHIHARAI_JYOUKEN
            sql = "INSERT INTO M_SHIHARAI_JYOUKEN VALUES (1, '1', '検　収　後', #2012/11/01#, #2012/11/01#, 1);"
            lstSql.Add(sql)

            'M_YUUKOU_LIMIT
            sql = "INSERT INTO M_YUUKOU_LIMIT VALUES (1, '1', '見積提出後90日', #2012/11/01#, #2012/11/01#, 1);"
            lstSql.Add(sql)
        End Try

        'DB Version を上げる
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.1.0.0';"
        ' Queued outside the Catch, so it runs whether or not the probe found ENABLED. A database
        ' that already had the column still gets its version raised.
        lstSql.Add(sql)

        'M_CUSTOMER.ENABLED を１にする
        sql = "UPDATE M_CUSTOMER SET ENABLED = 1;"
        ' Also unconditional: every customer row is set to 1, including on a database where the
        ' column already existed.
        lstSql.Add(sql)

        'ここから実クエリ
        '---------------------------------------------------------------
        For Each sql In lstSql
            ' Executed one by one on the open transaction. The first failing statement throws out
            ' of the loop, so the later ones are not run.
            ma.ExecuteNonQuery(sql, True, False)
        Next
    End Sub

    ''' <summary>2.1.1用のデータベース更新処理</summary>
    ''' <param name="dest_name">データベースファイルのパス</param>
    ''' <remarks></remarks>
    Private Sub updateFor2_1_1(ByVal dest_name)

        ShowCautionMessage()

        Try
            ' dest_name is declared without a type, so under Option Strict Off it is Object and is
            ' passed to MDBAssist and DeleteTemp as given.
            Using ma As New Dsr.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Dsr.DB.MDBAssist.OpenMode.Transaction)
                updateFor2_1_1Sub(ma)

                ma.Commit()
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2010100")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)

            MySetting.ShowErrorMessage = False

            DeleteTemp(dest_name)

            Throw
        End Try

    End Sub

    ''' <summary>2.1.1用のデータベース更新（下請け）</summary>
    ''' <param name="ma">データベースアクセスオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub updateFor2_1_1Sub(ByVal ma As Dsr.DB.MDBAssist)

        Dim sql As String = ""
        ' Reused: it first collects the negative TANTOU_ID values to renumber and later receives
        ' the version statement.
        Dim lst_sql As New List(Of String)
        ' Holds the single @wh_ID LIKE pattern for the old ID currently being replaced.
        Dim ht1 As New Dictionary(Of String, Object)
        Dim ht2 As New Dictionary(Of String, Object)
        Dim btmp As New Dictionary(Of String, Object)
        ' Rows found by each LIKE query are buffered here as parameter sets. They are updated only
        ' after the read loop ends, and the list is emptied after each table.
        Dim lst_btmp As New List(Of Dictionary(Of String, Object))

        lst_sql.Clear()
        '-----------------------------------------------------------
        'TANTOU_ID で負数 をとらない仕様に変更したため
        'TANTOU_ID が < 0 のものを振り直す
        sql = "SELECT * FROM M_TANTOU" & _
            " WHERE TANTOU_ID < 0" & _
            " AND TANTOU_ID <> " & -999
        ' -999 is excluded by the WHERE clause, so that ID keeps its value while every other
        ' negative ID is renumbered.
        ma.ExecuteReader(sql)
        Do While ma.Read
            ' The value, or -1 when the column is null, is stored as text under Option Strict Off.
            ' It is later both formatted into SQL and wrapped in angle brackets.
            lst_sql.Add(ma("TANTOU_ID", -1))
        Loop

        'lst_sqlが存在する、ということはそこには負数が存在するので
        '0からではなくあかるようなINCで。
        Dim currInc As Integer = 0
        Dim nextInc As Integer = 0
        ' Asks for TANTOU_ID among rows above zero, ordered descending, with 0 as the fallback, so
        ' new IDs continue upward from the highest positive one. Example: with positives up to 5
        ' and negatives -1 and -2, -1 becomes 6 and -2 becomes 7, in the order the reader returned
        ' them.
        currInc = ma.ExecuteScalar("TANTOU_ID", "M_TANTOU", "TANTOU_ID > 0", "TANTOU_ID DESC", 0)
        nextInc = currInc

        For Each oldID As String In lst_sql
            '次の連番をとる
            nextInc += 1

            ' The pattern %<-1>% matches a multi-valued text such as <3><-1> but not <-10>,
            ' because the closing bracket is part of the pattern.
            ht1("@wh_ID") = String.Format("%<{0}>%", oldID)

            '値書式の文字列に整形する
            Dim oldveStr As String = "<" & oldID & ">"
            ' These bracketed old and new forms feed Replace. With nextInc 6, the text <3><-1>
            ' becomes <3><6> and the other IDs in the string are kept.
            Dim newveStr As String = "<" & nextInc & ">"

            'M_TANTOU
            sql = String.Format("UPDATE {0} SET {1} = {3} WHERE {1} = {2}", _
                        "M_TANTOU", _
                        "TANTOU_ID", _
                        oldID, _
                        nextInc)

            ' M_TANTOU is renumbered first. The statements below then move every reference from
            ' oldID to nextInc within the same transaction.
            ma.ExecuteNonQuery(sql, True, False)

            'M_CUSTOMER_OTHER
            'TANTOU_ID 値書式 <0>、の場合がある
            sql = "SELECT * FROM M_CUSTOMER_OTHER WHERE TANTOU_ID LIKE @wh_ID"

            ' All matching rows are read before any UPDATE is issued, so the reader loop has ended
            ' before the connection is used to write.
            ma.ExecuteReader(sql, ht1)
            While ma.Read
                ' "<-1>" is the fallback passed for a row whose column gives no value.
                Dim co_id As String = ma("TANTOU_ID", "<-1>")
                co_id = co_id.Replace(oldveStr, newveStr)

                ' A new dictionary is made per row, since each list entry must keep its own
                ' parameter values.
                btmp = New Dictionary(Of String, Object)
                btmp("@wh_TANTOU_ID") = co_id
                btmp("@wh_ID") = ma("CUSTOMER_ID", -1)
                lst_btmp.Add(btmp)
            End While

            ' Parameterised by the rewritten text and the row key collected above, so only the
            ' rows found by the LIKE query change.
            sql = "UPDATE M_CUSTOMER_OTHER SET TANTOU_ID = @wh_TANTOU_ID WHERE CUSTOMER_ID = @wh_ID"
            For Each btmp In lst_btmp
                ma.ExecuteNonQuery(sql, btmp, True, False)
                ' Each parameter set is emptied once executed. Clearing lst_btmp after the loop
                ' lets the next table start with no rows.
                btmp.Clear()
            Next
            lst_btmp.Clear()

            'T_CONTACT_HEAD
            'TANTOU_ID 値書式 <0>、の場合がある
            sql = "SELECT * FROM T_CONTACT_HEAD WHERE TANTOU_ID LIKE @wh_ID"

            ' Same read-then-update pattern as M_CUSTOMER_OTHER, keyed by CONTACT_ID.
            ma.ExecuteReader(sql, ht1)
            While ma.Read
                Dim ch_id As String = ma("TANTOU_ID", "<-1>")
                ch_id = ch_id.Replace(oldveStr, newveStr)

                btmp = New Dictionary(Of String, Object)
                btmp("@wh_TANTOU_ID") = ch_id
                btmp("@wh_ID") = ma("CONTACT_ID", -1)
                lst_btmp.Add(btmp)
            End While

            sql = "UPDATE T_CONTACT_HEAD SET TANTOU_ID = @wh_TANTOU_ID WHERE CONTACT_ID = @wh_ID"
            For Each btmp In lst_btmp
                ma.ExecuteNonQuery(sql, btmp, True, False)
                btmp.Clear()
            Next
            lst_btmp.Clear()

            'T_CONTACT_BODY
            'WRITER_ID 値書式 <0>、の場合はない
            sql = String.Format("UPDATE {0} SET {1} = {3} WHERE {1} = {2}", _
                        "T_CONTACT_BODY", _
                        "WRITER_ID", _
                        oldID, _
                        nextInc)

            ' WRITER_ID holds a single ID, so a direct equality update replaces the LIKE rewrite
            ' here. oldID -1 and nextInc 6 give SET WRITER_ID = 6 WHERE WRITER_ID = -1.
            ma.ExecuteNonQuery(sql, True, False)

            'T_SCHEDULE
            'TANTOU_ID 値書式 <0>、の場合がある
            sql = "SELECT * FROM T_SCHEDULE WHERE TANTOU_ID LIKE @wh_ID"

            ' Same pattern again, keyed by SCHEDULE_ID.
            ma.ExecuteReader(sql, ht1)
            While ma.Read
                Dim ch_id As String = ma("TANTOU_ID", "<-1>")
                ch_id = ch_id.Replace(oldveStr, newveStr)

                btmp = New Dictionary(Of String, Object)
                btmp("@wh_TANTOU_ID") = ch_id
                btmp("@wh_ID") = ma("SCHEDULE_ID", -1)
                lst_btmp.Add(btmp)
            End While

            sql = "UPDATE T_SCHEDULE SET TANTOU_ID = @wh_TANTOU_ID WHERE SCHEDULE_ID = @wh_ID"
            For Each btmp In lst_btmp
                ma.ExecuteNonQuery(sql, btmp, True, False)
                btmp.Clear()
            Next
            lst_btmp.Clear()

            'T_SALES
            'TANTOU_ID 値書式 <0>、の場合はない
            sql = String.Format("UPDATE {0} SET {1} = {3} WHERE {1} = {2}", _
                        "T_SALES", _
                        "TANTOU_ID", _
                        oldID, _
                        nextInc)

            ' T_SALES.TANTOU_ID is a single value, so the direct equality update is used.
            ma.ExecuteNonQuery(sql, True, False)

            sql = String.Format("UPDATE {0} SET {1} = {3} WHERE {1} = {2}", _
                        "T_SALES", _
                        "TANTOU_ID", _
                        oldID, _
                        nextInc)

            ma.ExecuteNonQuery(sql, True, False)

            'T_REPORT_COMMENT
            sql = String.Format("UPDATE {0} SET {1} = {3} WHERE {1} = {2}", _
                        "T_REPORT_COMMENT", _
                        "FROM_TANTOU_ID", _
                        oldID, _
                        nextInc)

            ' The sender and receiver columns of T_REPORT_COMMENT are moved by separate
            ' statements, one per column.
            ma.ExecuteNonQuery(sql, True, False)

            sql = String.Format("UPDATE {0} SET {1} = {3} WHERE {1} = {2}", _
                        "T_REPORT_COMMENT", _
                        "TO_TANTOU_ID", _
                        oldID, _
                        nextInc)

            ma.ExecuteNonQuery(sql, True, False)

            'T_MITSUMORI
            'TANTOU_ID 値書式 <0>、の場合はない
            sql = String.Format("UPDATE {0} SET {1} = {3} WHERE {1} = {2}", _
                        "T_MITSUMORI", _
                        "TANTOU_ID", _
                        oldID, _
                        nextInc)

            ma.ExecuteNonQuery(sql, True, False)

            'T_EVENT
            'TANTOU_ID 値書式 <0>、の場合がある
            sql = "SELECT * FROM T_EVENT WHERE TANTOU_ID LIKE @wh_ID"

            ' Same LIKE rewrite, keyed by EVENT_ID.
            ma.ExecuteReader(sql, ht1)
            While ma.Read
                Dim ch_id As String = ma("TANTOU_ID", "<-1>")
                ch_id = ch_id.Replace(oldveStr, newveStr)

                btmp = New Dictionary(Of String, Object)
                btmp("@wh_TANTOU_ID") = ch_id
                btmp("@wh_ID") = ma("EVENT_ID", -1)
                lst_btmp.Add(btmp)
            End While

            sql = "UPDATE T_EVENT SET TANTOU_ID = @wh_TANTOU_ID WHERE EVENT_ID = @wh_ID"
            For Each btmp In lst_btmp
                ma.ExecuteNonQuery(sql, btmp, True, False)
                btmp.Clear()
            Next
            lst_btmp.Clear()

            'T_EVENT_DATA
            'WRITER_ID 値書式 <0>、の場合はない
            sql = String.Format("UPDATE {0} SET {1} = {3} WHERE {1} = {2}", _
                        "T_EVENT_DATA", _
                        "WRITER_ID", _
                        oldID, _
                        nextInc)

            ' This is the last reference moved for this ID. The loop then takes the next negative
            ' ID with nextInc one higher.
            ma.ExecuteNonQuery(sql, True, False)

        Next
        '-----------------------------------------------------------

        '初期表示してほしいビューナンバーにならしておく
        Ini.Schedule.StartUpView = 0
        ' Resets the schedule's startup view to 0 and saves the setting. This runs inside the
        ' worker, before the wrapper commits.
        Ini.Save()

        'DB Version を上げる
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.1.1.0';"
        lst_sql.Add(sql)

        'ここから実クエリ
        '---------------------------------------------------------------
        ma.ExecuteNonQuery(sql, True, False)

    End Sub

    ''' <summary>2.1.2用のデータベース更新処理</summary>
    ''' <param name="dest_name">データベースファイルのパス</param>
    ''' <remarks></remarks>
    Private Sub updateFor2_1_2(ByVal dest_name As String)

        ' Follows the same caution, open, run, commit and report sequence as the earlier steps.
        ShowCautionMessage()

        Try
            Using ma As New Dsr.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Dsr.DB.MDBAssist.OpenMode.Transaction)
                updateFor2_1_2Sub(ma)

                ma.Commit()
            End Using
        Catch ex As Exception
            ' This step's own code, shown in the same message format as the other steps.
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2010200")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)

            MySetting.ShowErrorMessage = False

            DeleteTemp(dest_name)

            Throw
        End Try

    End Sub

End Module
End Namespace
