' Provides a dialog for adding, editing or deleting one person linked to a customer, stored as a
' row in M_CUSTOMER_OFFICIAL. The constructor fixes the customer, the mode and the record ID. On
' load the form shows either a proposed next code or the stored row, and in delete mode it locks
' every field. The OK button validates the input, then saves or deletes inside one transaction,
' after which RefreshNumbering rewrites OFFICIAL_NO for that customer. isCompleted tells the OK
' handler whether to close with DialogResult.OK; otherwise the dialog stays open.
Imports Dsr
Imports Dsr.DB
Imports System.Data.OleDb
Imports System.Media
Imports DsrControlLib

Public Class FormEditOfficial
    '----------------------------------------------------------
    ' フィールド

    Private targetCustomerId As Long = -1  ' 対象得意先ID
    ''' <summary>
    ''' -1 means no ID is known yet. SaveData finds no row for it and replaces it with a fresh ID
    ''' from getNewId.
    ''' </summary>
    Private targetOfficialId As Long = -1  ' 既存：更新対象ID，新規：-1
    Private thisEditMode As EditMode = EditMode.Insert
    ''' <summary>
    ''' Set only at the successful end of SaveData or DeleteData, and never reset to False
    ''' afterwards.
    ''' </summary>
    Private isCompleted As Boolean = False  ' 保存・削除が完了したか

    '----------------------------------------------------------
    ' publicプロパティ

    '    会社名
    Public Property CompanyName() As String
        Get
            CompanyName = Me.txtOfficialCompany.Text
        End Get
        Set(ByVal value As String)
            Me.txtOfficialCompany.Text = value
        End Set
    End Property

    '----------------------------------------------------------
    ' publicメソッド

    ' コンストラクタ
    Public Sub New(ByVal customer_id As Long, ByVal edit_mode As EditMode, Optional ByVal official_id As Long = -1)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' Stored before Load runs, because Load picks its path from these values.
        targetCustomerId = customer_id
        targetOfficialId = official_id
        thisEditMode = edit_mode
    End Sub

    Private Sub FormEditOfficial_Load(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles Me.Load
        ' The combo is filled first so that GetOfficialData's SelectedValue assignment has items
        ' to match.
        DataBase.Master.InitOfficialTypeComboBox(Me.cmbOfficialType, "")
        Dim buf As String = ""
        Select Case thisEditMode
            Case EditMode.Insert
                GetNewCode()
                buf = "関係者情報－新規登録"
            Case EditMode.Update
                GetOfficialData()
                buf = "関係者情報－修正"
            Case EditMode.Delete
                GetOfficialData()
                btnOK.Text = "削除"
                buf = "関係者情報－削除"
                Me.ltbOfficialCode.ReadOnly = True
                Me.cmbOfficialType.Enabled = False
                Me.txtOfficialName.ReadOnly = True
                Me.txtOfficialKana.ReadOnly = True
                Me.ltbOfficialTel.ReadOnly = True
                Me.txtOfficialMail.ReadOnly = True
                Me.txtOfficialCompany.ReadOnly = True
                Me.txtOfficialUnit.ReadOnly = True
                Me.txtOfficialPost.ReadOnly = True
                Me.txtOfficialMemo.ReadOnly = True

        End Select
        Me.Text = buf
        Me.ltbOfficialCode.Focus()
        Me.ltbOfficialCode.SelectAll()
        IsChanged = False
    End Sub

    Private Sub FormEditOfficial_Shown(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    ' OKボタン
    Private Sub _btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Validation also runs in delete mode, so a duplicate code or a blank name blocks a delete
        ' as well.
        If CheckInputValue() = False Then
            Exit Sub
        End If
        '  保存
        Select Case thisEditMode
            Case EditMode.Insert, EditMode.Update
                SaveData()
            Case EditMode.Delete
                DeleteData()
        End Select
        ' Stays False when write permission is refused or the delete prompt is declined, which
        ' keeps the dialog open.
        If isCompleted = False Then
            Exit Sub
        End If
        IsChanged = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ' キャンセルボタン
    Private Sub _btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

    End Sub

    '   新規更新対象の番号を取得
    Public Sub getNewId(ByVal ma As MDBAssist)

        ' 件数を取得
        Dim maxId As Long
        Dim where As String = ""

        where = "CUSTOMER_ID = " & targetCustomerId.ToString()
        ' Reads OFFICIAL_ID ordered descending, so the first value is the highest for this
        ' customer, with 0 passed as the fallback. For example, IDs 1, 2 and 5 give a new ID of 6.
        maxId = ma.ExecuteScalar("OFFICIAL_ID", "M_CUSTOMER_OFFICIAL", where, "OFFICIAL_ID DESC", 0)
        ' Called with SaveData's transactional MDBAssist, so the number is taken inside the same
        ' transaction as the insert.
        targetOfficialId = maxId + 1

    End Sub

    Private Sub GetNewCode()
        Dim where As String
        Dim order As String

        '   該当するレコードを取得する
        where = "CUSTOMER_ID = " & targetCustomerId.ToString()
        ' VAL sorts codes by their number, so "10" ranks above "9". Plain text ordering would pick
        ' "9".
        order = "VAL(OFFICIAL_CODE) DESC"
        Dim maxcode As String = "0"
        Using dba As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Dim buf As Object
            buf = dba.ExecuteScalar("OFFICIAL_CODE", _
                    "M_CUSTOMER_OFFICIAL", _
                       where, _
                       order, _
                        "")
            ' No matching row leaves buf empty or Nothing, and both fail IsNumeric below.
            maxcode = buf
        End Using
        '   該当するレコードが無い場合
        If IsNumeric(maxcode) = True Then
            ' The width of the highest code is kept so zero padding survives: "0042" becomes 43
            ' and then "0043". "99" becomes "100", because PadLeft never shortens a string.
            Dim keta As Integer = maxcode.Length

            maxcode = CLng(maxcode) + 1
            maxcode = maxcode.ToString.PadLeft(keta, "0")
        Else
            ' When the customer has no numeric code, numbering starts at "0001".
            maxcode = "0001"
        End If
        Me.ltbOfficialCode.Text = maxcode

    End Sub

    ''' <summary>
    ''' Rejects a code already used by another record of the same customer. For a new record
    ''' targetOfficialId is -1, so every existing record is compared. Also rejects a name that is
    ''' empty after trimming; the trimmed text is written back, so that is what gets saved.
    ''' </summary>
    Private Function CheckInputValue() As Boolean
        Dim sql As String
        Dim params As New Generic.Dictionary(Of String, Object)

        '   その関係者コードを有する別のレコードがないか検索
        sql = "SELECT OFFICIAL_CODE FROM M_CUSTOMER_OFFICIAL" & _
                " WHERE CUSTOMER_ID = @wh_ID1 AND OFFICIAL_ID <> @wh_ID2 AND OFFICIAL_CODE = @wh_CODE"
        params("@wh_ID1") = targetCustomerId
        params("@wh_ID2") = targetOfficialId
        params("@wh_CODE") = Me.ltbOfficialCode.Text
        Dim o As Object = Nothing
        Using dba As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            o = dba.ExecuteScalar(sql, params, Nothing)
            ' Any returned row means the code conflicts with another record.
            If Not o Is Nothing Then
                Dim Msg As String = _
                    "入力された関係者コードは" & vbLf & _
                    "既に他の関係者に割り当てられています。" & vbLf & vbLf & _
                    "他のコードを入力してください。"
                MsgBox(Msg, MsgBoxStyle.Information, Text)
                Me.ltbOfficialCode.Focus()
                Me.ltbOfficialCode.SelectAll()
                Return False
            End If
        End Using
        '   前後のスペースを取り除く
        Me.txtOfficialName.Text = Me.txtOfficialName.Text.Trim()
        '   関係者名が入力されているか
        If Me.txtOfficialName.Text = "" Then
            Dim Msg As String = "関係者名が入力されていません。"
            MsgBox(Msg, MsgBoxStyle.Information, Text)
            Me.txtOfficialName.Focus()
            Me.txtOfficialName.SelectAll()
            Return False
        End If

        Return True
    End Function

    '   更新データを取得する
    Sub GetOfficialData()

        Dim sql As String
        '   該当するレコードを取得する
        sql = "SELECT * FROM M_CUSTOMER_OFFICIAL WHERE CUSTOMER_ID = @wh_ID1 AND OFFICIAL_ID = @wh_ID2"
        Dim params As New Generic.Dictionary(Of String, Object)
        params("@wh_ID1") = targetCustomerId
        params("@wh_ID2") = targetOfficialId
        '
        Using dba As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            dba.ExecuteReader(sql, params)
            ' If no row matches, the controls keep their current contents.
            While dba.Read()
                Me.ltbOfficialCode.Text = dba("OFFICIAL_CODE", "")
                Me.cmbOfficialType.SelectedValue = CInt(dba("OFFICIAL_TYPE_ID", -1))
                Me.txtOfficialName.Text = dba("OFFICIAL_NAME", "")
                Me.txtOfficialKana.Text = dba("OFFICIAL_KANA", "")
                Me.ltbOfficialTel.Text = dba("OFFICIAL_TEL", "")
                Me.txtOfficialMail.Text = dba("OFFICIAL_MAIL", "")
                Me.txtOfficialCompany.Text = dba("OFFICIAL_COMPANY_NAME", "")
                Me.txtOfficialUnit.Text = dba("OFFICIAL_UNIT", "")
                Me.txtOfficialPost.Text = dba("OFFICIAL_POST", "")
                Me.txtOfficialMemo.Text = dba("OFFICIAL_MEMO", "")
            End While
        End Using
    End Sub

    Private Sub SaveData()
        ' Without write permission it returns early and isCompleted stays False.
        If DataBase.CheckWritePermission(True) = False Then
            Return
        End If
        '   データを更新する
        Dim keys As New Generic.Dictionary(Of String, Object)
        Dim cols As New Generic.Dictionary(Of String, Object)

        keys("@wh_ID1") = targetCustomerId
        keys("@wh_ID2") = targetOfficialId
        Dim sql As String
        sql = " SELECT OFFICIAL_CODE FROM M_CUSTOMER_OFFICIAL" & _
                " WHERE CUSTOMER_ID = @wh_ID1 AND OFFICIAL_ID = @wh_ID2"

        Using dba As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ' This existence check chooses insert or update. An Update-mode record that no longer
            ' exists is recreated under a fresh ID.
            Dim ExistData As Object = dba.ExecuteScalar(sql, keys, Nothing)
            '   なければ、新規関係者IDを採番する
            If ExistData Is Nothing Then
                getNewId(dba)
                cols("CUSTOMER_ID") = targetCustomerId
                cols("OFFICIAL_ID") = targetOfficialId
                ' Only the key columns are inserted here. The UpdateData below fills in the rest,
                ' so one path serves both new and existing records.
                dba.InsertData("M_CUSTOMER_OFFICIAL", cols, True, False)
            End If
            cols.Clear()
            keys.Clear()
            Dim ot As Object = Me.cmbOfficialType.SelectedValue
            ' No type selected is stored as -1.
            If ot Is Nothing Then
                ot = -1
            End If
            keys("CUSTOMER_ID") = targetCustomerId
            keys("OFFICIAL_ID") = targetOfficialId
            ' Cleared here; RefreshNumbering assigns the real numbers before commit.
            cols("OFFICIAL_NO") = -1
            cols("OFFICIAL_CODE") = Me.ltbOfficialCode.Text
            cols("OFFICIAL_TYPE_ID") = ot
            cols("OFFICIAL_NAME") = Me.txtOfficialName.Text
            cols("OFFICIAL_KANA") = Me.txtOfficialKana.Text
            cols("OFFICIAL_TEL") = Me.ltbOfficialTel.Text
            cols("OFFICIAL_MAIL") = Me.txtOfficialMail.Text
            cols("OFFICIAL_COMPANY_NAME") = Me.txtOfficialCompany.Text
            cols("OFFICIAL_UNIT") = Me.txtOfficialUnit.Text
            cols("OFFICIAL_POST") = Me.txtOfficialPost.Text
            cols("OFFICIAL_MEMO") = Me.txtOfficialMemo.Text
            dba.UpdateData("M_CUSTOMER_OFFICIAL", cols, keys, True, False)

            '   番号を更新
            RefreshNumbering(dba)

            ' Committing after renumbering puts the row change and the new numbering in the same
            ' transaction.
            dba.Commit()
        End Using
        SystemSounds.Asterisk.Play()
        isCompleted = True

    End Sub

    Private Sub DeleteData()
        If DataBase.CheckWritePermission(True) = False Then
            Return
        End If

        Dim msg As String = _
            "この関係者データを削除しますか？" & vbLf & _
            "削除すると元には戻せません。" & vbLf & vbLf & _
            "よろしいですか？"
        ' Only Yes continues. Any other answer leaves isCompleted False.
        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
            '   データを更新する
            Dim keys As New Generic.Dictionary(Of String, Object)

            keys("CUSTOMER_ID") = targetCustomerId
            keys("OFFICIAL_ID") = targetOfficialId
            Using dba As New MDBAssist(MDBAssist.OpenMode.Transaction)
                dba.DeleteData("M_CUSTOMER_OFFICIAL", keys, True, False)

                ' Renumbering after the delete lets the remaining rows move up into the freed
                ' numbers.
                RefreshNumbering(dba)

                dba.Commit()
            End Using
            MsgBox("削除しました。", MsgBoxStyle.Information, Text)
            isCompleted = True
        End If
    End Sub


    '
    '   機能：      重複のない番号を振る
    '   関数名：    RefreshNumbering
    '   引数：      ma
    '   戻り値：    なし
    Private Sub RefreshNumbering(ByVal ma As MDBAssist)

        Dim params As New Generic.Dictionary(Of String, Object)
        Dim param_k As New Generic.Dictionary(Of String, Object)
        Dim sql As String

        sql = "SELECT * FROM M_CUSTOMER_OFFICIAL WHERE CUSTOMER_ID = @wh_ID" & _
                " ORDER BY VAL(OFFICIAL_CODE) ASC"

        Dim sqls As New Generic.List(Of String)
        Dim i As Integer = 1

        '   すべての番号をいったん削除する
        param_k.Clear()
        param_k("CUSTOMER_ID") = targetCustomerId
        params("OFFICIAL_NO") = -1
        ' First sets OFFICIAL_NO to -1 on every row of the customer, so rows outside the first
        ' three lose any old number.
        ma.UpdateData("M_CUSTOMER_OFFICIAL", params, param_k, True, False)
        '
        param_k.Clear()
        param_k("@wh_ID") = targetCustomerId
        ma.ExecuteReader(sql, param_k)

        Dim oid As Long

        Do While ma.Read()
            ' Only the first three rows by numeric code get 1, 2 and 3. For example, codes 0002,
            ' 0010, 0003 and 0001 give 0001=1, 0002=2, 0003=3, and 0010 stays at -1.
            If i <= 3 Then
                oid = ma("OFFICIAL_ID", -1)

                ' The values are written straight into the SQL text; i and targetCustomerId are
                ' numbers, and oid is read back from the table.
                sql = String.Format("UPDATE M_CUSTOMER_OFFICIAL SET OFFICIAL_NO = {0}" & _
                                    " WHERE CUSTOMER_ID = {1} AND OFFICIAL_ID = {2}", _
                                    i, targetCustomerId, oid)
                ' The statements are collected and run after the loop, so no update is issued
                ' while the reader on ma is still being read.
                sqls.Add(sql)

                i = i + 1
            Else
                Exit Do
            End If
        Loop

        For Each sql In sqls
            ma.ExecuteNonQuery(sql, True, False)
        Next

    End Sub

    Private Sub FormEditOfficial_NeedToSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' Routes this event through the OK button, so the same validation and completion checks
        ' apply.
        Me.btnOK.PerformClick()
    End Sub
End Class
