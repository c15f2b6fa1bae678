' Upgrades an existing database schema one version step at a time by building SQL statements as
' strings and running them in order through an MDBAssist connection. Each updateForX wrapper shows
' a caution message, opens the database in Add mode, runs its matching Sub and commits. On failure
' it reports a step-specific error code, tries DeleteTemp on the target and rethrows. Every Sub
' adds tables or columns, fills the new columns for existing rows, seeds T_OPEN_COUNTER rows, and
' sets M_INFO.DATABASE_VERSION as its last statement. Statements are queued in a list so that the
' order of execution matches the order they were built in.
Imports Fensavex.DB

Namespace Utility
	Partial Public Module ComUpdate

#Region "定数"

#End Region

#Region "１．２．９用"
		''' <summary>
		''' Ver1.3.0①更新用処理
		''' </summary>
		''' <param name="ma">MDBAssist</param>
		''' <remarks></remarks>
		Private Sub updateFor1_3_0Sub(ByVal ma As MDBAssist)
			Dim sql As String = ""
			' Statements are collected here and run one by one at the end, so a statement that
			' touches a new column must be added after the ALTER that creates it.
			Dim sqllist As New List(Of String)

			'------------------------------------------------------------
			'CreateTable
			'------------------------------------------------------------
			'担当者マスタ
			sql = _
				vbLf & " CREATE TABLE" & _
				vbLf & "   M_TANTOU" & _
				vbLf & " ( TANTOU_ID AUTOINCREMENT PRIMARY KEY" & _
				vbLf & "  ,TANTOU_CODE TEXT (15)" & _
				vbLf & "  ,TANTOU_NAME TEXT (50)" & _
				vbLf & "  ,TANTOU_KANA TEXT (100)" & _
				vbLf & "  ,LST_ADD_DATE DATETIME" & _
				vbLf & "  ,LST_UPD_DATE DATETIME" & _
				vbLf & "  ,FIELD1 TEXT (200)" & _
				vbLf & "  ,FIELD2 TEXT (200)" & _
				vbLf & "  ,FIELD3 TEXT (200)" & _
				vbLf & "  ,FIELD4 TEXT (200)" & _
				vbLf & "  ,FIELD5 TEXT (200)" & _
				vbLf & " );" & _
				vbLf & " "
			sqllist.Add(sql)
			'表示回数テーブル
			sql = _
				vbLf & " CREATE TABLE" & _
				vbLf & "   T_OPEN_COUNTER" & _
				vbLf & " ( WINDOW_TYPE INT PRIMARY KEY" & _
				vbLf & "  ,OPEN_COUNT INT" & _
				vbLf & "  ,LST_ADD_DATE DATETIME" & _
				vbLf & "  ,LST_UPD_DATE DATETIME" & _
				vbLf & " );" & _
				vbLf & " "
			' WINDOW_TYPE is the primary key, so each window type can hold only one counter row; a
			' second insert of the same type would be rejected, which is why the 1.4.0 step
			' deletes before it inserts.
			sqllist.Add(sql)
			'アラームテーブル
			sql = _
				vbLf & " CREATE TABLE" & _
				vbLf & "   T_ALERM" & _
				vbLf & " ( ALERM_ID AUTOINCREMENT PRIMARY KEY" & _
				vbLf & "  ,CUSTOMER_ID INT" & _
				vbLf & "  ,ALERM_NO SMALLINT" & _
				vbLf & "  ,ENABLED SMALLINT" & _
				vbLf & "  ,START_DATE TEXT(8)" & _
				vbLf & "  ,END_DATE TEXT(8)" & _
				vbLf & "  ,DETAIL MEMO" & _
				vbLf & "  ,REPEAT_YEAR SMALLINT" & _
				vbLf & "  ,REPEAT_MMDD TEXT(60)" & _
				vbLf & "  ,LST_ADD_DATE DATETIME" & _
				vbLf & "  ,LST_UPD_DATE DATETIME" & _
				vbLf & "  ,FIELD1 TEXT(200)" & _
				vbLf & "  ,FIELD2 TEXT(200)" & _
				vbLf & "  ,FIELD3 TEXT(200)" & _
				vbLf & "  ,FIELD4 TEXT(200)" & _
				vbLf & "  ,FIELD5 TEXT(200)" & _
				vbLf & " );" & _
				vbLf & " "
			sqllist.Add(sql)
			'アラーム日付テーブル
			sql = _
				vbLf & " CREATE TABLE" & _
				vbLf & "   T_ALERM_DAY" & _
				vbLf & " ( ALERM_ID INT" & _
				vbLf & "  ,SDATE TEXT(8)" & _
				vbLf & "  ,DETAIL TEXT(50)" & _
				vbLf & "  ,STATUS SMALLINT" & _
				vbLf & "  ,LST_ADD_DATE DATETIME" & _
				vbLf & "  ,LST_UPD_DATE DATETIME" & _
				vbLf & "  ,FIELD1 TEXT(200)" & _
				vbLf & "  ,FIELD2 TEXT(200)" & _
				vbLf & "  ,FIELD3 TEXT(200)" & _
				vbLf & "  ,FIELD4 TEXT(200)" & _
				vbLf & "  ,FIELD5 TEXT(200)" & _
				vbLf & " );" & _
				vbLf & " "
			sqllist.Add(sql)

			'------------------------------------------------------------
			'AlterTable
			'------------------------------------------------------------
			'職種マスタにJOB_CODE追加
			sql = vbLf & " ALTER TABLE M_JOB" & _
				vbLf & " ADD JOB_CODE TEXT(15);"
			' Each added column is a separate ALTER statement; the matching UPDATEs further down
			' fill these columns for rows that already exist.
			sqllist.Add(sql)
			'グループマスタにGROUP_CODE追加
			sql = vbLf & " ALTER TABLE M_GROUP" & _
				vbLf & " ADD GROUP_CODE TEXT(15);"
			sqllist.Add(sql)
			'顧客マスタにCUSTOMER_CODE追加
			sql = vbLf & " ALTER TABLE M_CUSTOMER" & _
				vbLf & " ADD CUSTOMER_CODE TEXT(15);"
			sqllist.Add(sql)
			'顧客マスタにFAX追加
			sql = vbLf & " ALTER TABLE M_CUSTOMER" & _
				vbLf & " ADD FAX TEXT(15);"
			sqllist.Add(sql)
			'顧客マスタにCUSTOMER_RYAKU追加
			sql = vbLf & " ALTER TABLE M_CUSTOMER" & _
				vbLf & " ADD CUSTOMER_RYAKU TEXT(30);"
			sqllist.Add(sql)
			'システムマスタにDOUBLE_CLICK_TO_CONTACT追加
			sql = vbLf & " ALTER TABLE M_INFO" & _
				vbLf & " ADD DOUBLE_CLICK_TO_CONTACT INT;"
			sqllist.Add(sql)
			'接触履歴テーブルにLIMIT_DATE追加
			sql = vbLf & " ALTER TABLE T_CONTACT" & _
				vbLf & " ADD LIMIT_DATE TEXT(8);"
			sqllist.Add(sql)
			'接触履歴テーブルにSTATUS追加
			sql = vbLf & " ALTER TABLE T_CONTACT" & _
				vbLf & " ADD STATUS INT;"
			sqllist.Add(sql)
			'接触履歴テーブルにTANTOU_ID追加
			sql = vbLf & " ALTER TABLE T_CONTACT" & _
				vbLf & " ADD TANTOU_ID INT;"
			sqllist.Add(sql)
			'接触履歴テーブルにTANTOU_NAME追加
			sql = vbLf & " ALTER TABLE T_CONTACT" & _
				vbLf & " ADD TANTOU_NAME TEXT(50);"
			sqllist.Add(sql)
			'接触履歴テーブルにEDIT_DATE追加
			sql = vbLf & " ALTER TABLE T_CONTACT" & _
				vbLf & " ADD EDIT_DATE TEXT(14);"
			sqllist.Add(sql)


			'------------------------------------------------------------
			'Update
			'------------------------------------------------------------
			'職種マスタのJOB_CODE更新
			sql = vbLf & " UPDATE " & _
				vbLf & "   M_JOB" & _
				vbLf & " SET" & _
				vbLf & "   JOB_CODE = JOB_ID" & _
				vbLf & " "
			' Existing rows get a code copied from their numeric id (for example, JOB_ID 7 gives
			' JOB_CODE 7), so every pre-existing record has a code after the upgrade.
			sqllist.Add(sql)
			'グループマスタのGROUP_CODE更新
			sql = vbLf & " UPDATE " & _
				vbLf & "   M_GROUP" & _
				vbLf & " SET" & _
				vbLf & "   GROUP_CODE = GROUP_ID" & _
				vbLf & " "
			sqllist.Add(sql)
			'顧客マスタのCUSTOMER_CODE更新
			sql = vbLf & " UPDATE " & _
				vbLf & "   M_CUSTOMER" & _
				vbLf & " SET" & _
				vbLf & "   CUSTOMER_CODE = CUSTOMER_ID" & _
				vbLf & " "
			sqllist.Add(sql)
			'システムマスタのDOUBLE_CLICK_TO_CONTACT更新
			sql = vbLf & " UPDATE " & _
				vbLf & "   M_INFO" & _
				vbLf & " SET" & _
				vbLf & "   DOUBLE_CLICK_TO_CONTACT = 0" & _
				vbLf & " "
			sqllist.Add(sql)
			'接触履歴テーブルの更新
			sql = vbLf & " UPDATE " & _
				vbLf & "   T_CONTACT" & _
				vbLf & " SET" & _
				vbLf & "   TANTOU_ID = -1" & _
				vbLf & "  ,TANTOU_NAME = ''" & _
				vbLf & "  ,STATUS = 1" & _
				vbLf & "  ,LIMIT_DATE = ''" & _
				vbLf & " "
			' Every existing contact row is given TANTOU_ID -1 instead of a real M_TANTOU id, an
			' empty staff name and limit date, and STATUS 1.
			sqllist.Add(sql)


			'------------------------------------------------------------
			'データ初期セット
			'------------------------------------------------------------
			'表示回数テーブルの設定
			sql = vbLf & " INSERT INTO" & _
				vbLf & "   T_OPEN_COUNTER" & _
				vbLf & " ( WINDOW_TYPE" & _
				vbLf & "  ,OPEN_COUNT" & _
				vbLf & "  ,LST_ADD_DATE" & _
				vbLf & "  ,LST_UPD_DATE" & _
				vbLf & " ) VALUES (" & _
				vbLf & "   {0}" & _
				vbLf & "  ,0" & _
				vbLf & "  ," & Now.ToString("#yyyy/MM/dd#") & _
				vbLf & "  ," & Now.ToString("#yyyy/MM/dd#") & _
				vbLf & " );" & _
				vbLf & " "
			' Expands the template into eight inserts, one for each WINDOW_TYPE from 1 to 8, each
			' with OPEN_COUNT 0; for example, i = 3 fills {0} with 3. The #...# delimiters around
			' the dates form Access SQL date literals.
			For i As Integer = 1 To 8
				Dim fix_sql As String = String.Format(sql, i)
				sqllist.Add(fix_sql)
			Next
			'データベースバージョン更新
			sql = vbLf & " UPDATE" & _
				vbLf & "   M_INFO" & _
				vbLf & " SET" & _
				vbLf & "   DATABASE_VERSION = '1.3.0.0'" & _
				vbLf & " "
			' The version stamp is queued last, so it runs only if every earlier statement in the
			' loop below has succeeded; the loop stops at the first exception.
			sqllist.Add(sql)


			'実行
			For Each sqlstr As String In sqllist
				' Executes the queued statements strictly in list order: CREATE, then ALTER, then
				' UPDATE, then the seed INSERTs.
				ma.ExecuteNonQuery(sqlstr, True, False)
			Next
		End Sub

		''' <summary>
		''' ver1.4.0アップデート処理
		''' </summary>
		''' <remarks></remarks>
		Private Sub updateFor1_4_0(ByVal dest_name As String)
			' The caution message is shown before the database is opened, so the user sees it even
			' if opening fails.
			ShowCautionMessage()

			' DB更新
			Try
				' The connection is opened in Add mode with the fixed user name "Admin" and the
				' password from MySetting; Using disposes it whether or not the update succeeds.
				Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Add)
					updateFor1_4_0Sub(ma)

					' Commit is reached only when the Sub returns normally; an exception inside it
					' skips straight to the Catch.
					ma.Commit()
				End Using
			Catch ex As Exception
				' The second format argument is an error code built from the version digits (1.4.0
				' gives 1040000), so the user can tell which upgrade step failed.
				Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1040000")
				MsgBox(msg, MsgBoxStyle.Information, TITLE)
				' The flag is cleared after this step's own message has already been shown; the
				' exception is still rethrown below.
				MySetting.ShowErrorMessage = False

				' 失敗した場合、念のため、テンポラリの削除を試みる
				DeleteTemp(dest_name)

				' Rethrowing with a bare Throw keeps the original exception and stack trace, so
				' the caller still sees the failure after the cleanup.
				Throw
			End Try
		End Sub

		''' <summary>
		''' Ver1.4.0更新用処理
		''' </summary>
		''' <param name="ma">MDBAssist</param>
		''' <remarks></remarks>
		Private Sub updateFor1_4_0Sub(ByVal ma As MDBAssist)
			Dim sql As String = ""
			Dim sqllist As New List(Of String)

			'------------------------------------------------------------
			'CreateTable
			'------------------------------------------------------------
			'接触タイプマスタ
			sql = _
				vbLf & " CREATE TABLE" & _
				vbLf & "   M_CONTACT_TYPE" & _
				vbLf & " ( CONTACT_TYPE_ID AUTOINCREMENT PRIMARY KEY" & _
				vbLf & "  ,CONTACT_TYPE_CODE TEXT (20)" & _
				vbLf & "  ,CONTACT_TYPE_NAME TEXT (50)" & _
				vbLf & "  ,LST_ADD_DATE DATETIME" & _
				vbLf & "  ,LST_UPD_DATE DATETIME" & _
				vbLf & "  ,FIELD1 TEXT (200)" & _
				vbLf & "  ,FIELD2 TEXT (200)" & _
				vbLf & "  ,FIELD3 TEXT (200)" & _
				vbLf & "  ,FIELD4 TEXT (200)" & _
				vbLf & "  ,FIELD5 TEXT (200)" & _
				vbLf & " );" & _
				vbLf & " " & _
				vbLf & " "
			sqllist.Add(sql)

			' Template for the contact-type seed rows: {0} is an unquoted numeric code and {1} is
			' a quoted name, while FIELD1 to FIELD5 are set to empty strings.
			sql = _
				vbLf & " INSERT INTO" & _
				vbLf & "   M_CONTACT_TYPE" & _
				vbLf & " ( CONTACT_TYPE_CODE" & _
				vbLf & "  ,CONTACT_TYPE_NAME" & _
				vbLf & "  ,LST_ADD_DATE" & _
				vbLf & "  ,LST_UPD_DATE" & _
				vbLf & "  ,FIELD1" & _
				vbLf & "  ,FIELD2" & _
				vbLf & "  ,FIELD3" & _
				vbLf & "  ,FIELD4" & _
				vbLf & "  ,FIELD5" & _
				vbLf & " ) VALUES (" & _
				vbLf & "   {0}" & _
				vbLf & "  ,'{1}'" & _
				vbLf & "  ," & Now.ToString("#yyyy/MM/dd#") & _
				vbLf & "  ," & Now.ToString("#yyyy/MM/dd#") & _
				vbLf & "  ,''" & _
				vbLf & "  ,''" & _
				vbLf & "  ,''" & _
				vbLf & "  ,''" & _
				vbLf & "  ,''" & _
				vbLf & " );" & _
				vbLf & " "

			Dim count As Integer
			count = 1
			Dim contact_type_name_list As New List(Of String)
			contact_type_name_list.Add("商談")
			contact_type_name_list.Add("来店")
			contact_type_name_list.Add("接客記録")
			contact_type_name_list.Add("問合せ")
			contact_type_name_list.Add("クレーム")
			contact_type_name_list.Add("資料請求")
			contact_type_name_list.Add("見積")
			contact_type_name_list.Add("受発注")
			For Each name As String In contact_type_name_list
				' Codes follow list order starting at 1; for example, the first pass gives code 1
				' with name '商談', and the eighth gives code 8 with name '受発注'.
				Dim fix_sql As String = String.Format(sql, count, name)
				sqllist.Add(fix_sql)
				count += 1
			Next

			'接触履歴テーブルに項目追加
			sql = _
				vbLf & " ALTER TABLE T_CONTACT" & _
				vbLf & " ADD CONTACT_TYPE_ID INT;"
			sqllist.Add(sql)
			sql = _
				vbLf & " UPDATE T_CONTACT SET " & _
				vbLf & " CONTACT_TYPE_ID = -1;"
			' Existing contacts get CONTACT_TYPE_ID -1, a value none of the AUTOINCREMENT ids of
			' the seeded types will have.
			sqllist.Add(sql)

			'OpenCounter項目追加
			Dim windowtype As Integer

			'追加するパターン
			'9：顧客詳細・接触追加ウィンドウ
			windowtype = 9
			' Any existing row for window type 9 is removed first, so the insert below cannot
			' collide with the WINDOW_TYPE primary key and the counter always restarts at 0.
			sql = vbLf & " DELETE FROM" & _
				vbLf & "   T_OPEN_COUNTER" & _
				vbLf & " WHERE " & _
				vbLf & "   WINDOW_TYPE = " & windowtype.ToString & _
				vbLf & " "
			sqllist.Add(sql)
			sql = vbLf & " INSERT INTO" & _
				vbLf & "   T_OPEN_COUNTER" & _
				vbLf & " ( WINDOW_TYPE" & _
				vbLf & "  ,OPEN_COUNT" & _
				vbLf & "  ,LST_ADD_DATE" & _
				vbLf & "  ,LST_UPD_DATE" & _
				vbLf & " ) VALUES (" & _
				vbLf & "   " & windowtype.ToString & _
				vbLf & "  ,0" & _
				vbLf & "  ," & Now.ToString("#yyyy/MM/dd#") & _
				vbLf & "  ," & Now.ToString("#yyyy/MM/dd#") & _
				vbLf & " );" & _
				vbLf & " "
			sqllist.Add(sql)


			'データベースバージョン更新
			sql = vbCrLf & " UPDATE" & _
				vbCrLf & "   M_INFO" & _
				vbCrLf & " SET" & _
				vbCrLf & "   DATABASE_VERSION = '1.4.0.0'" & _
				vbCrLf & " "
			' This statement uses vbCrLf rather than vbLf; only the whitespace differs, not the
			' SQL.
			sqllist.Add(sql)


			'実行
			For Each sqlstr As String In sqllist
				ma.ExecuteNonQuery(sqlstr, True, False)
			Next
		End Sub


		''' <summary>
		''' ver.1.4.2アップデート処理
		''' </summary>
		''' <param name="dest_name"></param>
		''' <remarks></remarks>
		Private Sub updateFor1_4_2(ByVal dest_name As String)
			ShowCautionMessage()

			' DB更新
			Try
				Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Add)
					updateFor1_4_2Sub(ma)

					ma.Commit()
				End Using
			Catch ex As Exception
				' Same failure handling as the 1.4.0 wrapper, with code 1040200 for this step.
				Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1040200")
				MsgBox(msg, MsgBoxStyle.Information, TITLE)
				MySetting.ShowErrorMessage = False

				' 失敗した場合、念のため、テンポラリの削除を試みる
				DeleteTemp(dest_name)

				Throw
			End Try
		End Sub

		''' <summary>
		''' Ver1.4.2更新用処理
		''' </summary>
		''' <param name="ma">MDBAssist</param>
		''' <remarks></remarks>
		Private Sub updateFor1_4_2Sub(ByVal ma As MDBAssist)
			Dim sql As String = ""
			Dim sqllist As New List(Of String)

			'------------------------------------------------------------
			'AlterTable
			'------------------------------------------------------------
			'接触先テーブルのメモ型変更
			sql = vbLf & " ALTER TABLE M_CUSTOMER_DETAIL" & _
				vbLf & " ADD FILE_PATH MEMO;"
			sqllist.Add(sql)
			' FILE_PATH on T_CONTACT is changed to MEMO before it is rewritten below, because the
			' XML wrapper makes each stored value longer than the original path.
			sql = vbLf & " ALTER TABLE T_CONTACT" & _
				vbLf & " ALTER COLUMN FILE_PATH MEMO;" & _
				vbLf & " "
			sqllist.Add(sql)

			'実行
			For Each sqlstr As String In sqllist
				' The schema changes run now, not at the end of the method, because the read and
				' rewrite below depend on them.
				ma.ExecuteNonQuery(sqlstr, True, False)
			Next

			sql = vbLf & " SELECT" & _
				vbLf & "   CONTACT_ID AS CONTACT_ID" & _
				vbLf & "  ,FILE_PATH AS FILE_PATH" & _
				vbLf & " FROM" & _
				vbLf & "   T_CONTACT" & _
				vbLf & " "
			' IDs and paths are gathered into two parallel lists while reading, and the rows are
			' updated only after the read loop has finished; index i in rid matches index i in
			' rpath.
			Dim rid As New List(Of Long)
			Dim rpath As New List(Of String)
			ma.ExecuteReader(sql)
			While ma.Read()
				Dim id As Long = CType(ma("CONTACT_ID"), Long)
				Dim path As String
				path = CType(ma("FILE_PATH"), String)
				' Rows whose FILE_PATH is an empty string are left unchanged.
				If path <> "" Then
					rid.Add(id)
					rpath.Add(path)
				End If
			End While

			For i As Integer = 0 To rid.Count - 1
				sql = _
					vbLf & " UPDATE" & _
					vbLf & "   T_CONTACT" & _
					vbLf & " SET" & _
					vbLf & "   FILE_PATH = " & ToVarchar(String.Format("<FILELIST><FILEINFO><NAME>{0}</NAME><PATH>{0}</PATH></FILEINFO></FILELIST>", System.Security.SecurityElement.Escape(rpath(i)))) & _
					vbLf & " WHERE" & _
					vbLf & "   CONTACT_ID = " & rid(i).ToString & _
					vbLf & " "
				ma.ExecuteNonQuery(sql, True, False)
			Next


			'データベースバージョン更新
			sql = vbLf & " UPDATE" & _
				vbLf & "   M_INFO" & _
				vbLf & " SET" & _
				vbLf & "   DATABASE_VERSION = '1.4.2.0'" & _
				vbLf & " "
			' In this step the version stamp is run directly, after all rewrites have finished.
			ma.ExecuteNonQuery(sql, True, False)
		End Sub
#End Region

#Region "１．３．１用"
		''' <summary>
		''' ver.1.5.0アップデート処理
		''' </summary>
		''' <param name="dest_name"></param>
		''' <remarks></remarks>
		Private Sub updateFor1_5_0(ByVal dest_name As String)
			ShowCautionMessage()

			' DB更新
			Try
				Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Add)
					updateFor1_5_0Sub(ma)

					ma.Commit()
				End Using
			Catch ex As Exception
				' Same failure handling as the other wrappers, with code 1050000 for this step.
				Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1050000")
				MsgBox(msg, MsgBoxStyle.Information, TITLE)
				MySetting.ShowErrorMessage = False

				' 失敗した場合、念のため、テンポラリの削除を試みる
				DeleteTemp(dest_name)

				Throw
			End Try
		End Sub

		''' <summary>
		''' Ver1.5.0更新用処理
		''' </summary>
		''' <param name="ma">MDBAssist</param>
		''' <remarks></remarks>
		Private Sub updateFor1_5_0Sub(ByVal ma As MDBAssist)
			Dim sql As String = ""
			Dim sqllist As New List(Of String)

			'------------------------------------------------------------
			' 顧客種別追加
			'------------------------------------------------------------
			sql = " ALTER TABLE M_CUSTOMER ADD COLUMN [CUSTOMER_TYPE] INT;"
			sqllist.Add(sql)

			'------------------------------------------------------------
			' 顧客詳細コピー用項目追加
			'------------------------------------------------------------
			sql = " ALTER TABLE M_CUSTOMER_DETAIL ADD COLUMN"
			sql += vbLf & "  [TEL1_MEMO] TEXT(50)"
			sql += vbLf & " ,[TEL2_MEMO] TEXT(50)"
			sql += vbLf & " ,[TEL3_MEMO] TEXT(50)"
			sql += vbLf & " ,[WORKPLACE_NAME] TEXT(200)"
			sql += vbLf & " ,[WORKPLACE_KANA] TEXT(200)"
			sql += vbLf & " ,[WORKPLACE_POST] TEXT(200)"
			sql += vbLf & " ,[WORKPLACE_UNIT] TEXT(200)"
			sql += vbLf & " ,[WORKPLACE_TEL] TEXT(30)"
			sql += vbLf & " ,[WORKPLACE_ZIPCODE] TEXT(10)"
			sql += vbLf & " ,[WORKPLACE_PREF] INT"
			sql += vbLf & " ,[WORKPLACE_ADDRESS1] TEXT(200)"
			sql += vbLf & " ,[WORKPLACE_ADDRESS2] TEXT(200)"
			sql += vbLf & " ,[MOBILE_MAIL] TEXT(100)"
			sql += vbLf & " ,[URL] TEXT(255)"
			sql += vbLf & " ,[STAFF_LINK] MEMO"
			sql += vbLf & " ,[STAFF1_NAME] TEXT(200)"
			sql += vbLf & " ,[STAFF1_KANA] TEXT(200)"
			sql += vbLf & " ,[STAFF1_POST] TEXT(200)"
			sql += vbLf & " ,[STAFF1_UNIT] TEXT(200)"
			sql += vbLf & " ,[STAFF1_MAIL] TEXT(100)"
			sql += vbLf & " ,[STAFF2_NAME] TEXT(200)"
			sql += vbLf & " ,[STAFF2_KANA] TEXT(200)"
			sql += vbLf & " ,[STAFF2_POST] TEXT(200)"
			sql += vbLf & " ,[STAFF2_UNIT] TEXT(200)"
			sql += vbLf & " ,[STAFF2_MAIL] TEXT(100)"
			sql += vbLf & " ,[STAFF3_NAME] TEXT(200)"
			sql += vbLf & " ,[STAFF3_KANA] TEXT(200)"
			sql += vbLf & " ,[STAFF3_POST] TEXT(200)"
			sql += vbLf & " ,[STAFF3_UNIT] TEXT(200)"
			sql += vbLf & " ,[STAFF3_MAIL] TEXT(100)"
			sql += vbLf & " ,[SPECIAL_DAY1] DATETIME"
			sql += vbLf & " ,[SPECIAL_DAY1_MEMO] TEXT(50)"
			sql += vbLf & " ,[SPECIAL_DAY2] DATETIME"
			sql += vbLf & " ,[SPECIAL_DAY2_MEMO] TEXT(50)"
			sql += vbLf & " ,[SPECIAL_DAY3] DATETIME"
			sql += vbLf & " ,[SPECIAL_DAY3_MEMO] TEXT(50)"
			sql += ";"
			sqllist.Add(sql)

			'------------------------------------------------------------
			' 接触履歴 SDATE2追加
			'------------------------------------------------------------
			sql = " ALTER TABLE T_CONTACT ADD COLUMN" & vbLf & " [SDATE2] DATE;"
			sqllist.Add(sql)

			'------------------------------------------------------------
			' SYSTEM_INFO PASSWORD追加
			'------------------------------------------------------------
			sql = " ALTER TABLE M_INFO ADD COLUMN" & vbLf & " [PASSWORD] TEXT(100);"
			sqllist.Add(sql)


			'表示回数テーブルの設定
			Dim windowtype As Integer
			windowtype = 10
			' Seeds window type 10 without deleting first. Here the dates are passed through
			' ToVarchar as yyyy/MM/dd strings instead of the #...# literals used earlier.
			sql = vbLf & " INSERT INTO" & _
				vbLf & "   T_OPEN_COUNTER" & _
				vbLf & " ( WINDOW_TYPE" & _
				vbLf & "  ,OPEN_COUNT" & _
				vbLf & "  ,LST_ADD_DATE" & _
				vbLf & "  ,LST_UPD_DATE" & _
				vbLf & " ) VALUES (" & _
				vbLf & "   " & windowtype.ToString() & _
				vbLf & "  ,0" & _
				vbLf & "  ," & ToVarchar(Now.ToString("yyyy/MM/dd")) & _
				vbLf & "  ," & ToVarchar(Now.ToString("yyyy/MM/dd")) & _
				vbLf & " );" & _
				vbLf & " "
			sqllist.Add(sql)

			'実行
			For Each sqlstr As String In sqllist
				' The new columns and the window-type-10 row must exist before the UPDATE and the
				' queries below, so the queued statements run here and the list is then reused.
				ma.ExecuteNonQuery(sqlstr, True, False)
			Next


			'------------------------------------------------------------
			' 顧客種別更新
			'------------------------------------------------------------
			sql = "UPDATE M_CUSTOMER SET CUSTOMER_TYPE = 0"
			' Every existing customer gets CUSTOMER_TYPE 0.
			ma.ExecuteNonQuery(sql, True, False)

			'------------------------------------------------------------
			' 接触履歴SDATE2更新
			'------------------------------------------------------------
			Dim sdate_str As String
			' The statements above have already run, so the list is cleared before the second
			' batch is collected.
			sqllist.Clear()
			sql = " SELECT CONTACT_ID, SDATE FROM T_CONTACT"
			ma.ExecuteReader(sql)
			While ma.Read()
				sdate_str = CType(ma("SDATE", ""), String)
				' Only SDATE values of exactly 8 characters are converted; other lengths leave
				' SDATE2 unset. For example, "20240315" becomes "202403/15" after Insert(6), then
				' "2024/03/15" after Insert(4), and finally "2024/03/15 00:00:00". The slash at 6
				' is inserted first so that index 4 still points at the original character.
				If sdate_str.Length = 8 Then
					sdate_str = sdate_str.Insert(6, "/").Insert(4, "/") & " 00:00:00"
					' These updates are only queued while the reader is open; they run in the
					' final loop.
					sql = "UPDATE T_CONTACT SET SDATE2 = '" & sdate_str & "' WHERE CONTACT_ID = " & ma("CONTACT_ID", "").ToString() & ";"
					sqllist.Add(sql)
				End If

			End While

			'------------------------------------------------------------
			' アップデート前からあるファイル数をカウントアップ
			'------------------------------------------------------------
			sql = "SELECT COUNT(*) AS CNT FROM M_CUSTOMER_DETAIL WHERE FILE_PATH <> '';"
			' Counts customer details that already hold a file path; the count becomes the
			' starting OPEN_COUNT of window type 10.
			ma.ExecuteReader(sql)
			If (ma.Read()) Then
				Dim cnt As Integer = CType(ma("CNT", 0), Integer)
				' A count of 0, or a query that returns no row, leaves the seeded OPEN_COUNT of 0.
				' The row exists because its insert ran at the first execution loop.
				If cnt > 0 Then
					sql = "UPDATE T_OPEN_COUNTER SET OPEN_COUNT = " & cnt.ToString() & " WHERE WINDOW_TYPE = " & windowtype.ToString()
					sqllist.Add(sql)
				End If
			End If

			'------------------------------------------------------------
			' データベース情報更新
			'------------------------------------------------------------
			' Ver1.5
			sql = vbLf & " UPDATE" & _
				vbLf & "   M_INFO" & _
				vbLf & " SET" & _
				vbLf & "   DATABASE_VERSION = '1.5.0.0'" & _
				vbLf & " "
			' Queued after the SDATE2 and counter updates, so the version is stamped only if they
			' all succeed.
			sqllist.Add(sql)


			'実行
			For Each sqlstr As String In sqllist
				' Runs the second batch in order: SDATE2 conversions, then the counter update,
				' then the version stamp.
				ma.ExecuteNonQuery(sqlstr, True, False)
			Next
		End Sub

		''' <summary>
		''' ver.1.5.1アップデート処理
		''' </summary>
		''' <param name="dest_name"></param>
		''' <remarks></remarks>
		Private Sub updateFor1_5_1(ByVal dest_name As String)
			ShowCautionMessage()

			' DB更新
			Try
				Using ma As New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.Add)
					updateFor1_5_1Sub(ma)

					ma.Commit()
				End Using
			Catch ex As Exception
				' Same failure handling as the other wrappers, with code 1050100 for this step.
				Dim msg As String = String.Format(ERROR_MSG, vbCrLf, "1050100")
				MsgBox(msg, MsgBoxStyle.Information, TITLE)
				MySetting.ShowErrorMessage = False

				' 失敗した場合、念のため、テンポラリの削除を試みる
				DeleteTemp(dest_name)

				Throw
			End Try
		End Sub

#End Region

	End Module

End Namespace
