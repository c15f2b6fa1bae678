' Applies two data-upgrade steps to the application database through MDBAssist, each ending by
' stamping M_INFO.DATABASE_VERSION. updateFor2_7_0_4Sub copies customer id and name from linked
' T_SEIKYU rows onto T_NYUKIN rows that disagree, collecting every statement before running any.
' updateFor2_7_0_5 opens the database file, runs updateFor2_7_0_5Sub and commits only if that
' finishes. On failure it shows an error, clears MySetting.ShowErrorMessage, calls DeleteTemp and
' rethrows. updateFor2_7_0_5Sub inserts an 8 percent M_TAX row unless one already exists for its
' target date.
Imports Fensavex.DB
Imports System.Reflection

Namespace Utility

    Partial Module ComUpdate

        ''' <summary>
        ''' アップデートの必要性の有無
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum CheckUpdateResult
            [Error] = -1
            None = 0
            Update = 1
        End Enum


        ''' <summary>
        ''' DBバージョンVer2.7.0.4用のアップデート処理
        ''' </summary>
        ''' <param name="ma">MDBAssist</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_7_0_4Sub(ByVal ma As MDBAssist)

            Dim sql_stmt_list As New List(Of String)
            Dim sql_stmt As String = ""

            '入金テーブルと請求データの突き合わせ
            '入金一覧とは、請求IDで関連付けられている
            sql_stmt = "SELECT n.NYUKIN_ID, s.CUSTOMER_ID FROM T_NYUKIN n,T_SEIKYU s,T_SEIKYU_NYUKIN t"
            sql_stmt &= " WHERE n.NYUKIN_ID = t.NYUKIN_ID"
            sql_stmt &= " AND   s.SEIKYU_ID = t.SEIKYU_ID"
            sql_stmt &= " AND   n.CUSTOMER_ID <> s.CUSTOMER_ID"
            ma.ExecuteReader(sql_stmt)
            Dim t_nyukin_id As Long
            Dim cr_customer_id As Long
            Do While (ma.Read())
                t_nyukin_id = ma.Item("NYUKIN_ID", -1)
                cr_customer_id = ma.Item("CUSTOMER_ID", -1)
                sql_stmt = ""
                sql_stmt &= "UPDATE T_NYUKIN SET"
                ' For example, NYUKIN_ID 12 linked to a SEIKYU row with CUSTOMER_ID 7 yields
                ' UPDATE T_NYUKIN SET [CUSTOMER_ID] = 7 WHERE [NYUKIN_ID] = 12;. A row linked to
                ' several SEIKYU rows with different customers gets one statement each, and the
                ' last one run wins.
                sql_stmt &= " [CUSTOMER_ID] = " & cr_customer_id.ToString
                sql_stmt &= " WHERE [NYUKIN_ID] = " & t_nyukin_id.ToString & ";"
                ' Statements are only queued here; none runs until both readers have been
                ' consumed.
                sql_stmt_list.Add(sql_stmt)
            Loop

            '入金テーブルと請求データの突き合わせ
            '入金一覧とは、請求IDで関連付けられている
            sql_stmt = "SELECT n.NYUKIN_ID, s.CUSTOMER_NAME FROM T_NYUKIN n,T_SEIKYU s,T_SEIKYU_NYUKIN t"
            sql_stmt &= " WHERE n.NYUKIN_ID = t.NYUKIN_ID"
            sql_stmt &= " AND   s.SEIKYU_ID = t.SEIKYU_ID"
            ' A NULL CUSTOMER_NAME is tested separately, because a comparison with NULL is never
            ' true.
            sql_stmt &= " AND  ((n.CUSTOMER_NAME IS NULL) or (s.CUSTOMER_NAME <> n.CUSTOMER_NAME))"
            ma.ExecuteReader(sql_stmt)
            Dim customer_name As String
            Dim t_nyukin_id2 As Long
            Do While (ma.Read())
                t_nyukin_id2 = ma.Item("NYUKIN_ID", -1)
                customer_name = ma.Item("CUSTOMER_NAME", "")
                sql_stmt = ""
                sql_stmt &= "UPDATE T_NYUKIN SET"
                ' Single quotes are doubled for the SQL literal, so O'Neil becomes 'O''Neil'.
                sql_stmt &= " [CUSTOMER_NAME] = '" & Replace(customer_name, "'", "''") & "'"
                sql_stmt &= " WHERE [NYUKIN_ID] = " & t_nyukin_id2.ToString & ";"
                sql_stmt_list.Add(sql_stmt)
            Loop

            '入金リストのSQLを実行
            For Each sql As String In sql_stmt_list
                ma.ExecuteNonQuery(sql, True, False)
            Next

            'バージョンアップ
            sql_stmt = "UPDATE M_INFO SET DATABASE_VERSION = '2.7.0.4';"
            ma.ExecuteNonQuery(sql_stmt, True, False)
        End Sub

        ''' <summary>
        ''' DBバージョンVer2.7.0.5用のアップデート処理
        ''' 消費税の税率変更
        ''' </summary>
        ''' <param name="dest_name"></param>
        ''' <remarks></remarks>
        Private Sub updateFor2_7_0_5(ByVal dest_name As String)

            ShowCautionMessage()

            Try
                Using ma As MDBAssist = New MDBAssist(dest_name, "", "Admin", MySetting.DataBasePassword, MDBAssist.OpenMode.OpenOrCreate)
                    updateFor2_7_0_5Sub(ma)
                    ' Reached only when the Sub completes; any exception skips Commit.
                    ma.Commit()
                End Using
            Catch ex As Exception
                Dim msg As String = String.Format(Utility.ComUpdate.ERROR_MSG, vbCrLf, "2070005")
                MsgBox(msg, MsgBoxStyle.Information, Utility.ComUpdate.TITLE)
                MySetting.ShowErrorMessage = False
                DeleteTemp(dest_name)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' DBバージョンVer2.7.0.5用のアップデート処理
        ''' 消費税の税率変更
        ''' </summary>
        ''' <param name="ma">MDBAssist</param>
        ''' <remarks></remarks>
        Private Sub updateFor2_7_0_5Sub(ByVal ma As MDBAssist)

            Dim var_list As New List(Of String) '変更後のデータを設定するためのSQLリスト
            Dim sql As String = ""

            Try
                sql = "SELECT * FROM M_TAX WHERE TAX_DATE = #2014/04/01#"
                ma.ExecuteReader(sql)
                ' If a row for the target date exists, Exit Try skips the insert, but the version
                ' stamp below still runs, so the step can be repeated safely against its own
                ' result.
                If ma.Read() Then
                    '条件のテーブルの存在する場合は無処理
                    Exit Try
                End If

                '変更後の消費税のデータが存在しない場合
                Dim max_tax_id As Long = ma.ExecuteScalar("TAX_ID", "M_TAX", "", "TAX_ID DESC", 0)
                Dim tax_round As Long = ma.ExecuteScalar("TAX_ROUND", "M_TAX", "", "TAX_ID DESC", 0)
                Dim tax_id As Long = max_tax_id + 1 '次の消費税ID
                sql = ""
                sql &= " INSERT INTO M_TAX"
                sql &= " ([TAX_ID], [TAX_DATE], [TAX_VALUE], [LST_ADD_DATE], [LST_UPD_DATE], [TAX_ROUND]) "
                sql &= " VALUES (" & tax_id.ToString
                sql &= ", #2014/04/01#"
                sql &= ", 8"
                ' Formatted as a #-delimited date literal. The / in a .NET custom format is
                ' replaced by the current culture's date separator.
                sql &= ", " & Now.ToString("#yyyy/MM/dd#")
                sql &= ", " & Now.ToString("#yyyy/MM/dd#")
                sql &= ", " & tax_round.ToString
                sql &= ");"

                var_list.Add(sql)
            Catch
                Throw
            End Try

            '消費税率変更のSQLを実行
            For Each sql In var_list
                ma.ExecuteNonQuery(sql, True, False)
            Next

            ' バージョンアップ処理
            sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.7.0.5';"
            ma.ExecuteNonQuery(sql, True, False)
        End Sub
    End Module
End Namespace
