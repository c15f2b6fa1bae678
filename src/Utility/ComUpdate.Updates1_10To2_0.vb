' Upgrades a database in two steps, using Access SQL through Fensavex.DB.MDBAssist.
' updateFor1_10_0Sub first probes each column or table with a SELECT and queues ALTER, CREATE and
' seed INSERT statements only for those whose probe throws. It then runs the whole queue in order,
' ending with a DATABASE_VERSION stamp. updateFor2_0_0 wraps updateFor2_0_0Sub, which makes a
' uniquely named temp copy of OldDataBase and opens it with dest_name for dataCopy1To2. It then
' backs up the file at Ini.Basic.DataBasePath under a free old name and swaps the temp file in at
' dest_name. Any failure in the 2.0 path removes temp files, shows a numbered error message and
' rethrows.
Imports TelreLin.Utility.MySetting 'マイセッティングを便利にする

Namespace Utility
    Partial Public Module ComUpdate

        ' <summary>v1.09 -> v1.10 相当　DBアップデート！
        Private Sub updateFor1_10_0Sub(ByVal ma As Fensavex.DB.MDBAssist)

            ' Scratch text reused for every statement; each finished statement is copied into
            ' sql_lst before sql is overwritten.
            Dim sql As String = ""                          'クエリ
            ' Nothing is executed until every probe has run, so all probes see the schema as it
            ' was before this upgrade.
            Dim sql_lst As New List(Of String)              'クエリリスト
            Dim info_lst As New List(Of Dictionary(Of String, Object))

            'テーブルM_INFO に　SALES_PASSWORD　が存在するか確認する
            Try
                ' Any exception from this reader is taken to mean the column is absent, not only a
                ' missing-column error, and the ALTER is queued.
                sql = "SELECT SALES_PASSWORD FROM M_INFO"
                ma.ExecuteReader(sql)
                '値があった時は何もしない
            Catch
                '無かった時は
                sql = vbLf & " ALTER TABLE M_INFO" & vbLf & _
                      " ADD SALES_PASSWORD TEXT(50);"
                sql_lst.Add(sql)
            End Try

            'テーブルM_COMPANY が無かったら作る
            Try
                sql = "SELECT * FROM M_COMPANY"
                ' Same probe pattern for a whole table; on failure the CREATE is queued before its
                ' seed INSERT, so list order keeps the table ahead of its rows.
                ma.ExecuteReader(sql)
                '値があった時は何もしない
            Catch
                '無かった時は新しく作ったうえでデータを入れる
                sql = vbLf & " CREATE TABLE" & vbLf & _
                      "   M_COMPANY" & vbLf & _
                      " ( COMPANY_ID INT PRIMARY KEY" & vbLf & _
                      "  ,TAX INT" & vbLf & _
                      "  ,TAX_DIGIT INT" & vbLf & _
                      "  ,TAX_ROUND INT" & vbLf & _
                      "  ,LST_UPD_DATE DATETIME" & vbLf & _
                      " );" & vbLf & " "
                sql_lst.Add(sql)
                ' Values map by position to COMPANY_ID=1, TAX=5, TAX_DIGIT=0, TAX_ROUND=1 and
                ' LST_UPD_DATE; the row is only added to a table created in this run, so key 1
                ' cannot collide.
                sql = "INSERT INTO M_COMPANY VALUES (1, 5, 0, 1, #2012/09/07#)" & ";"
                sql_lst.Add(sql)
            End Try

            'テーブルM_TAX が無かったら作る
            Try
                sql = "SELECT * FROM M_TAX"
                ma.ExecuteReader(sql)
                '値があった時は何もしない
            Catch
                '無かった時は新しく作ったうえでデータを入れる
                sql = vbLf & " CREATE TABLE" & vbLf & _
                      "   M_TAX" & vbLf & _
                      " ( TAX_ID INT PRIMARY KEY" & vbLf & _
                      "  ,TAX_DATE DATETIME" & vbLf & _
                      "  ,TAX_VALUE INT" & vbLf & _
                      "  ,LST_ADD_DATE DATETIME" & vbLf & _
                      "  ,LST_UPD_DATE DATETIME" & vbLf & _
                      " );" & vbLf & " "
                sql_lst.Add(sql)
                ' By position: TAX_ID=1, TAX_DATE, TAX_VALUE=5, then LST_ADD_DATE and
                ' LST_UPD_DATE.
                sql = "INSERT INTO M_TAX VALUES (1, #1997/04/01#, 5, #2012/09/07#, #2012/09/07#);"
                sql_lst.Add(sql)
            End Try

            'テーブルM_PRODUCT が無かったら作る
            Try
                sql = "SELECT * FROM M_PRODUCT"
                ma.ExecuteReader(sql)
                '値があった時は何もしない
            Catch
                '無かった時は新しく作ったうえでデータを入れる
                sql = vbLf & " CREATE TABLE" & vbLf & _
                      "   M_PRODUCT" & vbLf & _
                      " ( PRODUCT_ID INT PRIMARY KEY" & vbLf & _
                      "  ,PRODUCT_CODE TEXT(30)" & vbLf & _
                      "  ,PRODUCT_NAME TEXT(30)" & vbLf & _
                      "  ,PRODUCT_KANA TEXT(30)" & vbLf & _
                      "  ,PRODUCT_GROUP_ID INT" & vbLf & _
                      "  ,PRICE INT" & vbLf & _
                      "  ,[MEMO] MEMO" & vbLf & _
                      "  ,LST_ADD_DATE DATETIME" & vbLf & _
                      "  ,LST_UPD_DATE DATETIME" & vbLf & _
                      "  ,ENABLED INT" & vbLf & _
                      " );" & vbLf & " "
                sql_lst.Add(sql)
                ' Three sample products whose PRODUCT_GROUP_ID values 1 to 3 match the GROUP_ID
                ' rows seeded below when M_PRODUCT_GROUP is also created; PRICE runs 105, 210,
                ' 315, MEMO is empty and ENABLED is 0.
                sql = "INSERT INTO M_PRODUCT VALUES (1, '0001', 'テスト商品1', 'ﾃｽﾄｼｮｳﾋﾝ1', 1, 105, '', #2012/09/07#, #2012/09/07#, 0);"
                sql_lst.Add(sql)
                sql = "INSERT INTO M_PRODUCT VALUES (2, '0002', 'テスト商品2', 'ﾃｽﾄｼｮｳﾋﾝ2', 2, 210, '', #2012/09/07#, #2012/09/07#, 0);"
                sql_lst.Add(sql)
                sql = "INSERT INTO M_PRODUCT VALUES (3, '0003', 'テスト商品3', 'ﾃｽﾄｼｮｳﾋﾝ3', 3, 315, '', #2012/09/07#, #2012/09/07#, 0);"
                sql_lst.Add(sql)
            End Try

            'テーブルM_PRODUCT_GROUP が無かったら作る
            Try
                sql = "SELECT * FROM M_PRODUCT_GROUP"
                ma.ExecuteReader(sql)
                '値があった時は何もしない
            Catch
                '無かった時は新しく作ったうえでデータを入れる
                sql = vbLf & " CREATE TABLE" & vbLf & _
                      "   M_PRODUCT_GROUP" & vbLf & _
                      " ( GROUP_ID INT PRIMARY KEY" & vbLf & _
                      "  ,GROUP_CODE TEXT(20)" & vbLf & _
                      "  ,GROUP_NAME TEXT(20)" & vbLf & _
                      "  ,LST_ADD_DATE DATETIME" & vbLf & _
                      "  ,LST_UPD_DATE DATETIME" & vbLf & _
                      "  ,ENABLED INT" & vbLf & _
                      " );" & vbLf & " "
                sql_lst.Add(sql)
                ' Group codes '0001' to '0003' follow the same numbering as the sample product
                ' codes.
                sql = "INSERT INTO M_PRODUCT_GROUP VALUES (1, '0001', 'グループ1', #2012/09/07#, #2012/09/07#, 0);"
                sql_lst.Add(sql)
                sql = "INSERT INTO M_PRODUCT_GROUP VALUES (2, '0002', 'グループ2', #2012/09/07#, #2012/09/07#, 0);"
                sql_lst.Add(sql)
                sql = "INSERT INTO M_PRODUCT_GROUP VALUES (3, '0003', 'グループ3', #2012/09/07#, #2012/09/07#, 0);"
                sql_lst.Add(sql)
            End Try

            'テーブルT_SALES が無かったら作る
            Try
                sql = "SELECT * FROM T_SALES"
                ' T_SALES gets no seed rows; only its empty structure is queued.
                ma.ExecuteReader(sql)
                '値があった時は何もしない
            Catch
                '無かった時は新しく作る
                sql = vbLf & " CREATE TABLE" & vbLf & _
                      "   T_SALES" & vbLf & _
                      " ( SALES_ID INT PRIMARY KEY" & vbLf & _
                      "  ,SALES_DATE DATETIME" & vbLf & _
                      "  ,SUBTOTAL MONEY" & vbLf & _
                      "  ,TAX MONEY" & vbLf & _
                      "  ,ADJUST MONEY" & vbLf & _
                      "  ,TOTAL MONEY" & vbLf & _
                      "  ,DETAIL_CNT INT" & vbLf & _
                      "  ,CUSTOMER_ID INT" & vbLf & _
                      "  ,CUSTOMER_NAME TEXT(30)" & vbLf & _
                      "  ,CUSTOMER_TANTOU_NAME TEXT(20)" & vbLf & _
                      "  ,TANTOU_ID INT" & vbLf & _
                      "  ,[MEMO] MEMO" & vbLf & _
                      "  ,LST_ADD_DATE DATETIME" & vbLf & _
                      "  ,LST_UPD_DATE DATETIME" & vbLf & _
                      " );" & vbLf & " "
                sql_lst.Add(sql)
            End Try

            'テーブルT_SALES_DETAIL が無かったら作る
            Try
                sql = "SELECT * FROM T_SALES_DETAIL"
                ' The composite key on (SALES_ID, PRODUCT_NO) lets one sale hold many detail
                ' lines, with PRODUCT_NO unique only within that sale.
                ma.ExecuteReader(sql)
                '値があった時は何もしない
            Catch
                '無かった時は新しく作る
                sql = vbLf & " CREATE TABLE" & vbLf & _
                      "   T_SALES_DETAIL" & vbLf & _
                      " ( SALES_ID INT" & vbLf & _
                      "  ,PRODUCT_NO INT" & vbLf & _
                      "  ,PRODUCT_ID INT" & vbLf & _
                      "  ,PRODUCT_NAME TEXT(30)" & vbLf & _
                      "  ,PRODUCT_KANA TEXT(30)" & vbLf & _
                      "  ,AMOUNT INT" & vbLf & _
                      "  ,COST MONEY" & vbLf & _
                      "  ,PRICE MONEY" & vbLf & _
                      "  ,CONSTRAINT PrimaryKey PRIMARY KEY(SALES_ID, PRODUCT_NO)" & vbLf & _
                      " );" & vbLf & " "
                sql_lst.Add(sql)
            End Try

            'DBバージョン記録
            sql = vbLf & " UPDATE" & vbLf & _
                      "   M_INFO" & vbLf & _
                      " SET" & vbLf & _
                      "   DATABASE_VERSION = '1.10.0.0'" & vbLf & " "
            ' Queued unconditionally and last, so the version is stamped after every queued schema
            ' change, even when no change was queued.
            sql_lst.Add(sql)

            'クエリを順に実行する
            For Each sqlp As String In sql_lst
                ' Statements run one at a time in queue order with the same two flags each time.
                ma.ExecuteNonQuery(sqlp, True, False)
            Next

        End Sub

        ''' <summary>新しいデータベースへデータを移行する </summary>
        Private Sub updateFor2_0_0(ByVal dest_name As String)
            '確認メッセージを出す
            ShowCautionMessage()
            ' The caution message is shown before any file is touched.
            Try
                'サブを呼ぶ
                updateFor2_0_0Sub(dest_name)
            Catch ex As Exception
                ' ERROR_MSG receives a line break as its first argument and the fixed code
                ' "2000000" as its second.
                Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "2000000")
                MsgBox(msg, MsgBoxStyle.Information, TITLE)
                ' The flag is cleared right after this message has been shown for the failure.
                ShowErrorMessage = False
                ' DeleteTemp is given dest_name, not the timestamped temp path, which
                ' updateFor2_0_0Sub already removes itself when the copy fails.
                DeleteTemp(dest_name)
                ' A bare Throw passes the original exception and stack trace on to the caller.
                Throw
            End Try
        End Sub

        ''' <summary>新しいデータベースへデータを移行するサブ </summary>
        Private Sub updateFor2_0_0Sub(ByVal dest_name As String)
            ' The configured database file supplies the folder for the temp and backup files and
            ' is the file that gets backed up.
            Dim fi As New System.IO.FileInfo(Ini.Basic.DataBasePath)
            Dim ext_dir As String = fi.FullName
            Dim temp_dir As String
            ' First backup candidate is the same folder with "old_" before the file name, e.g.
            ' old_data.mdb for data.mdb.
            Dim old_dir As String = fi.DirectoryName & "\" & "old_" & fi.Name

            'テンプファイル名を作る
            temp_dir = fi.DirectoryName & "\" & Now.ToString("yyyyMMddHHmmssfff") & ".temp"
            ' Numbers the backup names tried after old_ is taken, starting at 1.
            Dim i As Integer = 1

            'テンプファイルが現在存在しているとき、10ミリ秒待って名前を作り直す
            While System.IO.File.Exists(temp_dir) = True
                ' Names carry millisecond precision, so sleeping 10 ms moves the clock past the
                ' millisecond that produced the colliding name before retrying.
                System.Threading.Thread.Sleep(10)
                temp_dir = fi.DirectoryName & "\" & Now.ToString("yyyyMMddHHmmssfff") & ".temp"
            End While


            'オリジナルから生成するテンプファイル
            System.IO.File.Copy(OldDataBase, temp_dir, True)

            'データをテンプファイルへコピーする
            Try
                'Dest データベースを開く
                Using da As New Fensavex.DB.MDBAssist(dest_name, "", "Admin", DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.ReadWrite)
                    'Temp データベースを開く
                    Using da2 As New Fensavex.DB.MDBAssist(temp_dir, "", "Admin", DataBasePassword, Fensavex.DB.MDBAssist.OpenMode.ReadWrite)
                        'コピーする
                        dataCopy1To2(da, da2)
                    End Using '開いていた元を閉じる
                End Using '開いていた先を閉じる
            Catch ex As Exception
                ' Both Using blocks have already closed their databases here, so the temp file can
                ' be deleted and no half-filled copy remains.
                If System.IO.File.Exists(temp_dir) Then
                    '生成した任意のテンプファイル削除する    
                    System.IO.File.Delete(temp_dir)
                End If
                '統一した場所で例外を投げにいく
                Throw
            End Try

            '元のデータベースをバックアップする（既にある名前は避ける）
            While System.IO.File.Exists(old_dir)
                ' Trace: if old_data.mdb and old1_data.mdb exist, the first pass tries old1 with i
                ' becoming 2, the second tries old2, and old2_data.mdb is used.
                old_dir = fi.DirectoryName & "\" & "old" & i.ToString() & "_" & fi.Name
                i += 1
            End While
            ' The file is copied, not moved, so the original stays at its path; the true flag
            ' matters only if the chosen name appears between the check and the copy.
            fi.CopyTo(old_dir, True)

            'テンプファイルを新しいデータベースに置き換える
            System.IO.File.Delete(dest_name)
            ' File.Move throws when the target exists, which is why dest_name is deleted first;
            ' the temp file was closed by the Using blocks, so it can be moved.
            System.IO.File.Move(temp_dir, dest_name)

        End Sub

    End Module
End Namespace
