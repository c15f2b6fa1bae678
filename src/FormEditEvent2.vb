Imports Fensavex.DB
Imports TelreLin.Utility

''' <summary>
''' お知らせの予定日1日分の編集。完了状態、完了日時、メモをその日だけ変更する(T_EVENT_DATA)。
''' </summary>
Public Class FormEditEvent2

    ''' <summary>
    ''' eventId and sdate together pick the one T_EVENT_DATA row this form reads and writes.
    ''' </summary>
    Private eventId As Long = -1
    Private sdate As Date

    Public Sub New(ByVal eventId As Long, ByVal sdate As Date)
        InitializeComponent()

        Me.eventId = eventId
        ' The time part is dropped, so the query and the update compare against midnight of that
        ' day.
        Me.sdate = sdate.Date
        Me.EscapeButton = tsbExit
    End Sub

    Private Sub FormEditEvent2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' T_EVENT_DATA drives the query. The left joins keep the day row even without a matching
        ' event or customer.
        Dim sql As String = "SELECT TE.TITLE, TE.DETAIL, MC.CUSTOMER_NAME, TED.IRREGULAR_MEMO, TED.STATUS, TED.FINISH_DATE, TED.MEMO1" _
                          & " FROM (T_EVENT_DATA TED LEFT OUTER JOIN T_EVENT TE ON TED.EVENT_ID = TE.EVENT_ID)" _
                          & " LEFT OUTER JOIN M_CUSTOMER MC ON TE.CUSTOMER_ID = MC.CUSTOMER_ID" _
                          & " WHERE TED.EVENT_ID = @wh_EVENT_ID AND TED.SDATE = @wh_SDATE"
        Dim params As New Dictionary(Of String, Object)
        params("@wh_EVENT_ID") = Me.eventId
        params("@wh_SDATE") = Me.sdate

        Me.txtSDate.Text = Me.sdate.ToString("yyyy/MM/dd(ddd)")
        ' Defaults to the current time and is replaced only when the row is already finished; a
        ' null FINISH_DATE also falls back to now.
        Me.dtpFinishDate.Value = Now
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql, params)
            If ma.Read() Then
                Dim memo As String = CStr(ma("IRREGULAR_MEMO", ""))
                Me.txtCustomerName.Text = CStr(ma("CUSTOMER_NAME", ""))
                ' A non-empty IRREGULAR_MEMO is appended in brackets, so a title "Visit" with memo
                ' "moved" shows "Visit(moved)".
                Me.txtTitle.Text = CStr(ma("TITLE", "")) & If(memo = "", "", "(" & memo & ")")
                Me.txtDetail.Text = CStr(ma("DETAIL", ""))
                Me.chkStatus.Checked = (CInt(ma("STATUS", 0)) = 1)
                If Me.chkStatus.Checked Then Me.dtpFinishDate.Value = CDate(ma("FINISH_DATE", Now))
                Me.txtMemo.Text = CStr(ma("MEMO1", ""))
            End If
        End Using
        ' The finish picker can be edited only while finished is checked; CheckedChanged keeps
        ' this rule afterwards.
        Me.dtpFinishDate.Enabled = Me.chkStatus.Checked
        Me.IsChanged = False
    End Sub

    Private Sub FormEditEvent2_NeedToSave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.NeedToSave
        Me.tsbSave.PerformClick()
    End Sub

    Private Sub chkStatus_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkStatus.CheckedChanged
        Me.dtpFinishDate.Enabled = Me.chkStatus.Checked
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSave.Click, tsbExit.Click
        If sender Is tsbSave Then
            Me.Save()
        Else
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' その日の完了状態・完了日時・記録者・メモを書き込む
    ''' </summary>
    Private Sub Save()
        If DataBase.CheckWritePermission(True) = False Then Exit Sub

        Dim values As New Dictionary(Of String, Object)
        Dim where As New Dictionary(Of String, Object)
        values("STATUS") = If(Me.chkStatus.Checked, 1, 0)
        ' Unchecked writes a null finish date and writer -1. Checked records the current user as
        ' writer, not someone picked in the form.
        values("FINISH_DATE") = If(Me.chkStatus.Checked, CObj(Me.dtpFinishDate.Value.ToString("yyyy/MM/dd HH:mm:00")), DBNull.Value)
        values("WRITER_ID") = If(Me.chkStatus.Checked, User.Current.Id, -1)
        values("MEMO1") = Me.txtMemo.Text
        values("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
        where("EVENT_ID") = Me.eventId
        ' SDATE holds the date-only value from the constructor, so only that day's row is changed.
        where("SDATE") = Me.sdate
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ma.UpdateData("T_EVENT_DATA", values, where, True, False)
            ma.Commit()
        End Using

        Me.IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
