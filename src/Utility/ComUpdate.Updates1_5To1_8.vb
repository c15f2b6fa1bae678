Imports Dsr.DB

Namespace Utility
    Partial Public Module ComUpdate

#Region "バージョン1.5.1.0"
        ''' <summary>
        ''' バージョン1.5.1.0への更新処理。
        ''' </summary>
        Private Sub updateFor1_5_1Sub(ByVal ma As MDBAssist)

            ' Sql is reused for every statement in this sub, so each assignment replaces the
            ' previous text.
            Dim Sql As String = ""
            Dim sqls As New List(Of String)

            'M_CUSTOMER_OTHERの作成。
            Sql = _
                vbLf & _
                " CREATE TABLE" & vbLf & _
                "   M_CUSTOMER_OTHER" & vbLf & _
                " ( [CUSTOMER_ID] INT PRIMARY KEY" & vbLf & _
                "  ,[MEMO1] MEMO" & vbLf & _
                "  ,[MEMO2] MEMO" & vbLf & _
                "  ,[MEMO3] MEMO" & vbLf & _
                "  ,[STAFF_LINK] MEMO" & vbLf & _
                "  ,[STAFF1_NAME] TEXT(200)" & vbLf & _
                "  ,[STAFF1_KANA] TEXT(200)" & vbLf & _
                "  ,[STAFF1_POST] TEXT(200)" & vbLf & _
                "  ,[STAFF1_UNIT] TEXT(200)" & vbLf & _
                "  ,[STAFF1_MAIL] TEXT(100)" & vbLf & _
                "  ,[STAFF2_NAME] TEXT(200)" & vbLf & _
                "  ,[STAFF2_KANA] TEXT(200)" & vbLf & _
                "  ,[STAFF2_POST] TEXT(200)" & vbLf & _
                "  ,[STAFF2_UNIT] TEXT(200)" & vbLf & _
                "  ,[STAFF2_MAIL] TEXT(100)" & vbLf & _
                "  ,[STAFF3_NAME] TEXT(200)" & vbLf & _
                "  ,[STAFF3_KANA] TEXT(200)" & vbLf & _
                "  ,[STAFF3_POST] TEXT(200)" & vbLf & _
                "  ,[STAFF3_UNIT] TEXT(200)" & vbLf & _
                "  ,[STAFF3_MAIL] TEXT(100)" & vbLf & _
                "  ,[SPECIAL_DAY1] DATETIME" & vbLf & _
                "  ,[SPECIAL_DAY1_MEMO] TEXT(50)" & vbLf & _
                "  ,[SPECIAL_DAY2] DATETIME" & vbLf & _
                "  ,[SPECIAL_DAY2_MEMO] TEXT(50)" & vbLf & _
                "  ,[SPECIAL_DAY3] DATETIME" & vbLf & _
                "  ,[SPECIAL_DAY3_MEMO] TEXT(50)" & vbLf & _
                " );" & vbLf & _
                " " & vbLf & _
                " "
            ' The table has to exist before the insert loop below copies rows into it; CUSTOMER_ID
            ' is its primary key.
            ma.ExecuteNonQuery(Sql, True, False)

            'データ取得。
            Sql = "SELECT * FROM M_CUSTOMER_DETAIL"
            ' Every M_CUSTOMER_DETAIL row is read into the list al before any insert runs, so the
            ' reader is fully consumed before the same MDBAssist starts writing.
            ma.ExecuteReader(Sql)
            Dim al As New List(Of Dictionary(Of String, Object))
            While ma.Read()
                Dim d As New Dictionary(Of String, Object)
                Dim key As String = ""
                ' Each column is read with the second argument as the fallback handed to the
                ' reader: -1 for the id and an empty string for the text columns.
                key = "CUSTOMER_ID" : d(key) = ma(key, -1)
                key = "MEMO1" : d(key) = ma(key, "")
                key = "MEMO2" : d(key) = ma(key, "")
                key = "MEMO3" : d(key) = ma(key, "")
                key = "STAFF_LINK" : d(key) = ma(key, "")
                key = "STAFF1_NAME" : d(key) = ma(key, "")
                ' The test is strictly greater-than, so a value of exactly 20 characters is kept
                ' whole, while a 25-character value keeps only its first 20. Name, kana and unit
                ' are cut to 20, post to 40, mail to 100, and the special-day memos to 10.
                If 20 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 20)
                End If
                key = "STAFF1_KANA" : d(key) = ma(key, "")
                If 20 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 20)
                End If
                key = "STAFF1_POST" : d(key) = ma(key, "")
                If 40 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 40)
                End If
                key = "STAFF1_UNIT" : d(key) = ma(key, "")
                If 20 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 20)
                End If
                key = "STAFF1_MAIL" : d(key) = ma(key, "")
                If 100 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 100)
                End If
                key = "STAFF2_NAME" : d(key) = ma(key, "")
                If 20 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 20)
                End If
                key = "STAFF2_KANA" : d(key) = ma(key, "")
                If 20 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 20)
                End If
                key = "STAFF2_POST" : d(key) = ma(key, "")
                If 40 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 40)
                End If
                key = "STAFF2_UNIT" : d(key) = ma(key, "")
                If 20 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 20)
                End If
                key = "STAFF2_MAIL" : d(key) = ma(key, "")
                If 100 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 100)
                End If
                key = "STAFF3_NAME" : d(key) = ma(key, "")
                If 20 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 20)
                End If
                key = "STAFF3_KANA" : d(key) = ma(key, "")
                If 20 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 20)
                End If
                key = "STAFF3_POST" : d(key) = ma(key, "")
                If 40 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 40)
                End If
                key = "STAFF3_UNIT" : d(key) = ma(key, "")
                If 20 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 20)
                End If
                key = "STAFF3_MAIL" : d(key) = ma(key, "")
                If 100 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 100)
                End If
                ' The three dates are copied with no fallback value and no length check, so the
                ' reader's value goes into M_CUSTOMER_OTHER unchanged.
                key = "SPECIAL_DAY1" : d(key) = ma(key)
                key = "SPECIAL_DAY2" : d(key) = ma(key)
                key = "SPECIAL_DAY3" : d(key) = ma(key)
                key = "SPECIAL_DAY1_MEMO" : d(key) = ma(key, "")
                If 10 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 10)
                End If
                key = "SPECIAL_DAY2_MEMO" : d(key) = ma(key, "")
                If 10 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 10)
                End If
                key = "SPECIAL_DAY3_MEMO" : d(key) = ma(key, "")
                If 10 < d(key).ToString().Length Then
                    d(key) = d(key).ToString().Substring(0, 10)
                End If
                al.Add(d)
            End While

            ' o holds the blank values written back over M_CUSTOMER_DETAIL after the copy: an
            ' empty string for text columns and DBNull.Value for dates. CUSTOMER_ID is not in it,
            ' so keys stay intact. The blanking uses the condition 0 <= CUSTOMER_ID, so rows with
            ' a negative id keep their old values.
            Dim o As New Dictionary(Of String, Object)
            o("MEMO1") = ""
            o("MEMO2") = ""
            o("MEMO3") = ""
            o("STAFF_LINK") = ""
            o("STAFF1_NAME") = ""
            o("STAFF1_KANA") = ""
            o("STAFF1_POST") = ""
            o("STAFF1_UNIT") = ""
            o("STAFF1_MAIL") = ""
            o("STAFF2_NAME") = ""
            o("STAFF2_KANA") = ""
            o("STAFF2_POST") = ""
            o("STAFF2_UNIT") = ""
            o("STAFF2_MAIL") = ""
            o("STAFF3_NAME") = ""
            o("STAFF3_KANA") = ""
            o("STAFF3_POST") = ""
            o("STAFF3_UNIT") = ""
            o("STAFF3_MAIL") = ""
            o("SPECIAL_DAY1") = DBNull.Value
            o("SPECIAL_DAY2") = DBNull.Value
            o("SPECIAL_DAY3") = DBNull.Value
            o("SPECIAL_DAY1_MEMO") = ""
            o("SPECIAL_DAY2_MEMO") = ""
            o("SPECIAL_DAY3_MEMO") = ""

            'M_CUSTOMER_OTHERへの振り分け。
            For Each x As Dictionary(Of String, Object) In al
                ' Each buffered row becomes one M_CUSTOMER_OTHER row with the same CUSTOMER_ID.
                ' Because that column is the primary key, two detail rows with the same id make
                ' the second insert throw, and the upgrade stops.
                ma.InsertData("M_CUSTOMER_OTHER", x, True, False)
            Next
            '振り分けした項目の削除。
            ma.UpdateData("M_CUSTOMER_DETAIL", o, "0 <= CUSTOMER_ID", True, False)

            'M_CUSTOMERに区分の追加。
            o.Clear()
            ' o is cleared and reused. The ISNULL condition sets CUSTOMER_TYPE to 0 only where it
            ' has no value, so existing types are left untouched.
            o("CUSTOMER_TYPE") = 0
            ma.UpdateData("M_CUSTOMER", o, "ISNULL(CUSTOMER_TYPE)", True, False)

            'バージョン番号更新。
            Sql = _
                vbCrLf & _
                " UPDATE" & vbCrLf & _
                "   M_INFO" & vbCrLf & _
                " SET" & vbCrLf & _
                "   DATABASE_VERSION = '1.5.1.0'" & vbCrLf & _
                " "

            ' The version stamp comes last, so it is written only if every earlier step ran
            ' without throwing. The UPDATE has no WHERE clause and applies to every M_INFO row.
            ma.ExecuteNonQuery(Sql, True, False)

            Exit Sub

        End Sub
#End Region

#Region "バージョン1.5.4.0"
        ''' <summary>
        ''' バージョン1.5.4.0への更新処理。
        ''' </summary>
        Private Sub updateFor1_5_4(ByVal dest_name As String)

            ' The caution is shown before the database is opened, so it appears even if opening
            ' fails.
            ShowCautionMessage()

            Try

                ' Exclusive mode keeps other connections off the file during the upgrade. Commit
                ' is reached only when the Sub returns normally; if it throws, control leaves the
                ' Using block without committing.
                Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive)
                    updateFor1_5_4Sub(ma)
                    ma.Commit()
                End Using

            Catch ex As Exception

                '判別可能なエラーだった場合にエラーメッセージを表示する。
                Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1050400")
                MsgBox(msg, MsgBoxStyle.Information, TITLE)
                'アプリケーション側で処理しなくて良いようにOFF。
                MySetting.ShowErrorMessage = False

                '空のDBを掃除。
                DeleteTemp(dest_name)

                ' Throw without an argument rethrows the original exception, so the caller still
                ' sees the upgrade fail after the message and the cleanup.
                Throw

            End Try

            Return

        End Sub

        ''' <summary>
        ''' バージョン1.5.4.0への更新処理。
        ''' </summary>
        Private Sub updateFor1_5_4Sub(ByVal ma As MDBAssist)

            ' Adds an empty M_CUSTOMER_OTHER row for every customer that has none, so each
            ' customer has a matching row there.
            Dim Sql As String = ""
            Dim sqls As New List(Of String)

            'M_CUSTOMER_OTHERへの振り分け。
            Sql = _
                 vbLf & _
                 " SELECT" & vbLf & _
                 "   CUSTOMER_ID" & vbLf & _
                 " FROM" & vbLf & _
                 "   M_CUSTOMER" & vbLf & _
                 " WHERE" & vbLf & _
                 "   NOT (" & vbLf & _
                 "     CUSTOMER_ID IN (" & vbLf & _
                 "       SELECT" & vbLf & _
                 "         MC.CUSTOMER_ID" & vbLf & _
                 "       FROM" & vbLf & _
                 "         M_CUSTOMER MC" & vbLf & _
                 "         INNER JOIN" & vbLf & _
                 "         M_CUSTOMER_OTHER MCO" & vbLf & _
                 "         ON MC.CUSTOMER_ID = MCO.CUSTOMER_ID" & vbLf & _
                 "     )" & vbLf & _
                 "   )" & vbLf & _
                 " "

            Dim al As New List(Of Dictionary(Of String, Object))

            ' The subquery lists customers that already have a M_CUSTOMER_OTHER row, and NOT IN
            ' keeps the rest. With customers 1, 2 and 3 and existing rows for 1 and 3, only 2 is
            ' returned.
            ma.ExecuteReader(Sql)
            While ma.Read()

                ' CLng turns the value into a Long; -1 is the fallback handed to the reader.
                Dim customer_id As Long = CLng(ma("CUSTOMER_ID", -1))

                Dim d As New Dictionary(Of String, Object)
                d("CUSTOMER_ID") = customer_id

                al.Add(d)

            End While

            ' Each new row carries only CUSTOMER_ID, so its other columns are left to the table's
            ' defaults. The reader has been drained into al before these inserts start.
            For Each x As Dictionary(Of String, Object) In al
                ma.InsertData("M_CUSTOMER_OTHER", x, True, False)
            Next

            'バージョン番号更新。
            Sql = _
                vbLf & _
                " UPDATE" & vbLf & _
                "   M_INFO" & vbLf & _
                " SET" & vbLf & _
                "   DATABASE_VERSION = '1.5.4.0'" & vbLf & _
                " "

            ' Written last, so a failed insert leaves the old version number in M_INFO.
            ma.ExecuteNonQuery(Sql, True, False)

            Exit Sub

        End Sub
#End Region

#Region "バージョン1.6.0.0"
        ''' <summary>
        ''' バージョン1.6.0.0への更新処理。
        ''' </summary>
        Private Sub updateFor1_6_0(ByVal dest_name As String)

            ShowCautionMessage()

            Try

                ' Same open, run and commit sequence as the other wrappers; the error code for
                ' this step is "1060000".
                Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive)
                    updateFor1_6_0Sub(ma)
                    ma.Commit()
                End Using

            Catch ex As Exception

                '判別可能なエラーだった場合にエラーメッセージを表示する。
                Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1060000")
                ' The message uses MsgBoxStyle.Information even though it reports a failure.
                MsgBox(msg, MsgBoxStyle.Information, TITLE)
                'アプリケーション側で処理しなくて良いようにOFF。
                MySetting.ShowErrorMessage = False

                '空のDBを掃除。
                DeleteTemp(dest_name)

                Throw

            End Try

            Return

        End Sub
        ''' <summary>
        ''' バージョン1.6.0.0への更新処理。
        ''' </summary>
        Private Sub updateFor1_6_0Sub(ByVal ma As MDBAssist)

            ' DDL is queued in sqls during the probes and run together later, so every probe sees
            ' the schema as it was before this sub began.
            Dim Sql As String = ""
            Dim sqls As New List(Of String)

            'T_SCHEDULEのフィールド追加。
            Try
                '項目が存在するかをチェック。
                Sql = "SELECT ALL_DAY_SETTING FROM T_SCHEDULE"
                ' This is an existence probe: selecting a missing column throws, and the Catch
                ' queues the ALTER that adds it. When the column exists, nothing is queued. The
                ' Catch takes any exception, so any other failure of this SELECT also queues the
                ' ALTER.
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_SCHEDULE" & vbLf & _
                    " ADD ALL_DAY_SETTING INT;"
                ' The statement is only queued here; it runs in the loop after all probes.
                sqls.Add(Sql)
            End Try
            Try
                '項目が存在するかをチェック。
                Sql = "SELECT TANTOU_ID FROM T_SCHEDULE"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_SCHEDULE" & vbLf & _
                    " ADD TANTOU_ID INT;"
                sqls.Add(Sql)
            End Try
            Try
                '項目が存在するかをチェック。
                Sql = "SELECT TANTOU_NAME FROM T_SCHEDULE"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_SCHEDULE" & vbLf & _
                    " ADD TANTOU_NAME TEXT(30);"
                sqls.Add(Sql)
            End Try
            Try
                '項目が存在するかをチェック。
                Sql = "SELECT CONTACT_TYPE_ID FROM T_SCHEDULE"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_SCHEDULE" & vbLf & _
                    " ADD CONTACT_TYPE_ID INT;"
                sqls.Add(Sql)
            End Try
            Try
                '項目が存在するかをチェック。
                Sql = "SELECT REGISTER_CONTACT FROM T_SCHEDULE"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_SCHEDULE" & vbLf & _
                    " ADD REGISTER_CONTACT INT;"
                sqls.Add(Sql)
            End Try
            Try
                '項目が存在するかをチェック。
                Sql = "SELECT REGISTERED_CONTACT_ID FROM T_SCHEDULE"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_SCHEDULE" & vbLf & _
                    " ADD REGISTERED_CONTACT_ID INT;"
                sqls.Add(Sql)
            End Try
            Try
                '項目が存在するかをチェック。
                Sql = "SELECT SHARE_TYPE FROM T_SCHEDULE"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_SCHEDULE" & vbLf & _
                    " ADD SHARE_TYPE INT;"
                sqls.Add(Sql)
            End Try
            Try
                '項目が存在するかをチェック。
                Sql = "SELECT TITLE FROM T_SCHEDULE"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_SCHEDULE" & vbLf & _
                    " ADD TITLE TEXT(255);"
                sqls.Add(Sql)
            End Try

            '不要なデータ削除。
            Try
                ' The DELETE is queued whenever this SELECT runs without an error, whether or not
                ' any row matches. If the SELECT throws, the empty Catch skips the delete and the
                ' upgrade goes on.
                Sql = "SELECT CUSTOMER_ID FROM M_CUSTOMER WHERE [TEL]='000-0000-0000'"
                ma.ExecuteReader(Sql)
                Sql = _
                    vbLf & _
                    " DELETE FROM M_CUSTOMER" & vbLf & _
                    " WHERE TEL='000-0000-0000';"
                sqls.Add(Sql)
            Catch
            End Try

            'T_SCHEDULEのデフォルト値追加。
            Sql = _
                vbLf & _
                " UPDATE T_SCHEDULE" & vbLf & _
                " SET " & vbLf & _
                "  [ALL_DAY_SETTING] = 0" & vbLf & _
                " ,[TANTOU_ID] = -1" & vbLf & _
                " ,[TANTOU_NAME] = ''" & vbLf & _
                " ,[CONTACT_TYPE_ID] = -1" & vbLf & _
                " ,[REGISTER_CONTACT] = 0" & vbLf & _
                " ,[REGISTERED_CONTACT_ID] = -1" & vbLf & _
                " ,[SHARE_TYPE] = -1" & vbLf & _
                " ,[TITLE] = ''" & vbLf & _
                " "
            ' This UPDATE has no WHERE clause, so it resets these columns on every T_SCHEDULE row,
            ' including rows that already had values. It is queued after the ALTERs so the columns
            ' exist when it runs. TITLE is refilled from DETAIL further down.
            sqls.Add(Sql)

            'M_HOLIDAY追加。
            Try
                Sql = "SELECT * FROM M_HOLIDAY"
                ma.ExecuteReader(Sql)
            Catch
                ' M_HOLIDAY is created only when the probe SELECT fails. It is keyed by an integer
                ' HOLIDAY_DATE.
                Sql = _
                vbLf & _
                " CREATE TABLE" & vbLf & _
                "   M_HOLIDAY" & vbLf & _
                " ( HOLIDAY_DATE INT PRIMARY KEY" & vbLf & _
                "  ,HOLIDAY_NAME TEXT (20)" & vbLf & _
                "  ,HOLIDAY_TYPE INT" & vbLf & _
                "  ,LST_ADD_DATE DATETIME" & vbLf & _
                "  ,LST_UPD_DATE DATETIME" & vbLf & _
                " );" & vbLf & _
                " "
                sqls.Add(Sql)
            End Try

            ' Statements run in the order they were queued: column additions, the delete, the
            ' default values, then the new table. The defaults rely on the columns added before
            ' them.
            For Each s As String In sqls
                ma.ExecuteNonQuery(s, True, False)
            Next
            ' The list is emptied so it can hold the per-row title updates, which are paired by
            ' index with the parameter dictionaries in als.
            sqls.Clear()

            Dim als As List(Of Dictionary(Of String, Object)) =
                New List(Of Dictionary(Of String, Object))
            'T_SCHEDULEにタイトルを追加。
            Sql = "SELECT * FROM T_SCHEDULE"
            ' A title is built from DETAIL: trim it, keep the text before the first line feed,
            ' then cut it to 20 characters. "  Meeting with supplier about price" followed by a
            ' second line becomes "Meeting with supplier about price" (33 characters), then
            ' "Meeting with supplie".
            ma.ExecuteReader(Sql)
            While ma.Read()
                Dim ti As String =
                    CStr(ma("DETAIL", ""))
                ti = ti.Trim()
                ' Empty or whitespace-only details add no update, so those rows keep the blank
                ' TITLE set by the defaults.
                If String.IsNullOrEmpty(ti) Then
                    Continue While
                End If
                If ti.Contains(vbLf) Then
                    ti = ti.Split(CChar(vbLf))(0)
                End If
                If 20 < ti.Length() Then
                    ti = ti.Substring(0, 20)
                End If
                Sql = _
                    "UPDATE T_SCHEDULE SET TITLE = @up_TITLE WHERE SCHEDULE_ID = @wh_SCHEDULE_ID"
                ' The same parameterized text is added once per row, so sqls(i) always belongs
                ' with als(i); both lists grow together.
                sqls.Add(Sql)
                Dim di As Dictionary(Of String, Object) =
                    New Dictionary(Of String, Object)
                di("@up_TITLE") = ti
                ' -1 is the fallback handed to the reader for the id.
                di("@wh_SCHEDULE_ID") = ma("SCHEDULE_ID", -1)
                als.Add(di)
            End While

            ' The updates run only after the reader loop has finished, so the reader and the
            ' writes never overlap.
            For i = 0 To sqls.Count() - 1
                ma.ExecuteNonQuery(sqls(i), als(i), True, False)
            Next

            'バージョン番号更新。
            Sql = _
                vbLf & _
                " UPDATE" & vbLf & _
                "   M_INFO" & vbLf & _
                " SET" & vbLf & _
                "   DATABASE_VERSION = '1.6.0.0'" & vbLf & _
                " "

            ma.ExecuteNonQuery(Sql, True, False)

            Exit Sub

        End Sub

#End Region

#Region "バージョン 1.6.1.0"
        ''' <summary>
        ''' バージョン1.6.1.0への更新処理。
        ''' </summary>
        Private Sub updateFor1_6_1(ByVal dest_name As String)

            ShowCautionMessage()

            Try

                ' Same wrapper pattern; its error code is "1060100".
                Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive)
                    updateFor1_6_1Sub(ma)
                    ma.Commit()
                End Using

            Catch ex As Exception

                '判別可能なエラーだった場合にエラーメッセージを表示する。
                Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1060100")
                MsgBox(msg, MsgBoxStyle.Information, TITLE)
                'アプリケーション側で処理しなくて良いようにOFF。
                MySetting.ShowErrorMessage = False

                '空のDBを掃除。
                DeleteTemp(dest_name)

                Throw

            End Try

            Return

        End Sub
        ''' <summary>
        ''' バージョン1.6.1.0への更新処理。
        ''' </summary>
        Private Sub updateFor1_6_1Sub(ByVal ma As MDBAssist)

            Dim Sql As String = ""
            ' The same probe-and-queue approach is used for T_CONTACT, M_CONTACT_FOLDER and
            ' M_SYSTEM.
            Dim sqls As New List(Of String)

            'T_CONTACTのフィールド追加。
            Try
                Sql = "SELECT CONTACT_FOLDER_ID FROM T_CONTACT"
                ' A throw here means CONTACT_FOLDER_ID is absent, and the Catch queues the ALTER
                ' that adds it.
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_CONTACT" & vbLf & _
                    " ADD CONTACT_FOLDER_ID INT ;"
                sqls.Add(Sql)
            End Try
            Try
                Sql = "SELECT STAFF_NAME FROM T_CONTACT"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                    vbLf & _
                    " ALTER TABLE T_CONTACT" & vbLf & _
                    " ADD STAFF_NAME TEXT(50);"
                sqls.Add(Sql)
            End Try
            'T_CONTACTのデフォルト値追加。
            Sql = _
                vbLf & _
                " UPDATE T_CONTACT" & vbLf & _
                " SET " & vbLf & _
                "  CONTACT_FOLDER_ID = -1" & vbLf & _
                " "
            ' This sets CONTACT_FOLDER_ID to -1 on every contact. It is queued after the ALTER
            ' that may create the column. The UPDATE near the end of this sub overwrites it with
            ' CONTACT_TYPE_ID.
            sqls.Add(Sql)
            'M_CONTACT_FOLDER追加。
            Try
                Sql = "SELECT * FROM M_CONTACT_FOLDER"
                ma.ExecuteReader(Sql)
            Catch
                ' M_CONTACT_FOLDER is created only when the probe fails. Its code column holds at
                ' most 6 characters.
                Sql = _
                vbLf & _
                " CREATE TABLE" & vbLf & _
                "   M_CONTACT_FOLDER" & vbLf & _
                " ( CONTACT_FOLDER_ID INT PRIMARY KEY" & vbLf & _
                "  ,CONTACT_FOLDER_CODE TEXT (6)" & vbLf & _
                "  ,CONTACT_FOLDER_NAME TEXT (20)" & vbLf & _
                "  ,SHARE_TYPE INT" & vbLf & _
                "  ,LST_ADD_DATE DATETIME" & vbLf & _
                "  ,LST_UPD_DATE DATETIME" & vbLf & _
                " );" & vbLf & _
                " "
                sqls.Add(Sql)
            End Try
            Try
                ' M_SYSTEM gets three columns, each added only when its probe SELECT throws.
                Sql = "SELECT CONTACT_HEADER FROM M_SYSTEM"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                  vbLf & _
                  " ALTER TABLE M_SYSTEM" & vbLf & _
                  " ADD CONTACT_HEADER MEMO;"
                sqls.Add(Sql)
            End Try
            Try
                Sql = "SELECT LIST_ITEM FROM M_SYSTEM"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                  vbLf & _
                  " ALTER TABLE M_SYSTEM" & vbLf & _
                  " ADD LIST_ITEM MEMO;"
                sqls.Add(Sql)
            End Try
            Try
                Sql = "SELECT LAST_SORT FROM M_SYSTEM"
                ma.ExecuteReader(Sql)
            Catch
                Sql = _
                  vbLf & _
                  " ALTER TABLE M_SYSTEM" & vbLf & _
                  " ADD LAST_SORT TEXT(50);"
                sqls.Add(Sql)
            End Try

            ' The queued DDL has to run before the STAFF_NAME fill below, since that fill writes
            ' into the new column.
            For Each s As String In sqls
                ma.ExecuteNonQuery(s, True, False)
            Next
            sqls.Clear()

            Dim cusName As String
            'コンタクトに担当者を追加。
            Sql = _
                "SELECT TC.CUSTOMER_ID, MC.CUSTOMER_NAME " &
                "FROM T_CONTACT TC INNER JOIN M_CUSTOMER MC" &
                " ON TC.CUSTOMER_ID = MC.CUSTOMER_ID"
            ' The inner join yields one row per contact whose customer exists in M_CUSTOMER.
            ' Contacts without a matching customer get no update. A customer with three contacts
            ' produces three identical updates that all set STAFF_NAME to that customer's name.
            ma.ExecuteReader(Sql)
            sqls.Clear()
            Dim prms As New List(Of Dictionary(Of String, Object))
            While ma.Read()
                cusName = CStr(ma("CUSTOMER_NAME", ""))
                Sql = _
                    "UPDATE T_CONTACT SET STAFF_NAME = @up_STAFF_NAME" & _
                    " WHERE CUSTOMER_ID = @wh_CUSTOMER_ID"
                sqls.Add(Sql)
                Dim dp As New Dictionary(Of String, Object)
                dp("@up_STAFF_NAME") = cusName
                ' The fallback here is 0, while the other id reads in this file use -1.
                dp("@wh_CUSTOMER_ID") = ma("CUSTOMER_ID", 0)
                prms.Add(dp)
            End While
            For i = 0 To sqls.Count() - 1
                ma.ExecuteNonQuery(sqls(i), prms(i), True, False)
            Next

            'M_CONTACT_FOLDERデータがなければ挿入する。
            Sql = "SELECT * FROM M_CONTACT_FOLDER"
            ' Seeding happens only when M_CONTACT_FOLDER has no rows at all, so running this step
            ' on a table that already has folders adds no duplicates.
            ma.ExecuteReader(Sql)
            Dim cns As Integer
            ' This Read only tests for a first row. The next ExecuteReader replaces this reader
            ' before any value is read from it.
            If Not ma.Read() Then 'M_CONTACT_FOLDERデータがなかった場合。
                Sql = "SELECT * FROM M_CONTACT_TYPE"
                ma.ExecuteReader(Sql)
                sqls.Clear()
                Dim als As New List(Of Dictionary(Of String, Object))
                While ma.Read()
                    Dim din As New Dictionary(Of String, Object)
                    ' Each contact type becomes a folder with the same id and name. Its code is
                    ' formatted with "00": code 3 becomes "03", 12 stays "12", and 123 stays
                    ' "123", because the format pads but never shortens. CInt throws on a code
                    ' that is not numeric, which aborts the upgrade.
                    din("CONTACT_FOLDER_ID") = ma("CONTACT_TYPE_ID")
                    cns = CInt(ma("CONTACT_TYPE_CODE"))
                    din("CONTACT_FOLDER_CODE") = cns.ToString("00")
                    din("CONTACT_FOLDER_NAME") = ma("CONTACT_TYPE_NAME")
                    ' New folders get SHARE_TYPE -1.
                    din("SHARE_TYPE") = -1
                    als.Add(din)
                End While
                ' The inserts run after the reader loop has completed.
                For Each di In als
                    ma.InsertData("M_CONTACT_FOLDER", di, True, False)
                Next
            End If

            'T_CONTACTのCONTACT_FOLDER_IDを設定。
            Sql = "UPDATE T_CONTACT SET CONTACT_FOLDER_ID = CONTACT_TYPE_ID"
            ' The seeded folders reuse the contact-type ids, so copying CONTACT_TYPE_ID points
            ' each contact at its matching folder. The copy runs even when the folder table was
            ' already filled and no seeding took place.
            ma.ExecuteNonQuery(Sql, True, False)

            'バージョン番号更新。
            Sql = _
                vbLf & _
                " UPDATE" & vbLf & _
                "   M_INFO" & vbLf & _
                " SET" & vbLf & _
                "   DATABASE_VERSION = '1.6.1.0'" & vbLf & _
                " "

            ' Written last, after the folder mapping, so the version changes only once the whole
            ' step has succeeded.
            ma.ExecuteNonQuery(Sql, True, False)

            Exit Sub

        End Sub
#End Region

#Region "バージョン1.8.0.0"
        ''' <summary>
        ''' バージョン1.8.0.0への更新処理。
        ''' </summary>
        Private Sub updateFor1_8_0(ByVal dest_name As String)

            ShowCautionMessage()

            Try

                Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Exclusive)
                    updateFor1_8_0Sub(ma)
                    ma.Commit()
                End Using

            Catch ex As Exception

                '判別可能なエラーだった場合にエラーメッセージを表示する。
                Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1080000")
                MsgBox(msg, MsgBoxStyle.Information, TITLE)
                'アプリケーション側で処理しなくて良いようにOFF。
                MySetting.ShowErrorMessage = False

                '空のDBを掃除。
                DeleteTemp(dest_name)

                Throw

            End Try

            Return

        End Sub

#End Region

    End Module

End Namespace
