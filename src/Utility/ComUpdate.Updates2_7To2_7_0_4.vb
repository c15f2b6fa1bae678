' Migrates a database schema and its data one revision at a time through the 2.7 steps, and each
' step ends by writing its version into M_INFO.DATABASE_VERSION. The outer subs all follow one
' pattern. Each shows a caution message, opens the file named by dest_name in transaction mode,
' runs its worker sub and commits. On any exception it shows an error message carrying its own
' code, clears MySetting.ShowErrorMessage, calls DeleteTemp and rethrows. Worker subs probe for a
' column with a SELECT, and whether that probe throws decides which statements they queue in
' sub_sqlList. The queued statements run after all reading is done, in the order they were added,
' and the version update runs after them.
Namespace Utility
Partial Public Module ComUpdate

#Region "バージョンアップ"

#Region "2.7.0.0"
    ''' <summary>
    ''' バージョン 2.7.0.0 にアップデートする
    ''' </summary>
    Private Sub updateFor2_7_0Sub(ByVal ma As Fensavex.DB.MDBAssist)

        ' Every statement this upgrade needs is collected here and executed only at the end, so
        ' all reads of the old M_CUSTOMER_SALES columns finish before any of them is dropped.
        Dim sub_sqlList As New List(Of String)
        Dim sql As String = ""
        Dim rs As New Dictionary(Of String, Object)

        ' Holds one entry per selected M_CUSTOMER_SALES row, each with 16 strings in a fixed
        ' order. Index 0 is the customer ID and 1 is the sales contact. Indexes 2 to 8 are the
        ' NOUHIN zip, pref, address1, address2, tantou, tel and post, and 9 to 15 are the SEIKYU
        ' fields in the same order. The For Each below reads these positions.
        Dim destList As New List(Of List(Of String))
        ' Caches the OFFICIAL_TYPE_ID of each destination type, where -1 means not resolved yet,
        ' so each type is looked up or created at most once per run.
        Dim dest_nouhin_type_id As Integer
        Dim dest_seikyu_type_id As Integer
        Dim nextNo As Long

        '営業所の住所関連カラムが無ければ追加
        Try
            ' If OFFICIAL_ZIPCODE can be selected, the address columns already exist. An exception
            ' is taken to mean they are absent, and the four ADD COLUMN statements are queued
            ' first. That places them ahead of the INSERTs below that fill these columns.
            sql = "SELECT [OFFICIAL_ZIPCODE] FROM M_CUSTOMER_OFFICIAL"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = "ALTER TABLE M_CUSTOMER_OFFICIAL ADD COLUMN [OFFICIAL_ZIPCODE] TEXT(10);"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_OFFICIAL ADD COLUMN [OFFICIAL_PREF] INT;"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_OFFICIAL ADD COLUMN [OFFICIAL_ADDRESS1] TEXT(100);"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_OFFICIAL ADD COLUMN [OFFICIAL_ADDRESS2] TEXT(100);"
            sub_sqlList.Add(sql)
        End Try

        dest_nouhin_type_id = -1
        dest_seikyu_type_id = -1
        ' Finds the highest existing type ID by ordering descending, with 0 passed as the last
        ' argument; any new type takes the next ID after this one.
        Dim officialTypeMaxId As Long = ma.ExecuteScalar("OFFICIAL_TYPE_ID", "M_OFFICIAL_TYPE", "", "OFFICIAL_TYPE_ID DESC", 0)
        ' Type codes are text, so VAL() orders them by number. Ordering them as plain text would
        ' put '9' above '10'.
        Dim officialTypeMaxCd As String = ma.ExecuteScalar("OFFICIAL_TYPE_CODE", "M_OFFICIAL_TYPE", "", "VAL(OFFICIAL_TYPE_CODE) DESC", "")

        '営業所種別コードの次番を採番
        If IsNumeric(officialTypeMaxCd) Then
            ' Turns the highest code into the next one and keeps its width, so '0007' becomes
            ' '0008'. PadLeft only pads and never cuts, so '9' becomes '10'. A result that is not
            ' numeric, including an empty one, starts at '0001'. From here on officialTypeMaxCd
            ' holds the code to assign next, not the current highest.
            Dim officialTypeCdLen As Integer = officialTypeMaxCd.Length
            nextNo = CLng(officialTypeMaxCd) + 1
            officialTypeMaxCd = nextNo.ToString().PadLeft(officialTypeCdLen, "0"c)
        Else
            officialTypeMaxCd = "0001"
        End If

        '既存の営業所から担当者、納品先、請求先を退避
        sql = "SELECT * FROM M_CUSTOMER_SALES WHERE ((SALES_TANTOU <> '') OR (NOUHIN_ADDRESS1 <> '') OR (SEIKYU_ADDRESS1 <> ''))"
        ' Reads only rows that have a sales contact or a first address line for NOUHIN or SEIKYU.
        ' A row with none of these creates no new rows.
        ma.ExecuteReader(sql)
        While ma.Read()          '旧テーブル
            ' The prefecture columns are read with -1 as the second argument and stored as strings
            ' like every other entry, so a fallback ends up in the list as "-1".
            Dim customerId As Long = ma("CUSTOMER_ID", -1)
            Dim salesTantou As String = ma("SALES_TANTOU", "")          '営業所担当者
            Dim nouhinZipcode As String = ma("NOUHIN_ZIPCODE", "")      '納品先郵便番号
            Dim nouhinPref As String = ma("NOUHIN_PREF", -1)            '納品先都道府県
            Dim nouhinAddress1 As String = ma("NOUHIN_ADDRESS1", "")    '納品先住所１
            Dim nouhinAddress2 As String = ma("NOUHIN_ADDRESS2", "")    '納品先住所２
            Dim nouhinTantou As String = ma("NOUHIN_TANTOU", "")        '納品先担当者
            Dim nouhinTel As String = ma("NOUHIN_TEL", "")              '納品先ＴＥＬ
            Dim nouhinPost As String = ma("NOUHIN_POST", "")            '納品先役職
            Dim seikyuZipcode As String = ma("SEIKYU_ZIPCODE", "")      '請求先郵便番号
            Dim seikyuPref As String = ma("SEIKYU_PREF", -1)            '請求先都道府県
            Dim seikyuAddress1 As String = ma("SEIKYU_ADDRESS1", "")    '請求先住所１
            Dim seikyuAddress2 As String = ma("SEIKYU_ADDRESS2", "")    '請求先住所２
            Dim seikyuTantou As String = ma("SEIKYU_TANTOU", "")        '請求先担当者
            Dim seikyuTel As String = ma("SEIKYU_TEL", "")              '請求先ＴＥＬ
            Dim seikyuPost As String = ma("SEIKYU_POST", "")            '請求先役職
            Dim destTypeList As List(Of String)
            destTypeList = New List(Of String)
            ' customerId is a Long going into a List(Of String), so it is stored as its decimal
            ' text. Later it is joined into SQL without quotes.
            destTypeList.Add(customerId)        '顧客ＩＤ
            destTypeList.Add(salesTantou)       '担当者名
            destTypeList.Add(nouhinZipcode)     '郵便番号
            destTypeList.Add(nouhinPref)        '都道府県
            destTypeList.Add(nouhinAddress1)    '住所１
            destTypeList.Add(nouhinAddress2)    '住所２
            destTypeList.Add(nouhinTantou)      '担当者
            destTypeList.Add(nouhinTel)         'TEL
            destTypeList.Add(nouhinPost)        '役職
            destTypeList.Add(seikyuZipcode)     '郵便番号
            destTypeList.Add(seikyuPref)        '都道府県
            destTypeList.Add(seikyuAddress1)    '住所１
            destTypeList.Add(seikyuAddress2)    '住所２
            destTypeList.Add(seikyuTantou)      '担当者
            destTypeList.Add(seikyuTel)         'TEL
            destTypeList.Add(seikyuPost)        '役職
            ' The whole result set is buffered here, so the reader loop is finished before the
            ' loop below makes ExecuteScalar calls through the same object.
            destList.Add(destTypeList)
        End While

        For Each dest As List(Of String) In destList
            Dim customerId As String = dest(0)
            Dim salesTantou As String = dest(1)
            Dim nouhinZipcode As String = dest(2)
            Dim nouhinPref As String = dest(3)
            Dim nouhinAddress1 As String = dest(4)
            Dim nouhinAddress2 As String = dest(5)
            Dim nouhinTantou As String = dest(6)
            Dim nouhinTel As String = dest(7)
            Dim nouhinPost As String = dest(8)
            Dim seikyuZipcode As String = dest(9)
            Dim seikyuPref As String = dest(10)
            Dim seikyuAddress1 As String = dest(11)
            Dim seikyuAddress2 As String = dest(12)
            Dim seikyuTantou As String = dest(13)
            Dim seikyuTel As String = dest(14)
            Dim seikyuPost As String = dest(15)

            '営業所IDの最大値と営業所コードを取得
            Dim officialMaxId As Long = ma.ExecuteScalar("OFFICIAL_ID", "M_CUSTOMER_OFFICIAL", "CUSTOMER_ID = " & customerId, "OFFICIAL_ID DESC", 0)
            Dim officialCd As String = ma.ExecuteScalar("OFFICIAL_CODE", "M_CUSTOMER_OFFICIAL", "CUSTOMER_ID = " & customerId, "VAL(OFFICIAL_CODE) DESC", "")
            If IsNumeric(officialCd) Then
                Dim officialCdLen As Integer = officialCd.Length
                nextNo = CLng(officialCd) + 1
                officialCd = nextNo.ToString().PadLeft(officialCdLen, "0"c)
            Else
                officialCd = "0001"
            End If

            '-------------------担当者の登録----------------------
            If salesTantou <> "" Then
                Dim officialId As Long = officialMaxId + 1
                Dim officialNo As Integer = -1
                Dim officialCode As String = officialCd
                Dim officialTypeId As Integer = -1
                Dim officialName As String = salesTantou
                sql = ""
                sql &= " INSERT INTO M_CUSTOMER_OFFICIAL"
                sql &= " ([CUSTOMER_ID], [OFFICIAL_ID], [OFFICIAL_NO], [OFFICIAL_CODE], [OFFICIAL_TYPE_ID], [OFFICIAL_NAME]) "
                sql &= " VALUES (" & customerId
                sql &= "," & officialId
                sql &= "," & officialNo
                sql &= ",'" & officialCode & "'"
                sql &= ", " & officialTypeId
                ' Single quotes are doubled so that a name containing an apostrophe stays inside
                ' its SQL string literal.
                sql &= ",'" & Replace(officialName, "'", "''") & "'"
                sql &= ");"
                sub_sqlList.Add(sql)
                ' The local counters move forward after each queued insert. The table does not
                ' hold the row until the list runs, so a new query here would return the same
                ' maximum.
                officialMaxId += 1
                '次の営業所コードを採番
                Dim officialCdLen As Integer = officialCd.Length
                ' Moves the code forward the same way as at the top of the loop, keeping its
                ' width.
                nextNo = CLng(officialCd) + 1
                officialCd = nextNo.ToString().PadLeft(officialCdLen, "0"c)
            End If

            '-------------------納品先の登録----------------------
            If nouhinAddress1 <> "" Then
                ' The first customer that needs this type resolves it. An existing M_OFFICIAL_TYPE
                ' row named 納品先 is reused; otherwise a new one is queued with the next type ID and
                ' code. The cache matters because the queued type insert is not in the table yet,
                ' so a second lookup would still return -1 and queue a duplicate.
                If dest_nouhin_type_id < 0 Then
                    Dim typeId As Integer = ma.ExecuteScalar("OFFICIAL_TYPE_ID", "M_OFFICIAL_TYPE", "OFFICIAL_TYPE_NAME = '納品先'", "", -1)
                    If typeId < 0 Then
                        typeId = CInt(officialTypeMaxId + 1)
                        '営業所種別作成
                        sql = "INSERT INTO M_OFFICIAL_TYPE VALUES (" & _
                            typeId & ",'" & officialTypeMaxCd & "', '納品先', #01/01/2012#, #01/01/2012#, 1);"
                        ' This INSERT names no columns, so its six values must match the column
                        ' order of M_OFFICIAL_TYPE.
                        sub_sqlList.Add(sql)
                        ' Both type counters move forward, so a 請求先 type created later gets the
                        ' next ID and code. Example: a highest ID of 3 and a next code of '0004'
                        ' give 納品先 4/'0004' and then 請求先 5/'0005'.
                        officialTypeMaxId += 1
                        Dim officialTypeCdLen As Integer = officialTypeMaxCd.Length
                        nextNo = CLng(officialTypeMaxCd) + 1
                        officialTypeMaxCd = nextNo.ToString().PadLeft(officialTypeCdLen, "0"c)
                    End If
                    dest_nouhin_type_id = typeId
                End If
                Dim officialId As Long = officialMaxId + 1
                Dim officialNo As Integer = -1
                Dim officialCode As String = officialCd
                Dim officialTypeId As Integer = dest_nouhin_type_id
                Dim officialName As String = nouhinTantou
                Dim officialTel As String = nouhinTel
                Dim officialPost As String = nouhinPost
                Dim officialZipcode As String = nouhinZipcode
                Dim officialPref As String = nouhinPref
                Dim officialAddress1 As String = nouhinAddress1
                Dim officialAddress2 As String = nouhinAddress2

                sql = ""
                sql &= " INSERT INTO M_CUSTOMER_OFFICIAL"
                sql &= " ([CUSTOMER_ID], [OFFICIAL_ID], [OFFICIAL_NO], [OFFICIAL_CODE], [OFFICIAL_TYPE_ID], [OFFICIAL_NAME], [OFFICIAL_TEL], [OFFICIAL_POST], [OFFICIAL_ZIPCODE], [OFFICIAL_PREF], [OFFICIAL_ADDRESS1], [OFFICIAL_ADDRESS2]) "
                sql &= " VALUES (" & customerId
                sql &= "," & officialId
                sql &= "," & officialNo
                sql &= ",'" & officialCode & "'"
                sql &= ", " & officialTypeId
                sql &= ",'" & Replace(officialName, "'", "''") & "'"
                sql &= ",'" & Replace(officialTel, "'", "''") & "'"
                sql &= ",'" & Replace(officialPost, "'", "''") & "'"
                sql &= ",'" & Replace(officialZipcode, "'", "''") & "'"
                ' The prefecture is inserted without quotes because OFFICIAL_PREF was added as an
                ' INT column, so a read fallback lands as the number -1.
                sql &= "," & officialPref
                sql &= ",'" & Replace(officialAddress1, "'", "''") & "'"
                sql &= ",'" & Replace(officialAddress2, "'", "''") & "'"
                sql &= ");"
                sub_sqlList.Add(sql)
                ' Moves the ID and code forward so that a SEIKYU row for the same customer gets
                ' the next values.
                officialMaxId += 1
                Dim officialCdLen As Integer = officialCd.Length
                nextNo = CLng(officialCd) + 1
                officialCd = nextNo.ToString().PadLeft(officialCdLen, "0"c)
            End If

            '------------請求先---------------------------
            If seikyuAddress1 <> "" Then
                ' Works like the NOUHIN block, using the SEIKYU fields and its own cached type ID.
                ' The type counters are shared, so the two types never get the same ID or code.
                If dest_seikyu_type_id < 0 Then
                    Dim typeId As Integer = ma.ExecuteScalar("OFFICIAL_TYPE_ID", "M_OFFICIAL_TYPE", "OFFICIAL_TYPE_NAME = '請求先'", "", -1)
                    If typeId < 0 Then
                        typeId = CInt(officialTypeMaxId + 1)
                        '営業所種別作成
                        sql = "INSERT INTO M_OFFICIAL_TYPE VALUES (" & _
                            typeId & ",'" & officialTypeMaxCd & "', '請求先', #01/01/2012#, #01/01/2012#, 1);"
                        sub_sqlList.Add(sql)
                        officialTypeMaxId += 1
                        Dim officialTypeCdLen As Integer = officialTypeMaxCd.Length
                        nextNo = CLng(officialTypeMaxCd) + 1
                        officialTypeMaxCd = nextNo.ToString().PadLeft(officialTypeCdLen, "0"c)
                    End If
                    dest_seikyu_type_id = typeId
                End If
                ' Takes the ID and code after any contact or NOUHIN row already queued for this
                ' customer.
                Dim officialId As Long = officialMaxId + 1
                Dim officialNo As Integer = -1
                Dim officialCode As String = officialCd
                Dim officialTypeId As Integer = dest_seikyu_type_id
                Dim officialName As String = seikyuTantou
                Dim officialTel As String = seikyuTel
                Dim officialPost As String = seikyuPost
                Dim officialZipcode As String = seikyuZipcode
                Dim officialPref As String = seikyuPref
                Dim officialAddress1 As String = seikyuAddress1
                Dim officialAddress2 As String = seikyuAddress2

                sql = ""
                sql &= " INSERT INTO M_CUSTOMER_OFFICIAL"
                sql &= " ([CUSTOMER_ID], [OFFICIAL_ID], [OFFICIAL_NO], [OFFICIAL_CODE], [OFFICIAL_TYPE_ID], [OFFICIAL_NAME], [OFFICIAL_TEL], [OFFICIAL_POST], [OFFICIAL_ZIPCODE], [OFFICIAL_PREF], [OFFICIAL_ADDRESS1], [OFFICIAL_ADDRESS2]) "
                sql &= " VALUES (" & customerId
                sql &= "," & officialId
                sql &= "," & officialNo
                sql &= ",'" & officialCode & "'"
                sql &= ", " & officialTypeId
                sql &= ",'" & Replace(officialName, "'", "''") & "'"
                sql &= ",'" & Replace(officialTel, "'", "''") & "'"
                sql &= ",'" & Replace(officialPost, "'", "''") & "'"
                sql &= ",'" & Replace(officialZipcode, "'", "''") & "'"
                sql &= "," & officialPref
                sql &= ",'" & Replace(officialAddress1, "'", "''") & "'"
                sql &= ",'" & Replace(officialAddress2, "'", "''") & "'"
                sql &= ");"
                sub_sqlList.Add(sql)
                officialMaxId += 1
                Dim officialCdLen As Integer = officialCd.Length
                nextNo = CLng(officialCd) + 1
                officialCd = nextNo.ToString().PadLeft(officialCdLen, "0"c)
            End If
        Next

        '不要カラム削除、カラム変更
        Try
            ' COVER_ZIPCODE is one of the columns added below, so if it is present this
            ' restructure has already run and every drop and add here is skipped. This keeps a
            ' rerun from dropping columns that are already gone.
            sql = "SELECT [COVER_ZIPCODE] FROM M_CUSTOMER_SALES"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            '営業所の担当者カラム削除
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SALES_TANTOU];"
            sub_sqlList.Add(sql)
            '納品先、請求先カラム削除
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [NOUHIN_ZIPCODE];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [NOUHIN_PREF];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [NOUHIN_ADDRESS1];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [NOUHIN_ADDRESS2];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [NOUHIN_TANTOU];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [NOUHIN_TEL];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SEIKYU_ZIPCODE];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SEIKYU_PREF];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SEIKYU_ADDRESS1];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SEIKYU_ADDRESS2];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SEIKYU_TANTOU];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SEIKYU_TEL];"
            sub_sqlList.Add(sql)
            '営業所、納品先、請求先の役職カラム削除
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SALES_POST];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [NOUHIN_POST];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SEIKYU_POST];"
            sub_sqlList.Add(sql)
            '宛先関連のカラムを削除
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [COVER_TYPE];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [COVER_KIND];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [COVER_POST];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SALES_TANTOU_RYAKU];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [NOUHIN_TANTOU_RYAKU];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES DROP COLUMN [SEIKYU_TANTOU_RYAKU];"
            sub_sqlList.Add(sql)
            '宛先関連のカラムを追加
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_ZIPCODE] TEXT(10);"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_PREF] INT;"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_ADDRESS1] TEXT(100);"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_ADDRESS2] TEXT(100);"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_COMPANY_NAME] TEXT(50);"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_RYAKU] TEXT(50);"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_UNIT] TEXT(200);"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_POST] TEXT(200);"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_TANTOU] TEXT(50);"
            sub_sqlList.Add(sql)

        End Try

        ' Runs the statements in the order they were queued: the address columns, the type and
        ' office inserts, then the drops and adds on M_CUSTOMER_SALES.
        For Each sql In sub_sqlList
            ma.ExecuteNonQuery(sql, True, False)
        Next

        ' The version is written last, reached only after every queued statement has run without
        ' throwing.
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.7.0.0';"
        ma.ExecuteNonQuery(sql, True, False)

    End Sub
#End Region

#Region "2.7.0.1"
    ''' <summary>
    ''' バージョン 2.7.0.1 にアップデートする
    ''' </summary>
    Private Sub updateFor2_7_0_1(ByVal dest_name As String)

        ' The caution message is shown before the database is opened.
        Call ShowCautionMessage()


        Try

            ' Opens dest_name in transaction mode. Commit is reached only when the worker sub
            ' returns without throwing.
            Using ma As Fensavex.DB.MDBAssist = New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.Transaction)

                updateFor2_7_0_1Sub(ma)

                ma.Commit()

            End Using

        Catch ex As Exception
            Dim msg As String
            ' The message is built from ERROR_MSG with vbCrLf and this step's own code string as
            ' its arguments.
            msg = String.Format(ERROR_MSG, vbCrLf, "2070001")

            MsgBox(msg, MsgBoxStyle.Information, TITLE)

            ' The flag is cleared before DeleteTemp runs. Then the exception is rethrown by a bare
            ' Throw, which keeps its original stack trace.
            MySetting.ShowErrorMessage = False
            Call DeleteTemp(dest_name)
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Here the drops are queued only when selecting CUSTOMER_TEL succeeds. If the probe throws,
    ''' the list stays empty and only the version is written.
    ''' </summary>
    Private Sub updateFor2_7_0_1Sub(ByVal ma As Fensavex.DB.MDBAssist)

        Dim sub_sqlList As New List(Of String)
        Dim sql As String = ""
        Dim rs As New Dictionary(Of String, Object)

        Dim destList As New List(Of List(Of String))

        '不要カラム削除
        Try
            sql = "SELECT [CUSTOMER_TEL] FROM T_REGULAR_PATTERN"
            ma.ExecuteReader(sql)
            ' Only CUSTOMER_TEL is probed, and the 24 other drops are queued on that same result.
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [CUSTOMER_TEL];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [CUSTOMER_ZIPCODE];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [CUSTOMER_PREF];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [CUSTOMER_ADDRESS1];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [CUSTOMER_ADDRESS2];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [CUSTOMER_TANTOU_NAME];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [CUSTOMER_DEPOSIT_TYPE];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [NOUHIN_ZIPCODE];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [NOUHIN_PREF];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [NOUHIN_ADDRESS1];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [NOUHIN_ADDRESS2];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [NOUHIN_TANTOU];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [NOUHIN_TEL];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [SEIKYU_ZIPCODE];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [SEIKYU_PREF];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [SEIKYU_ADDRESS1];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [SEIKYU_ADDRESS2];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [SEIKYU_TANTOU];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [SEIKYU_TEL];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [NOUNYU_LIMIT];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [NOUNYU_BASYO];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [YUUKOU_LIMIT];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [SHIHARAI_JYOUKEN];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [HACCHU_CODE];"
            sub_sqlList.Add(sql)
            sql = "ALTER TABLE T_REGULAR_PATTERN DROP COLUMN [NOUHIN_DATE];"
            sub_sqlList.Add(sql)

        Catch ex As Exception
            '列が無い場合はそのまま
        End Try

        For Each sql In sub_sqlList
            ma.ExecuteNonQuery(sql, True, False)
        Next

        ' The version is written even when nothing was dropped, so a database that never had these
        ' columns still moves to 2.7.0.1.
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.7.0.1';"
        ma.ExecuteNonQuery(sql, True, False)

    End Sub
#End Region

#Region "2.7.0.2"
    ''' <summary>
    ''' バージョン 2.7.0.2 にアップデートする
    ''' </summary>
    Private Sub updateFor2_7_0_2(ByVal dest_name As String)

        Call ShowCautionMessage()

        Try

            Using ma As Fensavex.DB.MDBAssist = New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.Transaction)

                updateFor2_7_0_2Sub(ma)

                ma.Commit()

            End Using

        Catch ex As Exception

            Dim msg As String
            msg = String.Format(ERROR_MSG, vbCrLf, "2070002")

            MsgBox(msg, MsgBoxStyle.Information, TITLE)

            MySetting.ShowErrorMessage = False
            Call DeleteTemp(dest_name)
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Adds COVER_TANTOU_RYAKU and sets a starting value in it, but only when the probe shows that
    ''' the column is missing.
    ''' </summary>
    Private Sub updateFor2_7_0_2Sub(ByVal ma As Fensavex.DB.MDBAssist)

        Dim sub_sqlList As New List(Of String)
        Dim sql As String = ""
        Dim rs As New Dictionary(Of String, Object)

        Dim destList As New List(Of List(Of String))

        Try
            ' If the column already exists, the probe succeeds and nothing is queued, so a rerun
            ' does not overwrite values already set.
            sql = "SELECT [COVER_TANTOU_RYAKU] FROM M_CUSTOMER_SALES"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            '列が無ければ追加
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [COVER_TANTOU_RYAKU] TEXT(50);"
            sub_sqlList.Add(sql)
            '「様」固定
            sql = ""
            ' The ADD COLUMN is queued before this UPDATE, so the column exists when the UPDATE
            ' runs. Only rows with a non-empty COVER_TANTOU get '様'. Rows where it is empty or
            ' NULL keep NULL, since NULL <> '' is not true in SQL.
            sql &= "UPDATE M_CUSTOMER_SALES SET"
            sql &= " [COVER_TANTOU_RYAKU] = '様'"
            sql &= " WHERE [COVER_TANTOU] <> '';"
            sub_sqlList.Add(sql)
        End Try


        For Each sql In sub_sqlList
            ma.ExecuteNonQuery(sql, True, False)
        Next

        ' The version is written whether or not the column was added.
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.7.0.2';"
        ma.ExecuteNonQuery(sql, True, False)

    End Sub
#End Region

#Region "2.7.0.3"
    ''' <summary>
    ''' バージョン 2.7.0.3 にアップデートする
    ''' </summary>
    Private Sub updateFor2_7_0_3(ByVal dest_name As String)

        ' Uses the same wrapper pattern again, reporting its own step code if it fails.
        Call ShowCautionMessage()

        Try

            Using ma As Fensavex.DB.MDBAssist = New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.Transaction)

                updateFor2_7_0_3Sub(ma)

                ma.Commit()

            End Using

        Catch ex As Exception

            Dim msg As String
            msg = String.Format(ERROR_MSG, vbCrLf, "2070003")

            MsgBox(msg, MsgBoxStyle.Information, TITLE)

            MySetting.ShowErrorMessage = False
            Call DeleteTemp(dest_name)
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Adds the MINYUKIN_MEMO column to T_SEIKYU and disables one request status, both only when
    ''' the probe throws.
    ''' </summary>
    Private Sub updateFor2_7_0_3Sub(ByVal ma As Fensavex.DB.MDBAssist)

        Dim sub_sqlList As New List(Of String)
        Dim sql As String = ""
        Dim rs As New Dictionary(Of String, Object)

        Dim destList As New List(Of List(Of String))

        Try
            sql = "SELECT [MINYUKIN_MEMO] FROM T_SEIKYU"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            '列が無ければ追加
            sql = "ALTER TABLE T_SEIKYU ADD COLUMN [MINYUKIN_MEMO] MEMO;"
            ' The status change is tied to the same probe as the column add, so it runs once,
            ' together with it. On a database that already has MINYUKIN_MEMO it is skipped.
            sub_sqlList.Add(sql)
            sql = ""
            ' Sets ENABLED to 0 for exactly one row, SEIKYU_STATUS_ID 2, and leaves the row itself
            ' in place.
            sql &= "UPDATE M_SEIKYU_STATUS SET"
            sql &= " [ENABLED] = 0"
            sql &= " WHERE [SEIKYU_STATUS_ID] = 2;"
            sub_sqlList.Add(sql)
        End Try


        ' Runs the column add first and the status update after it, in the order they were queued.
        For Each sql In sub_sqlList
            ma.ExecuteNonQuery(sql, True, False)
        Next

        ' The version is written after the queued statements, whether or not any were queued.
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.7.0.3';"
        ma.ExecuteNonQuery(sql, True, False)

    End Sub
#End Region

#Region "2.7.0.4"
    ''' <summary>
    ''' バージョン 2.7.0.4 にアップデートする
    ''' </summary>
    Private Sub updateFor2_7_0_4(ByVal dest_name As String)

        ' This wrapper follows the same show, open, run, commit pattern as the earlier steps.
        Call ShowCautionMessage()

        Try

            ' The connection is opened in transaction mode like the others, so Commit is reached
            ' only if the worker returns normally.
            Using ma As Fensavex.DB.MDBAssist = New Fensavex.DB.MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.Transaction)

                updateFor2_7_0_4Sub(ma)

                ma.Commit()

            End Using

        Catch ex As Exception

            Dim msg As String
            ' The error message carries this step's own code string, passed to ERROR_MSG with
            ' vbCrLf.
            msg = String.Format(ERROR_MSG, vbCrLf, "2070004")

            MsgBox(msg, MsgBoxStyle.Information, TITLE)

            ' As in every step, the flag is cleared, DeleteTemp is called with the same dest_name,
            ' and the exception is rethrown to the caller.
            MySetting.ShowErrorMessage = False
            Call DeleteTemp(dest_name)
            Throw
        End Try

    End Sub


#End Region

#End Region

End Module
End Namespace
