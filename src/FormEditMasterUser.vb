Option Explicit On
Option Strict On

''' <summary>
''' ユーザーマスター編集画面クラス
''' </summary>
''' <remarks>新規作成時、該当データ変更時
''' 削除は行われない。</remarks>
Public Class FormEditMasterUser
    Inherits BaseForm

    ''' <summary>
    ''' Set by the constructor and read by the Load handler and saveData; saveData inserts a
    ''' skeleton row first only when this is Insert, then runs the same UPDATE in every mode.
    ''' </summary>
    Private thisEditMode As EditMode = EditMode.Insert
    ''' <summary>
    ''' Key of the M_TANTOU row being edited, -1 when the caller passes none; saveData replaces it
    ''' with a fresh ID on insert so the following UPDATE targets the new row, and the value -999
    ''' gets separate handling in Load, saving, deletion and validation.
    ''' </summary>
    Private thisTantouId As Integer = -1

    ''' <summary>ユーザーマスター編集クラス
    ''' </summary>
    ''' <param name="edit_mode">編集モード</param>
    ''' <param name="tantou_id">編集対象のID</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal edit_mode As EditMode, Optional ByVal tantou_id As Integer = -1)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        '編集モードをセット
        thisEditMode = edit_mode

        '編集対象のコードをセット
        thisTantouId = tantou_id

        'エスケープキーに対応するボタンを指定
        Me.EscapeButton = Me.tsbExit

    End Sub

    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormEditMasterUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Insert only proposes a user code, while Update and Delete both load the stored row;
        ' Delete additionally swaps the save button for the delete button and locks the inputs.
        Select Case thisEditMode
            Case EditMode.Insert    '新規モード
                getNewCode()

            Case EditMode.Update    '更新モード
                getData()

            Case EditMode.Delete    '削除モード
                getData()

                '保存ボタンを隠して削除ボタンを表示し、それ以外は入力できないようにする
                tsbSave.Visible = False
                tsbDelete.Visible = True

                ComFunction.DisableControls(Me)
                ' Enabled is set back on the form itself after DisableControls(Me), so the window
                ' stays operable while its inputs stay locked; the two lines must keep this order.
                Me.Enabled = True
        End Select

        ' The -999 row keeps its code read-only and its permission box locked whoever is logged
        ' in; for other rows a non-admin current user cannot touch permissions and can edit login
        ' fields only on their own row, e.g. user 5 opening row 7 gets both login boxes read-only,
        ' opening row 5 does not.
        If (thisTantouId = -999) Then
            ltbUserCode.ReadOnly = True
            chkPermission1.Enabled = False
        Else
            If Utility.User.Current.IsAdmin = False Then

                gbPermission.Enabled = False

                If (thisTantouId <> Utility.User.Current.Id) Then
                    txtLoginId.ReadOnly = True
                    txtLoginPassword.ReadOnly = True
                End If
            End If
        End If

        'ロード時にはIsChangedをFalseにしておく
        Me.IsChanged = False

    End Sub


    ''' <summary>
    ''' 値が変わり、保存する必要が生じた時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormEditMasterUser_NeedToSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.NeedToSave

        '保存ボタンクリック
        Me.tsbSave.PerformClick()

    End Sub

    Private Sub FormEditMasterUser_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Runs after Load has filled the fields, so an empty code box (for example when getNewCode
        ' could not derive a number) receives focus first; otherwise the name is the first field
        ' to edit.
        If String.IsNullOrEmpty(ltbUserCode.Text) Then
            ltbUserCode.Focus()
            ltbUserCode.SelectAll()
        Else
            txtUserName.Focus()
            txtUserName.SelectAll()
        End If
    End Sub


    ''' <summary>データ表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getData()

        ' Parameterised lookup by ID; if no row matches, the loop never runs and the controls keep
        ' their designer values.
        Dim sql_select As String = "SELECT * FROM M_TANTOU WHERE TANTOU_ID = @wh_ID"
        Dim parameters As New Dictionary(Of String, Object)
        parameters("@wh_ID") = thisTantouId

        Using myDb As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)

            myDb.ExecuteReader(sql_select, parameters)

            While myDb.Read

                ltbUserCode.Text = CStr(myDb("TANTOU_CODE", ""))
                txtUserName.Text = CStr(myDb("TANTOU_NAME", ""))
                txtUserKana.Text = CStr(myDb("TANTOU_KANA", ""))
                txtMail.Text = CStr(myDb("MAIL", ""))
                txtLoginId.Text = CStr(myDb("LOGIN_ID", ""))
                txtLoginPassword.Text = CStr(myDb("LOGIN_PASSWORD", ""))

                Dim permission As Integer = CInt(myDb("PERMISSION", 0))

                ' Only bit 1 of PERMISSION maps to a control, e.g. 3 checks the box and 2 leaves
                ' it clear; saveData rebuilds the value from this box alone, so other bits are
                ' written back as 0.
                chkPermission1.Checked = ((permission And 1) > 0)

            End While

        End Using
    End Sub

    ''' <summary>新規コードの取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getNewCode()

        Dim sql_select As String _
            = "SELECT * FROM M_TANTOU" _
            & " WHERE ENABLED = " & (1).ToString _
            & "VAL(TANTOU_CODE) ASC"


        Dim tantou_code As String = ""
        Dim new_code As String = ""
        ' Candidates for the highest code are enabled rows other than the -999 row, so neither
        ' soft-deleted users nor that row affect the next proposed code.
        Dim wh_codes As String _
            = "ENABLED = " & (1).ToString _
            & " AND TANTOU_ID <> " & (-999).ToString

        Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)
            ' VAL sorts codes numerically, so "10" ranks above "9"; "0000" is passed as the value
            ' to use when the lookup finds nothing.
            tantou_code = CStr(ma.ExecuteScalar("TANTOU_CODE", "M_TANTOU", wh_codes, "VAL(TANTOU_CODE) DESC", "0000"))
        End Using

        If IsNumeric(tantou_code) Then
            ' The format string is as many zeros as the old code is long, keeping the width:
            ' "0042" gives "0043", "0000" gives "0001", and "999" gives "1000" because the width
            ' simply grows.
            new_code = (CInt(tantou_code) + 1).ToString("0".PadLeft(tantou_code.Length, "0"c))
        End If

        ' A non-numeric highest code leaves new_code empty, so the box starts blank and the Shown
        ' handler focuses it.
        ltbUserCode.Text = new_code

    End Sub

    '--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    ''' <summary>"ToolStripButton.Click"イベントハンドラ
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsbExit.Click, tsbDelete.Click

        ' Select Case True dispatches on which of the three toolbar buttons raised the shared
        ' Click event.
        Select Case True
            Case sender Is tsbSave

                '保存する
                saveData()

            Case sender Is tsbDelete

                '削除する
                deleteData()

            Case sender Is tsbExit

                ' Cancel tells the caller that nothing was saved, as opposed to the OK set by
                ' saveData and deleteData.
                Me.DialogResult = DialogResult.Cancel

                '画面を閉じる
                Me.Close()
                Return

        End Select
    End Sub

    '---------------------------------------------------------------------------------

    ''' <summary>
    ''' データを保存する処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub saveData()

        '書き込み権限がない場合 メッセージを表示して処理を抜ける
        If (DataBase.CheckWritePermission(True) = False) Then
            ' Returning here writes nothing; the permission check shows its own message.
            Return
        End If

        '値妥当性チェック
        If Not checkInputData() Then
            ' checkInputData has already shown a message and focused the offending field, so the
            ' form simply stays open.
            Return
        End If

        'パラメータ
        Dim updateValue As New Dictionary(Of String, Object)
        Dim whereValue As New Dictionary(Of String, Object)

        Try
            ' The insert, the update and the M_INFO write all go through this one writable helper
            ' and are followed by a single Commit.
            Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Writable)

                ' A new row is created holding only the ID, add date and ENABLED = 1, and the
                ' shared UPDATE below fills every other column, so both modes use one column list.
                If thisEditMode = EditMode.Insert Then

                    '新規モードの場合 IDを取得する
                    thisTantouId = CInt(getNewId(ma))

                    updateValue("TANTOU_ID") = thisTantouId
                    updateValue("LST_ADD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
                    updateValue("ENABLED") = 1

                    'データ挿入
                    ma.InsertData("M_TANTOU", updateValue, True, False)
                End If

                ' The stored permission is rebuilt from the checkbox alone; bit 1 is the only bit
                ' set here.
                Dim permission As Integer = 0
                If (Me.chkPermission1.Checked) Then
                    permission = permission Or 1
                End If

                whereValue("TANTOU_ID") = thisTantouId
                ' Cleared so the insert-only columns are not sent again in the UPDATE.
                updateValue.Clear()
                updateValue("TANTOU_CODE") = ltbUserCode.Text
                updateValue("TANTOU_NAME") = txtUserName.Text
                updateValue("TANTOU_KANA") = txtUserKana.Text
                updateValue("MAIL") = txtMail.Text
                updateValue("LOGIN_ID") = txtLoginId.Text
                updateValue("LOGIN_PASSWORD") = txtLoginPassword.Text
                updateValue("PERMISSION") = permission
                updateValue("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

                'データ更新
                ma.UpdateData("M_TANTOU", updateValue, whereValue, True, False)

                'M_INFOも更新する
                updateValue.Clear()

                ' For the -999 row the login password is also copied into PASSWORD of M_INFO,
                ' passed an empty condition.
                If (thisTantouId = -999) Then
                    updateValue("PASSWORD") = txtLoginPassword.Text
                    ma.UpdateData("M_INFO", updateValue, "", True, False)
                End If

                'コミット
                ma.Commit()

            End Using

            '変更フラグをクリア
            Me.IsChanged = False

            ' The confirmation sound and OK result follow only a save that reached Commit and
            ' IsChanged being cleared.
            System.Media.SystemSounds.Asterisk.Play()

            'OKで閉じる
            Me.DialogResult = DialogResult.OK
            Me.Close()


        Catch ex As Exception
            Throw

        End Try
    End Sub

    '---------------------------------------------------------------------------------

    ''' <summary>
    ''' データを削除する処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub deleteData()

        '書き込み権限がない場合 メッセージを表示して処理を抜ける
        If (DataBase.CheckWritePermission(True) = False) Then
            Return
        End If

        Dim messageText As String = ""
        Dim whereValue As New Dictionary(Of String, Object)
        Dim updateValue As New Dictionary(Of String, Object)

        ' Both refusals come before the confirmation prompt, so the user is never asked to confirm
        ' a delete that cannot happen.
        If (thisTantouId = Utility.User.Current.Id) Then
            messageText = "自分自身を削除することはできません。"
            MsgBox(messageText, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If (thisTantouId = -999) Then
            messageText = "管理者を削除することはできません。"
            MsgBox(messageText, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        'メッセージを表示
        messageText = "現在表示中のデータを削除します。{0}よろしいですか？{0}{0}この操作は取り消せません。"
        messageText = String.Format(messageText, vbCrLf)

        If MsgBox(messageText, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Deletion is a soft delete: the row stays with ENABLED = 0, and because getNewCode and
        ' the duplicate checks filter on ENABLED = 1, its code and login ID become reusable.
        updateValue("ENABLED") = 0
        whereValue("TANTOU_ID") = thisTantouId

        Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Writable)
            ma.UpdateData("M_TANTOU", updateValue, whereValue, True, False)
            ma.Commit()
        End Using

        '変更フラグをクリア
        Me.IsChanged = False

        System.Media.SystemSounds.Asterisk.Play()

        'OKで閉じる
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    '---------------------------------------------------------------------------------

    ''' <summary>
    ''' 新規IDの取得処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getNewId(ByVal ma As Fensavex.DB.MDBAssist) As Object
        Dim lastNo As Integer = 0
        Dim newNo As Integer = 0

        ' Highest positive ID plus one; IDs of 0 or below such as -999 are excluded, and ENABLED
        ' is not filtered, so soft-deleted IDs are not handed out again, e.g. IDs 1, 2 and 5 give
        ' 6, and a table with no positive IDs gives 1 from the passed 0.
        lastNo = CInt(ma.ExecuteScalar("TANTOU_ID", "M_TANTOU", " TANTOU_ID > 0", "TANTOU_ID DESC", 0))
        newNo = lastNo + 1

        Return newNo
    End Function

    ''' <summary>
    ''' 入力値チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkInputData() As Boolean

        Dim msg As String = ""
        Dim sql As String = ""
        Dim param As New Dictionary(Of String, Object)

        ' Trimmed text is written back into the box, so the value saved later is the one validated
        ' here.
        ltbUserCode.Text = ltbUserCode.Text.Trim

        ' Code checks are skipped for the -999 row, whose code box Load made read-only.
        If thisTantouId <> -999 Then

            If String.IsNullOrEmpty(ltbUserCode.Text) Then
                msg = "ユーザーコードが入力されていません。"
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                ltbUserCode.Focus()
                ltbUserCode.SelectAll()
                Return False
            End If

            If Not IsNumeric(ltbUserCode.Text) Then
                msg = "ユーザーコードが不正な値です。"
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                ltbUserCode.Focus()
                ltbUserCode.SelectAll()
                Return False
            End If

            ' Clash check among enabled rows other than this one; on insert thisTantouId still
            ' holds the constructor value, normally -1, so no existing row is excluded.
            sql = "SELECT * FROM M_TANTOU WHERE TANTOU_ID <> @wh_ID AND TANTOU_CODE = @wh_CODE AND ENABLED = 1"
            param("@wh_ID") = thisTantouId
            param("@wh_CODE") = ltbUserCode.Text

            Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)

                ' Any non-Nothing result is treated as a matching row, i.e. the code is taken.
                If ma.ExecuteScalar(sql, param, Nothing) IsNot Nothing Then

                    msg = "入力されたユーザーコードは{0}既に他のユーザーに割り当てられています。{0}{0}他のコードを入力してください。"
                    msg = String.Format(msg, vbLf)
                    MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                    ltbUserCode.Focus()
                    ltbUserCode.SelectAll()
                    Return False

                End If

            End Using

        End If

        txtUserName.Text = txtUserName.Text.Trim
        If String.IsNullOrEmpty(txtUserName.Text) Then
            msg = "ユーザー名が入力されていません。"
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            txtUserName.Focus()
            txtUserName.SelectAll()
            Return False
        End If

        txtLoginId.Text = txtLoginId.Text.Trim
        txtLoginPassword.Text = txtLoginPassword.Text.Trim

        ' Login ID and password must be both filled or both blank; the two emptiness flags differ
        ' only when exactly one is missing, e.g. ID "abc" with a blank password reports the
        ' password.
        If (String.IsNullOrEmpty(txtLoginId.Text) <> String.IsNullOrEmpty(txtLoginPassword.Text)) Then

            If String.IsNullOrEmpty(txtLoginId.Text) Then
                msg = "ログインIDが入力されていません。"
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                txtLoginId.Focus()
                txtLoginId.SelectAll()
            Else
                msg = "ログインパスワードが入力されていません。"
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                txtLoginPassword.Focus()
                txtLoginPassword.SelectAll()
            End If

            Return False
        End If

        ' The -999 row may not fall back to the both-blank case allowed above.
        If (thisTantouId = -999) Then


            If String.IsNullOrEmpty(txtLoginId.Text) Then
                msg = "管理者のログインIDは空に出来ません。"
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                txtLoginId.Focus()
                txtLoginId.SelectAll()
                Return False
            End If

            If String.IsNullOrEmpty(txtLoginPassword.Text) Then
                msg = "管理者のログインパスワードは空に出来ません。"
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                txtLoginPassword.Focus()
                txtLoginPassword.SelectAll()
                Return False
            End If
        End If

        ' Uniqueness is checked only for a non-blank login ID, so any number of users may have no
        ' login.
        If Not String.IsNullOrEmpty(txtLoginId.Text) Then
            param.Clear()

            sql = "SELECT * FROM M_TANTOU WHERE TANTOU_ID <> @wh_ID AND LOGIN_ID = @wh_LOGIN_ID AND ENABLED = 1"
            param("@wh_ID") = thisTantouId
            param("@wh_LOGIN_ID") = txtLoginId.Text

            Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)

                If ma.ExecuteScalar(sql, param, Nothing) IsNot Nothing Then

                    msg = "入力されたログインIDは既に他のユーザーに割り当てられています。"
                    msg = String.Format(msg, vbLf)
                    MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                    txtLoginId.Focus()
                    txtLoginId.SelectAll()
                    Return False
                End If


                ma.ExecuteReader("SELECT * FROM M_TANTOU")

                While ma.Read

                End While

            End Using

        End If

        ' True only after every check passes; the trims above stay applied even when a check
        ' fails.
        Return True

    End Function


End Class
