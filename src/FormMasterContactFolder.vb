Option Explicit On 

Public Class FormMasterContactFolder
    Inherits BaseForm

    ''' <summary>
    ''' Starts as Cancel and becomes OK once any edit dialog returns OK, so the caller learns
    ''' whether folders changed even if the user later leaves with the exit button.
    ''' </summary>
    Private editResult As DialogResult = DialogResult.Cancel

    ''' <summary>
    ''' Defaults to -1, which is the SHARE_TYPE value of shared folders; with -1 the list query
    ''' matches shared folders only, while a value such as 42 lists shared folders plus those whose
    ''' SHARE_TYPE is 42.
    ''' </summary>
    Private thisCustomerId As Long = -1

    Public Sub New(Optional ByVal target_customer_id As Long = -1)
        MyBase.New()

        'この呼び出しはデザイナーで必要です。
        InitializeComponent()
        Me.EscapeButton = tsbExit
        '初期化の後で初期化を追加します。
        Me.thisCustomerId = target_customer_id
    End Sub

    ''' <summary>
    ''' Runs after the exit button has set DialogResult to Cancel and replaces it with editResult,
    ''' so closing after a saved edit still reports OK.
    ''' </summary>
    Private Sub FormMasterContactFolder_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.DialogResult = editResult
    End Sub

    Private Sub FormMasterContactFolder_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call getList()
    End Sub

    Private Sub getList()

        ' Ordering by SHARE_TYPE puts shared folders (-1) before customer folders, and VAL sorts
        ' codes numerically, so code "10" follows "9".
        Dim query As String = "" & _
            vbLf & " SELECT" & _
            vbLf & "   *" & _
            vbLf & " FROM" & _
            vbLf & "   M_CONTACT_FOLDER" & _
            vbLf & " WHERE" & _
            vbLf & "   ( SHARE_TYPE = -1" & _
            vbLf & "     OR SHARE_TYPE = {0} )" & _
            vbLf & "   AND ENABLED = " & (1).ToString & _
            vbLf & " ORDER BY" & _
            vbLf & "   SHARE_TYPE ASC" & _
            vbLf & "  ,VAL(CONTACT_FOLDER_CODE) ASC" & _
            vbLf & " " & _
            vbLf & " "
        ' The {0} placeholder is filled with thisCustomerId.
        query = String.Format(query, thisCustomerId)


        '一覧クリア
        dgv.Rows.Clear()

        'MDBオブジェクトの生成
        Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)

            Dim id As Long
            Dim code As String
            Dim name As String
            Dim share_type As Long
            Dim share_type_name As String
            Dim share_type_code As String
            Dim img As Image

            'データリーダーの取得
            db.ExecuteReader(query)

            '取得レコード数分ループ
            While db.Read
                id = CLng(db.Item("CONTACT_FOLDER_ID", -1))
                code = CStr(db.Item("CONTACT_FOLDER_CODE", ""))
                name = db.Item("CONTACT_FOLDER_NAME", "")
                share_type = CType(db.Item("SHARE_TYPE", -1), Long)

                share_type_name = ""
                share_type_code = "S" '同じコードなら共有の証'
                ' A negative share type counts as shared and gets prefix "S" and image 0, any
                ' other value gets "C" and image 1; a shared folder with code "3" shows as "S3".
                If share_type < 0 Then
                    share_type_code = "S" '共有'
                    share_type_name = "共通"
                    img = il.Images(0)
                Else
                    share_type_code = "C" '個別'
                    share_type_name = "個別"
                    img = il.Images(1)
                End If

                'グリッドへ書き込み
                dgv.Rows.Add( _
                     id _
                  , img _
                  , share_type_name _
                  , share_type_code & code _
                  , name _
                )
            End While
        End Using

        Utility.Format.SetLabelCount(lblCount, dgv.Rows.Count)

    End Sub

    ''' <summary>
    ''' One handler serves all four buttons; Select Case True runs the first branch whose sender
    ''' matches.
    ''' </summary>
    Private Sub tsbFunction_Click(sender As System.Object, e As System.EventArgs) _
    Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbExit.Click
        Dim edit_form As Form = Nothing

        Dim target_id As Long = -1

        Select Case True
            Case sender Is tsbInsert
                edit_form = New FormEditMasterContactFolder(EditMode.Insert, thisCustomerId, -1)
            Case sender Is tsbUpdate
                ' Update and Delete need a selected row and return without opening a dialog when
                ' none is selected.
                If 0 < dgv.SelectedRows.Count Then
                    ' Column 0 is the hidden folder ID column.
                    target_id = CLng(dgv.SelectedRows(0).Cells(0).Value)
                    edit_form = New FormEditMasterContactFolder(EditMode.Update, thisCustomerId, target_id)
                Else
                    Return
                End If
            Case sender Is tsbDelete
                If 0 < dgv.SelectedRows.Count Then
                    target_id = CLng(dgv.SelectedRows(0).Cells(0).Value)
                    edit_form = New FormEditMasterContactFolder(EditMode.Delete, thisCustomerId, target_id)
                Else
                    Return
                End If
            Case sender Is tsbExit
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

                Me.Close()
                Return

        End Select

        If Not edit_form Is Nothing Then
            Using edit_form
                ' Any result other than OK returns here, so neither the reload nor the change to
                ' editResult happens.
                If edit_form.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Return
                End If
            End Using
        End If
        '変更結果（編集・追加・削除）が発生した
        editResult = Windows.Forms.DialogResult.OK

        '一覧再読み込み
        Call getList()

        Dim row As DataGridViewRow
        ' After the reload, the row with the edited ID is selected again; Insert leaves target_id
        ' at -1, so only a row whose ID is -1 would match.
        For Each row In dgv.Rows
            If row.Cells(colContactFolderId.Index).Value = target_id Then
                '該当行を選択状態にする
                row.Selected = True
                Exit For
            End If
        Next

    End Sub

    Private Sub dgv_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A double-click on the column header has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then
            Return
        End If
        ' Routes through the update branch of the button handler, which also checks for a selected
        ' row.
        tsbUpdate.PerformClick()
    End Sub
End Class
