Imports System.Data
Imports System.Windows.Forms
Imports Fensavex
Imports Fensavex.DB
Imports Fensavex.File
Imports Fensavex.Log

Namespace Utility
Partial Public Module ComUpdate

#Region "定数"
    '============================================================================
    ' Const
    '============================================================================
#End Region

#Region "1.7.0.0->1.8.0.0"
    ''' <summary>
    ''' Converts enabled T_ALERM rows into recurring T_EVENT rows, carries each alarm day's STATUS
    ''' from T_ALERM_DAY into per-occurrence T_EVENT_DATA rows, and stamps the version as 1.8.0.0.
    ''' It works on the caller's connection and does not commit.
    ''' </summary>
    Private Sub updateFor1_8_0Sub(ByVal ma As MDBAssist)
        Dim sql As String = ""
        Dim createListC As New List(Of String)

        ' T_EVENTテーブルが存在しない場合は、作成する
        Try
            sql = "SELECT * FROM T_EVENT"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            ' テーブルの作成
            sql = vbCrLf & _
            " CREATE TABLE" & vbCrLf & _
            "   T_EVENT" & vbCrLf & _
            " ( EVENT_ID INT PRIMARY KEY" & vbCrLf & _
            "  ,CUSTOMER_ID INT" & vbCrLf & _
            "  ,TITLE TEXT (50)" & vbCrLf & _
            "  ,SDATE DATETIME" & vbCrLf & _
            "  ,REPEAT_MODE INT" & vbCrLf & _
            "  ,REPEAT_END_DATE DATETIME" & vbCrLf & _
            "  ,IRREGULAR MEMO" & vbCrLf & _
            "  ,DETAIL MEMO" & vbCrLf & _
            "  ,LST_ADD_DATE DATETIME" & vbCrLf & _
            "  ,LST_UPD_DATE DATETIME" & vbCrLf & _
            " );" & vbCrLf & _
            " "
            createListC.Add(sql)
        End Try

        ' T_EVENT_DATAテーブルが存在しない場合は、作成する

        Try
            sql = "SELECT * FROM T_EVENT_DATA"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            ' テーブルの作成
            sql = vbCrLf & _
            " CREATE TABLE" & vbCrLf & _
            "   T_EVENT_DATA" & vbCrLf & _
            " ( EVENT_ID INT" & vbCrLf & _
            "  ,SDATE DATETIME" & vbCrLf & _
            "  ,IRREGULAR_MEMO TEXT (50)" & vbCrLf & _
            "  ,STATUS INT" & vbCrLf & _
            "  ,LST_ADD_DATE DATETIME" & vbCrLf & _
            "  ,LST_UPD_DATE DATETIME" & vbCrLf & _
            "  ,CONSTRAINT PrimaryKey PRIMARY KEY(EVENT_ID, SDATE));" & vbCrLf & _
            " "
            createListC.Add(sql)
        End Try

        ' Both CREATE statements run before any inserts so that the T_EVENT and T_EVENT_DATA
        ' inserts further down have a target table.
        For Each sq As String In createListC
            ma.ExecuteNonQuery(sq, True, False)
        Next

        ' T_ALERMテーブルからデータの取得
        sql = "SELECT * FROM T_ALERM WHERE ENABLED = 1"
        ma.ExecuteReader(sql)

        ' Running EVENT_ID counter shared by all alarms; it advances only when an event row is
        ' actually queued, so skipped month/day items leave no gaps in the IDs, which start at 1.
        Dim number As Long = 1
        Dim insertListC As New List(Of Dictionary(Of String, Object))

        ' アラームIDと月をキーにしたイベントのマップを作成する
        Dim mapOfEvent As New Dictionary(Of String, Long)
        ' Maps "EventId-yyyyMMdd" to the STATUS copied from T_ALERM_DAY, filled in the second pass
        ' and consumed when T_EVENT_DATA rows are built.
        Dim mapOfAlermByEvent As New Dictionary(Of String, Long)

        While ma.Read()       'データを取得

            Dim AlermID As Long = CLng(ma("ALERM_ID", -1))
            Dim CustomerID As Long = CLng(ma("CUSTOMER_ID", -1))

            Dim AlermNo As Long = CLng(ma("ALERM_NO", -1))

            Dim StartDate As String = CStr(ma("START_DATE", ""))
            Dim EndDate As String = CStr(ma("END_DATE", ""))
            Dim Detail As String = CStr(ma("DETAIL", ""))

            ' A null REPEAT_YEAR defaults to 1, which becomes a 12-month repeat interval.
            Dim RepeatYear As Integer = CInt(ma("REPEAT_YEAR", 1))
            Dim RepeatMMDD As String = CStr(ma("REPEAT_MMDD", ""))

            ' DETAIL and REPEAT_MMDD are parallel comma lists paired by index, and each pair
            ' yields one event. For example, DETAIL "A,B" with REPEAT_MMDD "0301,0915" gives two
            ' events titled A and B, on 1 March and 15 September.
            Dim detailArray As String() = Detail.Split(",")
            Dim mmddArray As String() = RepeatMMDD.Split(",")

            ' データの設定
            Dim detailS As String
            Dim mmddS As String
            For i As Integer = 0 To detailArray.Length - 1
                detailS = detailArray(i)
                mmddS = mmddArray(i)
                'フォーマットの設定

                Dim sdateS As String = Format.ToShortDateString(StartDate)

                ' The month and day are placed in the start year and moved forward up to two years
                ' until they are not before the start. Example: start 2015/06/10 and "0301" give
                ' 2015/03/01, which becomes 2016/03/01.
                ' A month and day that do not exist in that year, such as 0229, go to the next year
                ' within the same two that has them.
                Dim fmtYear As Integer = CDate(sdateS).Year
                Dim fmtDate As String = String.Format("{0}/{1}/{2}", fmtYear, mmddS.Substring(0, 2), mmddS.Substring(2, 2))
                Do While Not IsDate(fmtDate) AndAlso fmtYear < CDate(sdateS).Year + 2
                    fmtYear += 1
                    fmtDate = String.Format("{0}/{1}/{2}", fmtYear, mmddS.Substring(0, 2), mmddS.Substring(2, 2))
                Loop
                ' Items whose month and day never form a valid date up to two years after the
                ' start year, such as "1332", are dropped without using an event number.
                If Not IsDate(fmtDate) Then
                    Continue For
                End If

                If CDate(fmtDate) < CDate(sdateS) Then
                    fmtDate = CDate(fmtDate).AddYears(1).ToString("yyyy/MM/dd")
                    If CDate(fmtDate) < CDate(sdateS) Then
                        fmtDate = CDate(fmtDate).AddYears(1).ToString("yyyy/MM/dd")
                        If CDate(fmtDate) < CDate(sdateS) Then

                            Continue For
                        End If
                    End If
                End If
                ' データの設定
                Dim values As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
                values("EVENT_ID") = number
                values("CUSTOMER_ID") = CustomerID
                values("TITLE") = detailS
                values("SDATE") = CDate(fmtDate)
                ' Converts the yearly repeat into months for REPEAT_MODE, so REPEAT_YEAR 2 is
                ' stored as 24. The third pass steps through occurrences by this many months.
                values("REPEAT_MODE") = (RepeatYear * 12)
                values("REPEAT_END_DATE") = Format.ToShortDateString(EndDate)
                values("IRREGULAR") = ""
                values("DETAIL") = detailS
                ' Formatting Now as a long date and parsing it back keeps only the date, so the
                ' stored timestamp is midnight of today.
                values("LST_ADD_DATE") = CDate(Now.ToLongDateString())
                values("LST_UPD_DATE") = CDate(Now.ToLongDateString())

                insertListC.Add(values)

                ' Key is alarm ID plus the two-digit month, for example alarm 7 with "0301" gives
                ' "7-03". The second pass uses it to find which new event a T_ALERM_DAY row
                ' belongs to. A later item of the same alarm in the same month overwrites the
                ' earlier entry.
                mapOfEvent(AlermID.ToString() & "-" & mmddS.Substring(0, 2)) = number

                number += 1
            Next
        End While

        For Each values As Dictionary(Of String, Object) In insertListC
            ' データの設定
            ma.InsertData("T_EVENT", values, True, False)
        Next


        ' The list is reused to collect T_EVENT_DATA rows once the T_EVENT inserts are done.
        insertListC.Clear()

        sql = "SELECT  *  FROM  T_ALERM_DAY"
        ma.ExecuteReader(sql)

        While ma.Read()       'データを取得

            Dim AlermID As Long = CLng(ma("ALERM_ID", -1))
            Dim SDATE As String = CStr(ma("SDATE", ""))

            ' Takes characters 5 and 6 of SDATE as the month, which matches a yyyyMMdd value. For
            ' example "20160301" gives "03", so alarm 7 resolves through key "7-03".
            Dim mm As String = SDATE.Substring(4, 2)

            Dim MapKeyM As String = AlermID.ToString() & "-" & mm

            If mapOfEvent.ContainsKey(MapKeyM) Then
                Dim EventId As Long = mapOfEvent(MapKeyM)
                ' SDATE is kept as stored, so this key only matches the occurrence keys built
                ' later if SDATE is exactly yyyyMMdd.
                Dim mapKeyA As String = String.Format("{0}-{1}", EventId, SDATE)
                mapOfAlermByEvent(mapKeyA) = CLng(ma("STATUS", 0))
            End If

        End While

        ' Reads every T_EVENT row, including the ones just inserted, and expands each repeating
        ' event into one T_EVENT_DATA row per occurrence.
        sql = "SELECT * FROM T_EVENT"
        ma.ExecuteReader(sql)

        ' T_EVENTテーブルからデータの取得
        While ma.Read()       'データを取得
            Dim EventId As Long = CLng(ma("EVENT_ID", -1))
            Dim sd As DateTime = CDate(ma("SDATE", Now))
            Dim repeatMode As Long = CLng(ma("REPEAT_MODE", 0))
            Dim repeatend As DateTime = CDate(ma("REPEAT_END_DATE", Now))
            ' REPEAT_MODE 0 produces no occurrence rows. Any negative value matches neither case
            ' and is skipped as well.
            Select Case repeatMode
                Case 0
                    Continue While
                Case Is > 0
                    ' Emits occurrences from SDATE through REPEAT_END_DATE inclusive. For example,
                    ' start 2016/03/01, end 2018/12/31 and mode 12 give 2016/03/01, 2017/03/01 and
                    ' 2018/03/01; the next date, 2019/03/01, ends the loop.
                    Do While sd <= repeatend

                        Dim key As String = String.Format("{0}-{1}", EventId, sd.ToString("yyyyMMdd"))
                        Dim saveData As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

                        saveData("EVENT_ID") = EventId
                        saveData("SDATE") = sd
                        saveData("IRREGULAR_MEMO") = ""
                        saveData("EVENT_ID") = EventId
                        saveData("LST_ADD_DATE") = CDate(Now.ToLongDateString)
                        saveData("LST_UPD_DATE") = CDate(Now.ToLongDateString)
                        ' An occurrence takes the STATUS recorded on the matching alarm day. If
                        ' none was recorded, it defaults to 1.
                        If mapOfAlermByEvent.ContainsKey(key) Then
                            saveData("STATUS") = mapOfAlermByEvent(key)
                        Else
                            saveData("STATUS") = 1
                        End If

                        insertListC.Add(saveData)
                        sd = sd.AddMonths(CInt(repeatMode))
                    Loop
            End Select
        End While

        For Each values As Dictionary(Of String, Object) In insertListC
            ' データの設定
            ma.InsertData("T_EVENT_DATA", values, True, False)
        Next


        sql = vbLf & _
        " UPDATE" & vbLf & _
        "   M_INFO" & vbLf & _
        " SET" & vbLf & _
        "   DATABASE_VERSION = '1.8.0.0'" & vbLf & _
        " "

        ma.ExecuteNonQuery(sql, True, False)

        ' Forces a collection after building the potentially large in-memory insert lists.
        GC.Collect()
    End Sub

#End Region

#Region "1.8.2.0->1.9.0.0"
    Private Sub updateFor1_9_0(ByVal dest_name As String)

        ShowCautionMessage()

        Try
            Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Transaction)
                updateFor1_9_0Sub(ma)
                ma.Commit()
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1090000")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            MySetting.ShowErrorMessage = False
            Throw
        End Try
    End Sub
    ''' <summary>データベースを1.9.0.0に更新する</summary>
    Private Sub updateFor1_9_0Sub(ByVal ma As MDBAssist)
        ' Adds the new columns and tables, seeds official types, moves customer special dates and
        ' staff into the new tables, rewrites the system list layout, and stamps the version as
        ' 1.9.0.0.
        Dim sql As String = ""

        Dim contactListC As New List(Of String)

        Dim insertDataC As New List(Of Dictionary(Of String, Object))

        Dim isExistsOther As Boolean

        ' Column existence is probed by selecting that single column; an exception queues an ALTER
        ' TABLE ADD for it.
        Try
            sql = "SELECT CUSTOMER_RYAKU2 FROM M_CUSTOMER"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = vbLf & _
            " ALTER TABLE M_CUSTOMER" & vbLf & _
            " ADD CUSTOMER_RYAKU2 TEXT(30) ;"
            contactListC.Add(sql)
        End Try

        Try
            sql = "SELECT SPECIAL_ITEM FROM M_SYSTEM"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = vbLf & _
            " ALTER TABLE M_SYSTEM" & vbLf & _
            " ADD SPECIAL_ITEM MEMO ;"
            contactListC.Add(sql)
        End Try

        Try
            sql = "SELECT LAST_DAY FROM T_EVENT"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = vbLf & _
            " ALTER TABLE T_EVENT" & vbLf & _
            " ADD LAST_DAY INT ;"
            contactListC.Add(sql)
        End Try

        Try
            sql = "SELECT CALL_RANGE FROM T_EVENT"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = vbLf & _
            " ALTER TABLE T_EVENT" & vbLf & _
            " ADD CALL_RANGE INT ;"
            contactListC.Add(sql)
        End Try

        ' Queued after the ALTERs so both columns exist by the time it runs. It resets LAST_DAY
        ' and CALL_RANGE on every event on every run, whether or not the columns were just added.
        sql = vbLf & _
        " UPDATE T_EVENT SET" & vbLf & _
        "  LAST_DAY = 0" & vbLf & _
        " ,CALL_RANGE = -1" & vbLf & _
        " ;"
        contactListC.Add(sql)

        Try
            sql = "SELECT * FROM M_CUSTOMER_SPECIAL"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = vbLf & _
            " CREATE TABLE" & vbLf & _
            "   M_CUSTOMER_SPECIAL" & vbLf & _
            " ( CUSTOMER_ID INT PRIMARY KEY" & vbLf & _
            "  ,SPECIAL_DAY1 DATETIME" & vbLf & _
            "  ,SPECIAL_DAY2 DATETIME" & vbLf & _
            "  ,SPECIAL_DAY3 DATETIME" & vbLf & _
            "  ,SPECIAL_TEXT1 TEXT(50)" & vbLf & _
            "  ,SPECIAL_TEXT2 TEXT(50)" & vbLf & _
            "  ,SPECIAL_TEXT3 TEXT(50)" & vbLf & _
            "  ,SPECIAL_TEXT4 TEXT(50)" & vbLf & _
            "  ,SPECIAL_TEXT5 TEXT(50)" & vbLf & _
            " );" & vbLf & _
            " "
            contactListC.Add(sql)
        End Try

        Try
            sql = "SELECT * FROM M_CUSTOMER_OFFICIAL"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            sql = vbLf & _
            " CREATE TABLE" & vbLf & _
            "   M_CUSTOMER_OFFICIAL" & vbLf & _
            " ( CUSTOMER_ID INT" & vbLf & _
            "  ,OFFICIAL_ID INT" & vbLf & _
            "  ,OFFICIAL_NO INT" & vbLf & _
            "  ,OFFICIAL_CODE TEXT(10)" & vbLf & _
            "  ,OFFICIAL_TYPE_ID INT" & vbLf & _
            "  ,OFFICIAL_NAME TEXT(50)" & vbLf & _
            "  ,OFFICIAL_KANA TEXT(50)" & vbLf & _
            "  ,OFFICIAL_TEL  TEXT(15)" & vbLf & _
            "  ,OFFICIAL_MAIL TEXT(100)" & vbLf & _
            "  ,OFFICIAL_COMPANY_NAME TEXT(50)" & vbLf & _
            "  ,OFFICIAL_UNIT TEXT(200)" & vbLf & _
            "  ,OFFICIAL_POST TEXT(200)" & vbLf & _
            "  ,OFFICIAL_MEMO TEXT(200)" & vbLf & _
            "  ,CONSTRAINT PrimaryKey PRIMARY KEY(CUSTOMER_ID, OFFICIAL_ID)" & vbLf & _
            " );" & vbLf & _
            " "
            contactListC.Add(sql)
        End Try


        ' M_OFFICIAL_TYPEテーブルが存在しない場合は、作成する
        isExistsOther = False
        Try
            sql = "SELECT * FROM M_OFFICIAL_TYPE"
            ma.ExecuteReader(sql)
        Catch ex As Exception
            ' The flag is True exactly when M_OFFICIAL_TYPE had to be created. It gates the
            ' staff-to-official migration below, so staff are copied only on the run that creates
            ' the type table.
            isExistsOther = True
            ' テーブルの作成
            sql = vbLf & _
            " CREATE TABLE" & vbLf & _
            "   M_OFFICIAL_TYPE" & vbLf & _
            " ( OFFICIAL_TYPE_ID AUTOINCREMENT PRIMARY KEY" & vbLf & _
            "  ,OFFICIAL_TYPE_CODE TEXT(20)" & vbLf & _
            "  ,OFFICIAL_TYPE_NAME TEXT(50)" & vbLf & _
            "  ,LST_ADD_DATE DATETIME" & vbLf & _
            "  ,LST_UPD_DATE DATETIME" & vbLf & _
            " );" & vbLf & _
            " "
            contactListC.Add(sql)
            ' Seeds the three default official types with codes 0001 to 0003. Their IDs come from
            ' the AUTOINCREMENT column.
            sql = " " & vbLf & _
            " INSERT INTO" & vbLf & _
            " M_OFFICIAL_TYPE" & vbLf & _
            " ( OFFICIAL_TYPE_CODE" & vbLf & _
            "  ,OFFICIAL_TYPE_NAME" & vbLf & _
            "  ,LST_ADD_DATE" & vbLf & _
            "  ,LST_UPD_DATE" & vbLf & _
            " ) VALUES (" & vbLf & _
            "   '" & "0001" & "'" & vbLf & _
            "  ,'" & "社員" & "'" & vbLf & _
            "  ,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'" & vbLf & _
            "  ,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'" & vbLf & _
            " );" & vbLf & _
            " "
            contactListC.Add(sql)
            sql = " " & vbLf & _
            " INSERT INTO" & vbLf & _
            " M_OFFICIAL_TYPE" & vbLf & _
            " ( OFFICIAL_TYPE_CODE" & vbLf & _
            "  ,OFFICIAL_TYPE_NAME" & vbLf & _
            "  ,LST_ADD_DATE" & vbLf & _
            "  ,LST_UPD_DATE" & vbLf & _
            " ) VALUES (" & vbLf & _
            "   '" & "0002" & "'" & vbLf & _
            "  ,'" & "家族" & "'" & vbLf & _
            "  ,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'" & vbLf & _
            "  ,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'" & vbLf & _
            " );" & vbLf & _
            " "
            contactListC.Add(sql)

            sql = " " & vbLf & _
            " INSERT INTO" & vbLf & _
            " M_OFFICIAL_TYPE" & vbLf & _
            " ( OFFICIAL_TYPE_CODE" & vbLf & _
            "  ,OFFICIAL_TYPE_NAME" & vbLf & _
            "  ,LST_ADD_DATE" & vbLf & _
            "  ,LST_UPD_DATE" & vbLf & _
            " ) VALUES (" & vbLf & _
            "   '" & "0003" & "'" & vbLf & _
            "  ,'" & "その他" & "'" & vbLf & _
            "  ,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'" & vbLf & _
            "  ,'" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'" & vbLf & _
            " );" & vbLf & _
            " "
            contactListC.Add(sql)
        End Try

        ' The statements run in queue order, so each CREATE TABLE runs before the INSERTs that
        ' seed it.
        For Each sq As String In contactListC
            ma.ExecuteNonQuery(sq, True, False)
        Next
        contactListC.Clear()

        ' 特殊日付（一覧に表示するリマインダー日付)
        Dim CustomerID As Integer
        Dim TmpData As Dictionary(Of String, Object)

        ' 特殊日付
        sql = "SELECT MC.CUSTOMER_ID, SPECIAL_DAY1, SPECIAL_DAY2, SPECIAL_DAY3 FROM M_CUSTOMER MC LEFT OUTER JOIN M_CUSTOMER_OTHER MCO ON MC.CUSTOMER_ID = MCO.CUSTOMER_ID"
        ma.ExecuteReader(sql)
        While ma.Read()       'データを取得
            CustomerID = CInt(ma("CUSTOMER_ID", -1))
            TmpData = New Dictionary(Of String, Object)
            TmpData("CUSTOMER_ID") = CustomerID
            TmpData("SPECIAL_DAY1") = ma("SPECIAL_DAY1", DBNull.Value)
            TmpData("SPECIAL_DAY2") = ma("SPECIAL_DAY2", DBNull.Value)
            TmpData("SPECIAL_DAY3") = ma("SPECIAL_DAY3", DBNull.Value)
            insertDataC.Add(TmpData)
        End While
        For Each value As Dictionary(Of String, Object) In insertDataC
            ' データの設定
            ma.InsertData("M_CUSTOMER_SPECIAL", value, True, False)
        Next
        insertDataC.Clear()

        If isExistsOther Then
            ' 担当者
            contactListC.Clear()

            ' SELECT * over both tables returns two CUSTOMER_ID columns, which is why the ID is
            ' read with the MCO prefix.
            sql = "SELECT * FROM M_CUSTOMER_OTHER MCO INNER JOIN M_CUSTOMER MC ON MCO.CUSTOMER_ID = MC.CUSTOMER_ID"
            ma.ExecuteReader(sql)

            While ma.Read()       'データを取得
                ' The counter restarts for each customer, and only non-empty staff slots produce
                ' rows, so the IDs are packed. For example, if staff1 is empty and staff2 and
                ' staff3 are filled, they become OFFICIAL_ID 1 and 2 with codes "0001" and "0002".
                Dim count As Integer = 1
                Dim CustomerType As Integer
                Dim no As Integer
                For no = 1 To 3
                    Dim ID As Long = CLng(ma("MCO.CUSTOMER_ID", -1))
                    CustomerType = CInt(ma("CUSTOMER_TYPE", CustomerTypes.Personal))
                    Dim NAME As String = CStr(ma("STAFF" & no & "_NAME", ""))
                    Dim KANA As String = CStr(ma("STAFF" & no & "_KANA", ""))
                    Dim POST As String = CStr(ma("STAFF" & no & "_POST", ""))
                    Dim UNIT As String = CStr(ma("STAFF" & no & "_UNIT", ""))

                    Dim MAIL As String = CStr(ma("STAFF" & no & "_MAIL", ""))
                    ' A slot is copied only if at least one of name, kana, post, unit or mail is
                    ' non-empty.
                    If NAME = "" AndAlso KANA = "" AndAlso POST = "" AndAlso UNIT = "" AndAlso MAIL = "" Then
                        ' continue
                    Else
                        TmpData = New Dictionary(Of String, Object)
                        TmpData("CUSTOMER_ID") = ID
                        TmpData("OFFICIAL_ID") = count
                        TmpData("OFFICIAL_NO") = count
                        TmpData("OFFICIAL_CODE") = count.ToString("0000")
                        ' Migrated contacts get type -1 rather than one of the seeded types.
                        TmpData("OFFICIAL_TYPE_ID") = -1
                        TmpData("OFFICIAL_NAME") = NAME
                        TmpData("OFFICIAL_KANA") = KANA
                        TmpData("OFFICIAL_TEL") = ""
                        TmpData("OFFICIAL_MAIL") = MAIL
                        ' The customer's name becomes the contact's company name only when
                        ' CUSTOMER_TYPE is 1; other types get an empty string.
                        TmpData("OFFICIAL_COMPANY_NAME") = If(CustomerType = 1, ma("CUSTOMER_NAME", ""), "")
                        TmpData("OFFICIAL_UNIT") = UNIT
                        TmpData("OFFICIAL_POST") = POST
                        TmpData("OFFICIAL_MEMO") = ""

                        insertDataC.Add(TmpData)

                        count += 1
                    End If
                Next
            End While
            For Each value As Dictionary(Of String, Object) In insertDataC
                ' データの設定
                ma.InsertData("M_CUSTOMER_OFFICIAL", value, True, False)
            Next
            insertDataC.Clear()
        End If

        ' 特殊事項
        Dim specialItem1 As String = ""
        Dim specialItem2 As String = ""
        Dim specialItem3 As String = ""

        ' Only the first row is read, so the special-item captions come from the most recently
        ' updated customer.
        sql = "SELECT * FROM M_CUSTOMER MC LEFT OUTER JOIN M_CUSTOMER_OTHER MCO ON MC.CUSTOMER_ID = MCO.CUSTOMER_ID ORDER BY MC.LST_UPD_DATE DESC"
        ma.ExecuteReader(sql)
        If ma.Read() Then       'データを取得
            specialItem1 = CStr(ma("SPECIAL_DAY1_MEMO", ""))
            specialItem2 = CStr(ma("SPECIAL_DAY2_MEMO", ""))
            specialItem3 = CStr(ma("SPECIAL_DAY3_MEMO", ""))
        End If

        Dim Values As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        ' Joins the three memos with line feeds and appends five more, so splitting on vbLf gives
        ' eight entries: the three memos followed by five empty ones.
        Values("SPECIAL_ITEM") = "" & specialItem1 & vbLf & specialItem2 & vbLf & specialItem3 & vbLf & vbLf & vbLf & vbLf & vbLf
        ' データの設定
        ma.UpdateData("M_SYSTEM", Values, "", True, False)

        ' Blanks every staff column once they have been copied. This runs even when the migration
        ' block above was skipped.
        sql = "UPDATE M_CUSTOMER_OTHER SET STAFF1_NAME = '', STAFF1_KANA = '', STAFF1_POST = '', STAFF1_UNIT = '', STAFF1_MAIL = '', STAFF2_NAME = '', STAFF2_KANA = '', STAFF2_POST = '', STAFF2_UNIT = '', STAFF2_MAIL = '', STAFF3_NAME = '', STAFF3_KANA = '', STAFF3_POST = '', STAFF3_UNIT = '', STAFF3_MAIL = '';"
        ma.ExecuteNonQuery(sql, True, False)

        ' カスタムキー
        Dim listItem As String = CStr(ma.ExecuteScalar("LIST_ITEM", "M_SYSTEM", "", "", ""))
        ' Renames the Staff1 to Staff3 keys in the stored list layout to Official1 to Official3,
        ' matching the moved data. For example, "Name,Staff2" becomes "Name,Official2".
        listItem = listItem.Replace("Staff1", "Official1").Replace("Staff2", "Official2").Replace("Staff3", "Official3")
        Values.Clear()
        Values("LIST_ITEM") = listItem
        ' データの設定
        ma.UpdateData("M_SYSTEM", Values, "", True, False)

        sql = vbLf & _
        " UPDATE" & vbLf & _
        "   M_INFO" & vbLf & _
        " SET" & vbLf & _
        "   DATABASE_VERSION = '1.9.0.0'" & vbLf & _
        " "

        ma.ExecuteNonQuery(sql, True, False)
    End Sub

#End Region

#Region "1.9.2.0->1.10.0.0"
    Private Sub updateFor1_10_0(ByVal dest_name As String)

        ShowCautionMessage()

        Try
            Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Transaction)
                updateFor1_10_0Sub(ma)
                ma.Commit()
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1100000")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            MySetting.ShowErrorMessage = False
            DeleteTemp(dest_name)
            Throw
        End Try

    End Sub

#End Region

End Module
End Namespace
