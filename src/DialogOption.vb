Imports TelreLin.Utility

''' <summary>
''' 環境設定ダイアログ（設定ファイルの項目と、起動パスワード・購買パスワードを編集します）
''' </summary>
Public Class DialogOption
    Inherits BaseForm

    ''' <summary>最初に開くタブ</summary>
    Public Enum TabKind
        Basic
        Contact
        [Event]
        Schedule
    End Enum

    ''' <summary>対応履歴の既定の検索（cmbDefaultSearchType の順）</summary>
    Private Shared ReadOnly SearchTypeItems As SearchTypes() = {SearchTypes.UnFinishData, SearchTypes.Recent, SearchTypes.Condition}

    ''' <summary>週表示の曜日チェック（日曜から）</summary>
    Private weekChecks As CheckBox()

    Public Sub New(ByVal kind As TabKind)
        InitializeComponent()
        Me.EscapeButton = Me.btnCancel
        ' Index 0 is Sunday through index 6 Saturday. This matches the character positions of
        ' Ini.Schedule.WeekWidth in loadSettings and SaveSettings.
        weekChecks = New CheckBox() {chkSun, chkMon, chkTue, chkWed, chkThu, chkFri, chkSat}
        Select Case kind
            Case TabKind.Contact
                tc.SelectedTab = tpContact
            Case TabKind.Event
                tc.SelectedTab = tpEvent
            Case TabKind.Schedule
                tc.SelectedTab = tpSchedule
            Case Else
                ' TabKind.Basic and any unknown value both open the basic tab.
                tc.SelectedTab = tpBasic
        End Select
        ' loadSettings opens the database, so constructing this dialog needs a readable database.
        Call loadSettings()
    End Sub

    ''' <summary>
    ''' 現在の設定を画面に表示します。
    ''' </summary>
    Private Sub loadSettings()
        chkAutoVersionCheck.Checked = Ini.Basic.AutoVersionCheck
        chkConfirmBackup.Checked = Ini.Basic.ConfirmBackup
        chkReportNotify.Checked = Ini.Report.Notify
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' The passwords are read fresh from M_INFO rather than from the shared SalesPassword
            ' cache.
            txtPassword.Text = CStr(ma.ExecuteScalar("PASSWORD", "M_INFO", "", "", ""))
            txtSalesPassword.Text = CStr(ma.ExecuteScalar("SALES_PASSWORD", "M_INFO", "", "", ""))
        End Using
        ' NumericUpDown.Value throws for values outside Minimum..Maximum, so the ini value is
        ' clamped first. For example, an ini value above Maximum shows as Maximum.
        nudRowsLimit.Value = Math.Max(nudRowsLimit.Minimum, Math.Min(nudRowsLimit.Maximum, Ini.Customer.RowsLimit))
        ' SelectedIndex throws outside -1..Count-1, so the stored index is clamped to 0..Count-1.
        cmbDefaultOpenTab.SelectedIndex = Math.Max(0, Math.Min(cmbDefaultOpenTab.Items.Count - 1, Ini.Customer.DefaultOpenTab))
        cmbNewCodeType.SelectedIndex = Math.Max(0, Math.Min(cmbNewCodeType.Items.Count - 1, Ini.Customer.NewCodeType))
        ' IndexOf returns -1 for a type not in SearchTypeItems, and Max turns that into 0, the
        ' first item.
        cmbDefaultSearchType.SelectedIndex = Math.Max(0, Array.IndexOf(SearchTypeItems, Ini.Contact.DefaultSearchType))
        nudEventNaviRange.Value = Math.Max(nudEventNaviRange.Minimum, Math.Min(nudEventNaviRange.Maximum, Ini.Event.NaviRange))
        nudScheduleNaviRange.Value = Math.Max(nudScheduleNaviRange.Minimum, Math.Min(nudScheduleNaviRange.Maximum, Ini.Schedule.NaviRange))
        ' Any non-zero StartUpView selects the second entry.
        cmbStartUpView.SelectedIndex = If(Ini.Schedule.StartUpView = 0, 0, 1)
        ' A missing value becomes empty and is padded with '1' to seven characters, so unlisted
        ' days show as checked. For example, "10" becomes "1011111". Characters past the seventh
        ' are ignored.
        Dim week As String = If(Ini.Schedule.WeekWidth, "").PadRight(7, "1"c)
        For i As Integer = 0 To 6
            weekChecks(i).Checked = (week.Chars(i) = "1"c)
        Next
        ' The start hour is clamped to 0..23 and the end hour to 1..24.
        nudTimeLineStart.Value = Math.Max(0, Math.Min(23, Ini.Schedule.TimeLineStart))
        nudTimeLineEnd.Value = Math.Max(1, Math.Min(24, Ini.Schedule.TimeLineEnd))
        chkGetOtherSchedule.Checked = Ini.Schedule.GetOtherSchedule
    End Sub

    ''' <summary>
    ''' 画面の設定を設定ファイルとデータベースに保存します。保存できなければ False を返します。
    ''' </summary>
    Public Function SaveSettings() As Boolean
        ' Equal times are rejected too. The schedule tab is brought forward so the user sees the
        ' offending fields.
        If nudTimeLineEnd.Value <= nudTimeLineStart.Value Then
            MsgBox("タイムラインの終了時刻は開始時刻より後にしてください。", MsgBoxStyle.Exclamation, Me.Text)
            tc.SelectedTab = tpSchedule
            Return False
        End If

        Dim values As New Dictionary(Of String, Object)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' A password column is collected only when its text differs from the stored value.
            ' When nothing changed, no write and no permission check take place.
            If Not txtPassword.Text.Equals(CStr(ma.ExecuteScalar("PASSWORD", "M_INFO", "", "", ""))) Then values("PASSWORD") = txtPassword.Text
            If Not txtSalesPassword.Text.Equals(CStr(ma.ExecuteScalar("SALES_PASSWORD", "M_INFO", "", "", ""))) Then values("SALES_PASSWORD") = txtSalesPassword.Text
        End Using
        If 0 < values.Count Then
            ' Returning False keeps the dialog open and leaves the ini settings unchanged.
            If Not DataBase.CheckWritePermission(True) Then Return False
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
                ' Only the changed columns are written to M_INFO.
                ma.UpdateData("M_INFO", values, "", True, False)
                If values.ContainsKey("PASSWORD") Then
                    ' 起動パスワードは管理者のログインパスワードと同じ
                    Dim admin As New Dictionary(Of String, Object)
                    Dim wheres As New Dictionary(Of String, Object)
                    admin("LOGIN_PASSWORD") = txtPassword.Text
                    wheres("TANTOU_ID") = -999
                    ma.UpdateData("M_TANTOU", admin, wheres, True, False)
                End If
                ' M_INFO and M_TANTOU are updated through the same session and committed once.
                ma.Commit()
            End Using
        End If

        ' Ini values are written only after any database step has succeeded.
        Ini.Basic.AutoVersionCheck = chkAutoVersionCheck.Checked
        Ini.Basic.ConfirmBackup = chkConfirmBackup.Checked
        Ini.Report.Notify = chkReportNotify.Checked
        Ini.Customer.RowsLimit = CInt(nudRowsLimit.Value)
        Ini.Customer.DefaultOpenTab = cmbDefaultOpenTab.SelectedIndex
        Ini.Customer.NewCodeType = cmbNewCodeType.SelectedIndex
        ' Max guards against SelectedIndex -1 by falling back to the first search type.
        Ini.Contact.DefaultSearchType = SearchTypeItems(Math.Max(0, cmbDefaultSearchType.SelectedIndex))
        Ini.Event.NaviRange = CInt(nudEventNaviRange.Value)
        Ini.Schedule.NaviRange = CInt(nudScheduleNaviRange.Value)
        Ini.Schedule.StartUpView = cmbStartUpView.SelectedIndex
        ' Builds a seven-character string, Sunday first. For example, only Monday to Friday
        ' checked gives "0111110".
        Ini.Schedule.WeekWidth = String.Concat(weekChecks.Select(Function(c) If(c.Checked, "1", "0")))
        Ini.Schedule.TimeLineStart = CInt(nudTimeLineStart.Value)
        Ini.Schedule.TimeLineEnd = CInt(nudTimeLineEnd.Value)
        Ini.Schedule.GetOtherSchedule = chkGetOtherSchedule.Checked
        Ini.Save()
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' On failure SaveSettings has already shown its message, so the dialog simply stays open.
        If Not SaveSettings() Then Return
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
