''' <summary>
''' A dialog that adds, edits or soft-deletes one M_CONTACT_FOLDER row, either a shared folder
''' (SHARE_TYPE -1) or one owned by a customer (SHARE_TYPE equal to the customer ID). The
''' constructor fixes the mode and IDs and sets which controls are usable. Load fills the fields
''' from the database for Update and Delete, and for Insert checks a radio button whose handler
''' proposes a new code. The Save and Delete buttons both go through saveData, which runs checkData
''' first, writes and commits in one read-write session, then closes with DialogResult.OK.
''' </summary>
Public Class FormEditMasterContactFolder

    ''' <summary>
    ''' モード
    ''' </summary>
    ''' <remarks></remarks>
    Private thisEditMode As EditMode = EditMode.Insert

    ''' <summary>
    ''' 編集対象の得意先ID
    ''' </summary>
    ''' <remarks></remarks>
    Private thisCustomerId As Long = -1

    ''' <summary>
    ''' 編集対象の対応履歴フォルダーコード
    ''' </summary>
    ''' <remarks></remarks>
    Private thisContactFolderId As Integer = -1


    ''' -------------------------------------------------------------------------------
    ''' <summary>
    '''     コンストラクタ</summary>
    ''' <remarks>
    ''' </remarks>
    ''' -------------------------------------------------------------------------------
    Public Sub New(ByVal edit_mode As EditMode, Optional ByVal customer_id As Long = -1, Optional ByVal contact_folder_id As Long = -1)
        InitializeComponent()
        ' The label starts as "S" when no folder ID is given; otherwise it starts as "C", and Load
        ' may then set it from the stored share type.
        If contact_folder_id < 0 Then
            ' 新規の共通フォルダー登録
            lblShareType.Text = "S"
        Else
            lblShareType.Text = "C"
        End If

        ' Without a customer ID only the shared option is offered, so an insert from here always
        ' gets SHARE_TYPE -1.
        If customer_id < 0 Then
            rdoShareType2.Visible = False
        End If

        ' The share type can only be chosen on Insert; on Update and Delete the radios just show
        ' the loaded value, and checkData relies on that value for its duplicate search.
        rdoShareType1.Enabled = False
        rdoShareType2.Enabled = False
        lblMessage.Visible = False
        Select Case edit_mode
            Case EditMode.Insert
                rdoShareType1.Enabled = True
                rdoShareType2.Enabled = True
            Case EditMode.Update
                lblMessage.Visible = True
            Case EditMode.Delete
                ltbCode.Enabled = False
                txtName.Enabled = False
                tsbSave.Visible = False
                tsbDelete.Visible = True
        End Select

        Me.thisEditMode = edit_mode
        Me.thisCustomerId = customer_id
        Me.thisContactFolderId = contact_folder_id

        ' Escapeキーに割り当てる
        Me.EscapeButton = Me.tsbExit
    End Sub


    ''' <summary>
    ''' ロード時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormEditMasterContactFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Checking rdoShareType1 raises rdoShareType_CheckedChanged, which fills ltbCode with the
        ' next shared code; IsChanged is reset afterwards, so that generated code does not count
        ' as a user edit.
        If Me.thisEditMode = EditMode.Insert Then
            Me.rdoShareType1.Checked = True
        Else
            ' Selects the folder by ID; if no row matches, the fields stay empty.
            Dim sql As String = "" & _
                vbLf & " SELECT" & _
                vbLf & "   *" & _
                vbLf & " FROM" & _
                vbLf & "   M_CONTACT_FOLDER" & _
                vbLf & " WHERE" & _
                vbLf & "   CONTACT_FOLDER_ID = " & Me.thisContactFolderId.ToString & _
                vbLf & " " & _
                vbLf & " "
            Using dba As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)
                dba.ExecuteReader(sql)
                If dba.Read = True Then
                    Me.ltbCode.Text = dba("CONTACT_FOLDER_CODE", "")
                    Me.txtName.Text = dba("CONTACT_FOLDER_NAME", "")

                    ' A negative share type marks a shared folder. In Update mode the resulting
                    ' CheckedChanged only updates lblShareType, because codes are generated only
                    ' on Insert.
                    Me.rdoShareType1.Checked = (dba("SHARE_TYPE", -1) < 0)
                    Me.rdoShareType2.Checked = Not (Me.rdoShareType1.Checked)
                End If
            End Using
        End If

        'まず値が変更されていないものとする
        IsChanged = False

    End Sub


    ''' <summary>
    ''' 表示時（ロード後に一度だけ）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormEditMasterContactFolder_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus goes to the name, since the code is either generated or read-only.
        Me.txtName.Focus()
        Me.txtName.SelectAll()

    End Sub

    ''' <summary>
    ''' 共通/専用チューニング時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoShareType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoShareType2.CheckedChanged, rdoShareType1.CheckedChanged
        Dim rdo As RadioButton = DirectCast(sender, RadioButton)
        ' CheckedChanged also fires on the button being unchecked; returning early means the work
        ' runs once per switch.
        If rdo.Checked = False Then Return
        If rdo.Name = Me.rdoShareType1.Name Then
            Me.lblShareType.Text = "S"
            If Me.thisEditMode = EditMode.Insert Then
                ' 新規登録でコードを自動生成する
                Me.ltbCode.Text = Me.getNewCode(-1)
            End If
        Else
            Me.lblShareType.Text = "C"
            If Me.thisEditMode = EditMode.Insert Then
                ' 新規登録でコードを自動生成する
                Me.ltbCode.Text = Me.getNewCode(Me.thisCustomerId)
            End If
        End If

    End Sub

    ''' <summary>
    ''' 新規コードの自動生成
    ''' </summary>
    ''' <param name="share_type"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getNewCode(ByVal share_type As Long) As String

        ' Finds the enabled folder with the highest numeric code in the same share type. VAL
        ' orders numerically, so "10" ranks above "9".
        Dim sql As String = "" & _
            vbLf & " SELECT TOP 1" & _
            vbLf & "   *" & _
            vbLf & " FROM" & _
            vbLf & "   M_CONTACT_FOLDER" & _
            vbLf & " WHERE" & _
            vbLf & "   SHARE_TYPE = " & share_type.ToString & _
            vbLf & "   AND ENABLED = " & 1.ToString & _
            vbLf & " ORDER BY" & _
            vbLf & "   VAL(CONTACT_FOLDER_CODE) DESC" & _
            vbLf & " " & _
            vbLf & " "
        ' Used when the share type has no enabled folder yet.
        Dim code As String = "01"
        Using dba As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)
            dba.ExecuteReader(sql)
            If dba.Read Then
                Dim lastCode As String = dba("CONTACT_FOLDER_CODE", "")
                ' Example: last code "007" becomes 8.
                Dim c As Long = CInt(lastCode) + 1
                ' Results of 999999 or more are held at 999999.
                If 999999 <= c Then
                    code = "999999"
                Else
                    ' The format is one zero per digit of the last code, so 8 with width 3 becomes
                    ' "008"; a result wider than that, such as 100 from "99", is printed in full.
                    code = c.ToString("0".PadLeft(lastCode.Length, "0"c))
                End If
            End If
        End Using
        Return code
    End Function



    ''' <summary>
    ''' ボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsbExit.Click, tsbDelete.Click
        Select Case True
            ' Save and Delete share one path; saveData picks insert, update or soft delete from
            ' the mode.
            Case sender Is Me.tsbSave, sender Is Me.tsbDelete
                Call Me.saveData()
            Case sender Is Me.tsbExit
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' ID新規生成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getNewId(ByVal ma As Fensavex.DB.MDBAssist) As Long

        ' Takes the caller's open read-write MDBAssist so the ID is read in the same session that
        ' inserts it; the new ID is the highest existing ID plus one, or 1 for an empty table.
        Dim sql As String = "" & _
            vbLf & " SELECT" & _
            vbLf & "   *" & _
            vbLf & " FROM" & _
            vbLf & "   M_CONTACT_FOLDER" & _
            vbLf & " ORDER BY" & _
            vbLf & "   CONTACT_FOLDER_ID DESC" & _
            vbLf & " " & _
            vbLf & " "
        Dim newNum As Long = 1
        ma.ExecuteReader(sql)
        If ma.Read = True Then
            newNum = ma("CONTACT_FOLDER_ID", 0) + 1
        End If
        Return newNum
    End Function

    ''' <summary>
    ''' データの保存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub saveData()
        ' Nothing is written when the permission check or the input check fails, and the form
        ' stays open.
        If DataBase.CheckWritePermission(True) = False Then Return
        ' 値が不正の場合は保存不可
        If Me.checkData() = False Then Return

        Dim data As New Dictionary(Of String, Object)
        Dim whereList As New Dictionary(Of String, Object)
        Using dba As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadWrite)

            Select Case thisEditMode
                Case EditMode.Insert
                    data("CONTACT_FOLDER_ID") = Me.getNewId(dba)
                    data("CONTACT_FOLDER_CODE") = Me.ltbCode.Text
                    data("CONTACT_FOLDER_NAME") = Me.txtName.Text
                    ' Both dates get the same formatted time stamp on insert.
                    data("LST_ADD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
                    data("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
                    ' The shared radio stores -1; the customer radio stores this form's customer
                    ' ID.
                    data("SHARE_TYPE") = IIf(Me.rdoShareType1.Checked = True, -1, Me.thisCustomerId)
                    data("ENABLED") = 1

                    dba.InsertData("M_CONTACT_FOLDER", data, True, False)

                Case EditMode.Update

                    ' Update changes only code, name and update date; share type and ENABLED keep
                    ' their stored values.
                    data("CONTACT_FOLDER_CODE") = Me.ltbCode.Text
                    data("CONTACT_FOLDER_NAME") = Me.txtName.Text
                    data("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

                    whereList("CONTACT_FOLDER_ID") = Me.thisContactFolderId
                    dba.UpdateData("M_CONTACT_FOLDER", data, whereList, True, False)

                Case EditMode.Delete
                    ' Delete only disables the row, so getNewId still counts its ID and getNewCode
                    ' ignores its code.
                    data("ENABLED") = 0
                    data("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
                    whereList("CONTACT_FOLDER_ID") = Me.thisContactFolderId
                    dba.UpdateData("M_CONTACT_FOLDER", data, whereList, True, False)

                    ' 対応履歴ヘッダーも更新する
                    data.Clear()
                    ' data is cleared first so ENABLED and the date are not written to
                    ' T_CONTACT_HEAD; the same whereList moves every header that used this folder
                    ' to folder ID -1.
                    data("CONTACT_FOLDER_ID") = -1
                    dba.UpdateData("T_CONTACT_HEAD", data, whereList, True, False)

            End Select

            ' All writes of one save are committed together here; an exception earlier skips the
            ' commit and the close.
            dba.Commit()
        End Using
        'まだ値が変更されていないものとする
        IsChanged = False
        '保存完了メッセージ
        System.Media.SystemSounds.Asterisk.Play()
        ' OK is returned only after a successful commit; tsbExit returns Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub




    ''' <summary>
    ''' 入力データのチェック
    ''' </summary>
    ''' <returns>チェックが正常にパスしたらtrueを返します（逆ではないです注意）</returns>
    ''' <remarks>データチェックがNGの場合、メッセージを表示します</remarks>
    Private Function checkData() As Boolean

        ' The code is checked untrimmed, so a code of only spaces passes this test.
        If Me.ltbCode.Text = "" Then
            MsgBox("コードが入力されていません。", MsgBoxStyle.Information, Me.Text)
            Me.ltbCode.Focus()
            Me.ltbCode.SelectAll()
            Return False
        End If

        ' The trimmed name is written back to the text box, so saveData stores the trimmed value.
        Me.txtName.Text = Me.txtName.Text.Trim
        If Me.txtName.Text = "" Then
            MsgBox("名称が入力されていません。", MsgBoxStyle.Information, Me.Text)
            Me.txtName.Focus()
            Me.txtName.SelectAll()
            Return False
        End If

        ' A code may repeat across share types, but not among enabled folders of one share type.
        If Me.thisEditMode <> EditMode.Delete Then
            ' コードの重複チェック
            Dim whereList As New Dictionary(Of String, Object)
            Dim sql As String = "" & _
                "SELECT * FROM {0} " & _
                "WHERE CONTACT_FOLDER_CODE = @wh_CODE " & _
                "AND SHARE_TYPE = {1} " & _
                "AND ENABLED = {2}"
            ' {1} becomes -1 for shared or the customer ID, and {2} limits the search to enabled
            ' rows.
            sql = String.Format(sql, "M_CONTACT_FOLDER", If(rdoShareType1.Checked, "-1", Me.thisCustomerId.ToString), 1)
            whereList("@wh_CODE") = Me.ltbCode.Text.Trim()
            If Me.thisEditMode = EditMode.Update Then
                ' 更新時は自身のID以外で比較します
                sql += " AND CONTACT_FOLDER_ID <> @wh_ID"
                ' Without excluding its own ID, an unchanged code would match the record being
                ' edited.
                whereList("@wh_ID") = Me.thisContactFolderId
            End If
            Using dba As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)
                dba.ExecuteReader(sql, whereList)
                If dba.Read Then
                    MsgBox("そのコードは既に登録されています。", MsgBoxStyle.Information, Me.Text)
                    Me.ltbCode.Focus()
                    Me.ltbCode.SelectAll()
                    Return False
                End If
            End Using

        Else
            ' Delete still needs a non-empty code and name, then a Yes answer; any other answer
            ' writes nothing.
            If Me.thisEditMode = EditMode.Delete Then
                Dim message As String = "現在表示中のデータを削除します。" & vbLf & "よろしいですか？" & vbLf & vbLf & "尚、この操作は取り消せません。"
                If MsgBox(message, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then
                    Return False
                End If
            End If
        End If
        Return True

    End Function


End Class
