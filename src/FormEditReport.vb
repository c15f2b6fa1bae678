''' <summary>
''' Shows one daily report row from T_REPORT and lets the user create, edit or delete it. The form
''' is opened either for a date, where it looks up the current user's report for that day, or for a
''' report id. On Load, getReportData fills the text box, makes it read-only for another user's
''' report, and falls back to the report template. saveData checks the input and then inserts,
''' updates or deletes inside one exclusive connection before committing. thisReportId is the shared
''' state: a negative value means no stored report has been found yet.
''' </summary>
Public Class FormEditReport

#Region "フィールド定義"
    ''' <summary>
    ''' Set only by the date constructor and used by the day lookup and by deleteData; when the form
    ''' is opened by id it stays MinDate.
    ''' </summary>
    Private thisDate As Date = Utility.MySetting.MinDate
    ''' <summary>
    ''' -1 means no stored report; getReportData replaces it with the id of the row it finds, and
    ''' saveData chooses insert versus update/delete by its sign.
    ''' </summary>
    Private thisReportId As Long = -1
#End Region

#Region "コンストラクタ"
    Public Sub New(ByVal ymd As Date)
        InitializeComponent()

        thisDate = ymd
        dttReportDate.Text = ymd.ToString("yyyy年MM月dd日")

        Me.EscapeButton = tsbExit

    End Sub

    ''' <summary>
    ''' The date shown is filled later from the loaded row's SDATE, since this constructor does not
    ''' know it.
    ''' </summary>
    Public Sub New(ByVal report_id As Long)
        InitializeComponent()

        thisReportId = report_id

        Me.EscapeButton = tsbExit

    End Sub

#End Region

#Region "フォームメソッド"
    Private Sub FormEditReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'データの取得
        Me.getReportData()
        ' Puts the caret at the start with nothing selected after the text has been filled in.
        Me.txtDetail.SelectionStart = 0
        Me.txtDetail.SelectionLength = 0
    End Sub
#End Region

#Region "入力補助メソッド"
    ''' <summary>
    ''' 日報を取得して表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getReportData()
        Dim sql As String = "SELECT * FROM T_REPORT WHERE "
        Dim whStr As String = ""
        Dim whData As New Dictionary(Of String, Object)()

        ' A positive id wins; otherwise the search covers the current user's rows from 00:00:00 to
        ' 23:59:59 of thisDate.
        If 0 < thisReportId Then
            whStr = "REPORT_ID = @wh_ID"
            whData("@wh_ID") = thisReportId
        Else
            whStr = "TANTOU_ID = @wh_ID AND SDATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"
            whData("@wh_ID") = Utility.User.Current.Id
            whData("@wh_SDATE1") = thisDate.ToString("yyyy/MM/dd 00:00:00")
            whData("@wh_SDATE2") = thisDate.ToString("yyyy/MM/dd 23:59:59")
        End If

        sql &= whStr

        Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.SHARED_READONLY)
            db.ExecuteReader(sql, whData)
            ' If several rows match, each overwrites the fields in turn, so the last row read
            ' supplies the shown text and the kept thisReportId.
            While db.Read()
                thisReportId = CLng(db("REPORT_ID", -1))
                Dim sdate As Date = CDate(db("SDATE", Utility.MySetting.MinDate))
                Dim detail As String = CStr(db("DETAIL", ""))
                Dim tantou_id As Long = CLng(db("TANTOU_ID", -1))
                txtDetail.Text = detail

                '自分の書いた報告でなければ書き込みできない
                If Utility.User.Current.Id <> tantou_id Then
                    Me.tsbSave.Visible = False
                    txtDetail.ReadOnly = True
                End If

                dttReportDate.Text = sdate.ToString("yyyy年MM月dd日")
            End While
        End Using

        '報告内容が未入力のときは、テンプレートを用意
        If String.IsNullOrEmpty(txtDetail.Text) = True Then
            txtDetail.Text = DataBase.Master.GetDailyReportTemplate()
        End If

        'フォーム初期表示のときに変更済フラグが立っているのは不適切なため
        Me.IsChanged = False

    End Sub
#End Region

#Region "入力処理"
    Private Sub tsbFunction_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles tsbExit.Click, tsbSave.Click, tsbDelete.Click

        Dim flgCerr As Boolean = True

        ' Select Case True idiom: the first Case whose comparison against sender is True is the
        ' one that runs.
        Select Case flgCerr
            Case (sender Is tsbSave)

                '保存

                Me.saveData()

            Case (sender Is tsbDelete)

                '削除

                Me.deleteData()

            Case (sender Is tsbExit)

                '終了

                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()

        End Select

    End Sub

    '閉じられようとした場合
    Private Sub FormEditReport_NeedToSave(sender As Object, e As System.EventArgs) Handles Me.NeedToSave
        '保存の確認は保存メソッドに任せる
        Me.tsbSave.PerformClick()
    End Sub

#End Region

#Region "マスタ更新処理"
    'データ保存処理
    Private Sub saveData()

        '書込権限チェック
        If DataBase.CheckWritePermission(True) = False Then
            Return
        End If

        Dim msg As String = ""      'メッセージ

        Dim sql As String     '実行クエリ
        Dim value As Dictionary(Of String, Object)
        Dim whData As Dictionary(Of String, Object)

        '日付更新クエリ
        sql = "SELECT REPORT_ID FROM T_REPORT WHERE TANTOU_ID=@wh_ID AND SDATE = @wh_SDATE"
        '更新用
        value = New Dictionary(Of String, Object)()
        '検索用
        whData = New Dictionary(Of String, Object)()

        '入力チェック
        If dttReportDate.IsDate = False Then
            '入力エラーの場合はメッセージを表示して戻る。
            msg = "報告日が不正な値です。"
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            dttReportDate.Focus()
            Exit Sub
        End If

        ' Blank content is refused only for a new report; for a stored report it falls through to
        ' deletion below.
        If thisReportId < 0 AndAlso Me.isEmptyAllLine(txtDetail.Text) Then
            msg = "内容が入力されていません。"
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            txtDetail.Focus()
            Exit Sub
        End If

        '日付重複チェック
        '検索用SQL
        Dim checkSQL As String = "SELECT * FROM T_REPORT WHERE REPORT_ID <> @wh_ID AND TANTOU_ID = @wh_TID AND SDATE = @wh_SDATE"
        ' The check excludes the row's own id so an unchanged date does not count as a clash; with
        ' id -1 nothing is excluded.
        Dim existCheck As Boolean = False
        '検索用
        whData("@wh_ID") = thisReportId
        whData("@wh_TID") = Utility.User.Current.Id
        ' SDATE is compared as a date-only string in yyyy/MM/dd form, the same form used when
        ' saving.
        whData("@wh_SDATE") = CDate(dttReportDate.Text).ToString("yyyy/MM/dd")

        Using check As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.SHARED_READONLY)
            check.ExecuteReader(checkSQL, whData)
            existCheck = check.Read()
        End Using
        If existCheck = True Then
            'エラーの場合はメッセージを表示して戻る。
            msg = "選択された報告日には既に日報が存在します。"
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            dttReportDate.Focus()
            Exit Sub
        End If

        '保存処理
        Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.EXCLUSIVE_READWRITE)
            If thisReportId < 0 Then

                If Me.isEmptyAllLine(txtDetail.Text) = False Then
                    '新規追加
                    Dim n As Long = CType(db.ExecuteScalar("REPORT_ID", "T_REPORT", "", "REPORT_ID DESC", 0), Long)
                    Dim num As Long = n + 1

                    value("REPORT_ID") = num
                    value("TANTOU_ID") = Utility.User.Current.Id
                    value("SDATE") = CDate(dttReportDate.Text).ToString("yyyy/MM/dd")
                    value("DETAIL") = txtDetail.Text
                    value("LST_ADD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
                    value("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

                    db.InsertData("T_REPORT", value, True, False)
                End If

            Else
                ' whData still holds the duplicate-check parameters, so it is cleared to leave
                ' only the REPORT_ID key.
                whData.Clear()

                ' Clearing every line of a stored report removes the row instead of saving empty
                ' text.
                If Me.isEmptyAllLine(txtDetail.Text) Then
                    '既存データを削除
                    whData("REPORT_ID") = thisReportId
                    db.DeleteData("T_REPORT", whData, True, False)
                Else
                    '既存データを更新
                    value("DETAIL") = txtDetail.Text
                    value("SDATE") = CDate(dttReportDate.Text).ToString("yyyy/MM/dd")
                    value("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
                    whData("REPORT_ID") = thisReportId
                    db.UpdateData("T_REPORT", value, whData, True, False)
                End If
            End If
            ' Commit runs after whichever branch executed; no changes persist without it.
            db.Commit()
        End Using

        System.Media.SystemSounds.Asterisk.Play()
        ' The changed flag is cleared before Close so the form no longer counts as having unsaved
        ' edits.
        Me.IsChanged = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    'データ削除
    Private Sub deleteData()

        '書込権限チェック
        If DataBase.CheckWritePermission(True) = False Then
            Return
        End If

        Dim matchKeyDic As New Dictionary(Of String, Object)()

        Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.EXCLUSIVE_READWRITE)
            matchKeyDic("TANTOU_ID") = Utility.User.Current.Id
            ' Deletes by user and the date the form was opened with, not by thisReportId, so every
            ' row of that user on that date is matched.
            matchKeyDic("SDATE") = thisDate.ToString("yyyy/MM/dd")
            db.DeleteData("T_REPORT", matchKeyDic, True, False)
            db.Commit()
        End Using

        System.Media.SystemSounds.Asterisk.Play()
        Me.IsChanged = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

#End Region

#Region "入力補助メソッド"
    ''' <summary>
    ''' 空白行のみかを返す
    ''' </summary>
    ''' <param name="txt">テキスト</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Private Function isEmptyAllLine(ByVal txt As String)
        ' Splits on CR only, so a trailing LF stays in each piece and is removed by Trim. An empty
        ' string yields one empty piece, so the result is True.
        Dim lines() As String = txt.Split(vbCr)
        For Each line As String In lines
            line = line.Trim
            If String.IsNullOrEmpty(line) = False Then
                Return False
            End If
        Next
        Return True
    End Function
#End Region

End Class
