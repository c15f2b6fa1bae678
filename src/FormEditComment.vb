' Implements a dialog for writing, viewing, checking or deleting a single T_REPORT_COMMENT record
' addressed from one user to another. The constructor records the mode and either the recipient's
' id or the comment's id. The Load handler either prepares a blank comment or reads the stored
' record and enables controls according to the current user's role. The save, delete and exit
' toolbar buttons share one click handler, and each path closes the form with an OK or Cancel
' result.
Imports Dsr
Imports Dsr.DB

Public Class FormEditComment
    Inherits TelreLin.BaseForm

    ''' <summary>
    ''' Stays -1 until the comment id is known: it is passed in for Update and Delete, and assigned
    ''' during save for Insert.
    ''' </summary>
    Dim thisCommentId As Int64 = -1
    ''' <summary>
    ''' Used only in Insert mode, as the recipient written to TO_TANTOU_ID.
    ''' </summary>
    Dim thisToTantouId As Int32 = -1
    Dim thisEditMode As EditMode = EditMode.Insert
    Dim thisDate As New Date

    ''' <summary>
    ''' The meaning of any_id depends on edit_mode. For Insert it is the recipient's user id, and
    ''' for other modes it is the comment id. An omitted ymd leaves the default Date value.
    ''' </summary>
    Public Sub New(ByVal edit_mode As EditMode, ByVal any_id As Int64, Optional ByVal ymd As Date = Nothing)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        thisEditMode = edit_mode
        Select Case edit_mode
            Case EditMode.Insert
                thisToTantouId = CInt(any_id)

            Case Else
                thisCommentId = any_id
        End Select
        ' For Update and Delete this date is replaced by the stored SDATE when the record is
        ' loaded.
        thisDate = ymd
        Me.EscapeButton = tsbExit
    End Sub
    Private Sub FormEditComment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tantou_name As String
        ' Insert mode hides the check box and check date, because a new comment cannot yet have
        ' been checked.
        Select Case thisEditMode
            Case EditMode.Insert
                tantou_name = getTantouName(thisToTantouId)
                Me.Text = String.Format("{0:yyyy/MM/dd}へのコメント", thisDate)
                Me.lblFromTo.Text = String.Format("{0}さんへのコメントを記述してください。", tantou_name)
                Me.chkStatus.Visible = False
                Me.txtCheckDate.Visible = False
            Case EditMode.Update, EditMode.Delete
                getCommentData()

        End Select
        ' Reset after the controls are filled, so the form starts out unchanged.
        Me.IsChanged = False
    End Sub

    ''' <summary>
    ''' Loads the comment by id and sets the controls according to whether the current user is the
    ''' sender, the recipient or neither. The sender can edit and delete. The recipient can only
    ''' tick the checked box and save. Anyone else gets a read-only view with no save or delete.
    ''' </summary>
    Private Sub getCommentData()
        Dim sql As String, param As Dictionary(Of String, Object)
        sql = "SELECT * FROM T_REPORT_COMMENT WHERE COMMENT_ID = @wh_ID"
        param = New Dictionary(Of String, Object)
        param("@wh_ID") = thisCommentId

        Dim detail As String, from_tantou_id As Int32, to_tantou_id As Int32
        Dim from_tantou_name As String, to_tantou_name As String, status As Integer
        Dim fromtoformat As String, s_date As Date
        Dim ndate As Date?
        Using mst As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            mst.ExecuteReader(sql, param)
            While (mst.Read())
                from_tantou_id = mst("FROM_TANTOU_ID", -1)
                to_tantou_id = mst("TO_TANTOU_ID", -1)
                status = mst("STATUS", 0)
                s_date = mst("SDATE", Utility.MySetting.MinDate)
                from_tantou_name = ""
                to_tantou_name = ""
                fromtoformat = ""
                thisDate = s_date
                Me.Text = String.Format("{0:yyyy/MM/dd}へのコメント", thisDate)
                If from_tantou_id = Utility.User.Current.Id Then
                    ' from current user to specific user
                    from_tantou_name = getTantouName(to_tantou_id)
                    fromtoformat = "{0}さんへのコメントを記述してください。"
                    Me.txtDetail.ReadOnly = False
                    Me.chkStatus.Visible = False
                    Me.txtCheckDate.Visible = False
                    Me.chkStatus.AutoCheck = False
                    Me.lblFromTo.Text = String.Format(fromtoformat, from_tantou_name)
                    Me.tsbSave.Visible = True
                    Me.tsbDelete.Visible = True
                ElseIf to_tantou_id = Utility.User.Current.Id Then
                    ' from specific user to current user
                    from_tantou_name = getTantouName(from_tantou_id)
                    fromtoformat = "{0}さんからのコメントです。"
                    Me.txtDetail.ReadOnly = True
                    Me.chkStatus.Visible = True
                    Me.txtCheckDate.Visible = True
                    Me.lblFromTo.Text = String.Format(fromtoformat, from_tantou_name)
                    Me.tsbSave.Visible = True
                    Me.tsbDelete.Visible = False
                Else
                    ' from other user to other user
                    from_tantou_name = getTantouName(from_tantou_id)
                    to_tantou_name = getTantouName(to_tantou_id)
                    fromtoformat = "{0}さんから{1}さんへのコメントです。"
                    Me.txtDetail.ReadOnly = True
                    Me.chkStatus.Visible = False
                    Me.txtCheckDate.Visible = False
                    Me.lblFromTo.Text = String.Format(fromtoformat, from_tantou_name, to_tantou_name)
                    Me.tsbSave.Visible = False
                    Me.tsbDelete.Visible = False
                End If

                ' A stored check date overrides the role settings above. It makes the text
                ' read-only and shows the check controls. If the viewer is the sender, saving is
                ' also hidden, while delete stays visible. For example, a sender opening a checked
                ' comment sees it read-only and can only delete it.
                ndate = mst("CHECK_DATE", Nothing)
                If ndate Is Nothing Then
                    Me.txtCheckDate.Text = ""
                Else
                    Dim c_date As Date = ndate
                    Me.txtDetail.ReadOnly = True
                    Me.chkStatus.Visible = True
                    Me.txtCheckDate.Visible = True
                    Me.txtCheckDate.Text = c_date.ToString("yyyy/MM/dd HH:mm")
                    If from_tantou_id = Utility.User.Current.Id Then
                        ' hide saveImage if comment is sent from user
                        Me.tsbSave.Visible = False
                    End If

                End If
                Me.txtDetail.Text = mst("DETAIL", "")
                ' STATUS 1 means checked, which matches the 1/0 written by saveData.
                Me.chkStatus.Checked = (status = 1)

            End While
        End Using

    End Sub
    ''' <summary>
    ''' Returns the TANTOU_NAME stored in M_TANTOU for the given id. The label formats use this
    ''' name.
    ''' </summary>
    Private Function getTantouName(ByVal tantou_id As Int32) As String
        Dim namae As String = ""
        Using mst As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            namae = mst.ExecuteScalar("TANTOU_NAME", "M_TANTOU", "TANTOU_ID = " & tantou_id.ToString, "", "")
        End Using
        Return namae
    End Function
    ''' <summary>
    ''' One handler serves all three toolbar buttons and picks the action by comparing the sender
    ''' with each button.
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsbExit.Click, tsbDelete.Click
        Select Case True
            Case sender Is tsbSave
                Me.saveData()

            Case sender Is tsbDelete
                Me.deleteData()

            Case sender Is tsbExit
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()

        End Select
    End Sub
    ''' <summary>
    ''' Routes a base-form save request through the save button, so it follows the same path as a
    ''' user click.
    ''' </summary>
    Private Sub FormEditComment_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        Me.tsbSave.PerformClick()
    End Sub
    Private Sub saveData()
        If Database.CheckWritePermission(True) = False Then
            Return
        End If
        Dim param As New Dictionary(Of String, Object)
        Dim namae As String
        Dim whParam As New Dictionary(Of String, Object)

        ' データ保存及び画面遷移
        namae = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Using mst As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Update)
            ' A new comment id is one more than the highest existing COMMENT_ID, or 1 for an empty
            ' table because the default is 0. For example, a maximum of 41 gives 42.
            If (thisEditMode = EditMode.Insert) Then
                Dim maxId As Int64 = mst.ExecuteScalar("COMMENT_ID", _
                                                       "T_REPORT_COMMENT", _
                                                       "", _
                                                       "COMMENT_ID DESC", _
                                                       0)
                thisCommentId = maxId + 1
                param("COMMENT_ID") = thisCommentId
                param("SDATE") = thisDate.ToString("yyyy/MM/dd")
                param("FROM_TANTOU_ID") = Utility.User.Current.Id
                param("TO_TANTOU_ID") = thisToTantouId
                param("LST_ADD_DATE") = namae
                param("LST_UPD_DATE") = namae
                ' The insert writes only the key, date, parties and timestamps. The editable
                ' fields are filled by the update below, which runs for every mode.
                mst.InsertData("T_REPORT_COMMENT", param, True, False)
            End If

            param.Clear()
            param("DETAIL") = Me.txtDetail.Text
            param("STATUS") = If(Me.chkStatus.Checked, 1, 0)
            ' An unchecked comment stores a null check date. A checked one gets the current
            ' timestamp, so saving again while the box is ticked refreshes the check date.
            param("CHECK_DATE") = DBNull.Value
            If Me.chkStatus.Checked Then
                param("CHECK_DATE") = namae
            End If
            param("LST_UPD_DATE") = namae
            whParam("COMMENT_ID") = thisCommentId
            mst.UpdateData("T_REPORT_COMMENT", param, whParam, True, False)

            ' The insert and the update are committed together in one call.
            mst.Commit()

        End Using

        System.Media.SystemSounds.Asterisk.Play()
        Me.IsChanged = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    ''' <summary>
    ''' Removes the record identified by thisCommentId, then closes the form with OK just as a save
    ''' does.
    ''' </summary>
    Private Sub deleteData()
        If Database.CheckWritePermission(True) = False Then
            Return
        End If
        Dim real_name As String, wh_param As New Dictionary(Of String, Object)
        real_name = "現在表示中のコメントを削除します。"

        wh_param("COMMENT_ID") = thisCommentId


        Using mst As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Update)
            mst.DeleteData("T_REPORT_COMMENT", wh_param, True, False)
            mst.Commit()
        End Using

        System.Media.SystemSounds.Asterisk.Play()
        Me.IsChanged = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub txtDetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDetail.KeyDown
        ' Pressing Escape in the detail box runs the exit button's cancel-and-close path.
        If e.KeyCode = Keys.Escape Then
            Me.tsbExit.PerformClick()
        End If
    End Sub

End Class
