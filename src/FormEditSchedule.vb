' A Windows Forms dialog that adds, edits or deletes rows of T_SCHEDULE, with the mode fixed by
' the constructor. The constructor fills the date and time controls, the place history and the
' holidays, and loads the existing row through GetData in Update and Delete modes. Load then
' applies the caller-set properties: TantouId, CustomerId and CustomerEditable. Whether sc.Panel2
' is collapsed decides between one date in ctbTargetDate and several dates in msc. Save runs
' CheckInputData and then either SplitSave or BulkSave. Delete asks for confirmation and removes
' the row by ScheduleId.
Imports System.ComponentModel
Imports Dsr.DB
Imports Dsr.Controls
Imports TelreLin.Utility

''' <summary>
''' スケジュール編集画面
''' </summary>
''' <remarks></remarks>
Public Class FormEditSchedule

#Region " 内部変数宣言 "

    ''' <summary>
    ''' Set once by the constructor. It decides the title, whether GetData runs, whether the
    ''' date-mode buttons do anything, and whether Save may split rows or must insert a new row.
    ''' </summary>
    Private mode As EditMode = EditMode.Insert

#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="mode">編集モード</param>
    ''' <param name="id">(省略可)スケジューリングID(-1の時、新規追加)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal mode As EditMode, ByVal dt As Date, Optional ByVal id As Integer = -1, Optional ByVal tantouId As Integer = -1)

        ' Must run first, because every later line in the constructor reads or writes designer
        ' controls.
        Me.InitializeComponent()

        ' 初期化
        Me.mode = mode
        ' Insert callers leave this at -1. GetData and Delete look the row up by this value, and
        ' BulkSave replaces it with the new ID when inserting.
        Me.ScheduleId = id

        ' 処理モードに応じて分割コントロールの初期化
        sc.Panel2Collapsed = True

        ' 処理モードに応じてコントロールの有効性を設定
        Select Case mode
            Case EditMode.Insert
                ' Fills both the single-date and the multi-date time controls from the same value,
                ' so switching panels starts with matching times. Hours and minutes are written
                ' unpadded, for example "9" rather than "09".
                ctbTargetDate.Text = dt.ToString(ctbTargetDate.DateFormat)
                cmbTargetHour.Text = CStr(dt.Hour)
                cmbTargetMinute.Text = CStr(dt.Minute)
                cmbTargetHourMulti.Text = CStr(dt.Hour)
                cmbTargetMinuteMulti.Text = CStr(dt.Minute)
                msc.TargetMonth = Now
                btnSingleDate.Visible = True
                btnMultiDate.Visible = True
                chkSplit.Visible = True
        End Select

        'コンボボックスの作成
        Me.GetPlaceHistory()

        '休日取得
        Holiday.Reload()
        ' Reload is called before the keys are read, so msc marks the holiday set as it stands
        ' when the dialog opens.
        For Each key As Integer In Holiday.Holidays.Keys
            msc.HolidayList.Add(key)
        Next

        ' 処理モードに応じてフォームの設定
        Select Case mode
            Case EditMode.Insert
                ' The title set in the designer is used as a format string, and the mode label
                ' fills its placeholder.
                Me.Text = String.Format(Me.Text, "追加")
                ' 他の処理は不要
                Exit Select
            Case EditMode.Update
                Me.Text = String.Format(Me.Text, "修正")
                ' 更新データの取得
                Me.GetData()
                Exit Select
            ' In Delete mode the whole split container is disabled, so the loaded values can only
            ' be viewed, and the delete button replaces save.
            Case EditMode.Delete
                Me.Text = String.Format(Me.Text, "削除")
                ' 削除データの取得
                Me.GetData()
                tsbSave.Visible = False
                tsbDelete.Visible = True
                sc.Enabled = False
                Exit Select
        End Select

    End Sub

#End Region

#Region " プロパティ宣言 "

    ''' <summary>
    ''' A value of -1 means no schedule row. In Insert mode, BulkSave replaces it with the newly
    ''' issued ID.
    ''' </summary>
    Private _ScheduleId As Integer = -1
    ''' <summary>スケジュールID</summary>
    Public Property ScheduleId() As Integer
        Get
            Return Me._ScheduleId
        End Get
        Set(ByVal value As Integer)
            Me._ScheduleId = value
        End Set
    End Property

    ''' <summary>
    ''' A value of -1 means no customer is linked. It is cleared back to -1 when the customer name
    ''' text is edited by hand.
    ''' </summary>
    Private _CustomerId As Integer = -1
    ''' <summary>顧客ID</summary>
    Public Property CustomerId() As Integer
        Get
            Return Me._CustomerId
        End Get
        Set(ByVal value As Integer)
            Me._CustomerId = value
        End Set
    End Property

    ''' <summary>
    ''' Holds one or more IDs in angle brackets. The exact text "&lt;-1&gt;" is treated as "no
    ''' person chosen" by Load and CheckInputData.
    ''' </summary>
    Private _TantouId As String = "<-1>"
    ''' <summary>担当者ID</summary>
    Public Property TantouId() As String
        Get
            Return Me._TantouId
        End Get
        Set(ByVal value As String)
            Me._TantouId = value
        End Set
    End Property

    ''' <summary>
    ''' Read only in Load, so the caller must set it after New and before the form is shown.
    ''' </summary>
    Private _CustomerEditable As Boolean = True
    ''' <summary>顧客編集可能フラグ</summary>
    Public Property CustomerEditable() As Boolean
        Get
            Return Me._CustomerEditable
        End Get
        Set(ByVal value As Boolean)
            Me._CustomerEditable = value
        End Set
    End Property

#End Region


#Region " フォームイベント "

    ''' <summary>
    ''' Runs after the caller has set properties following the constructor. In Insert mode it
    ''' resolves the preset person IDs and customer ID into the names shown on screen.
    ''' </summary>
    Private Sub FormEditSchedule_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        If Me.mode = EditMode.Insert Then
            If Me.TantouId <> "<-1>" Then
                Dim tantouNames As String() = DataBase.Master.GetTantouNames(Me.TantouId)
                txtTantouNames.Text = String.Join(",", tantouNames)
                ' The per-person split only makes sense with more than one name. It is also
                ' unchecked here so that Save cannot take the split path with a single person.
                If 1 < tantouNames.Length Then
                    chkSplit.Enabled = True
                Else
                    chkSplit.Enabled = False
                    chkSplit.Checked = False
                End If
            End If

            If Me.CustomerId <> -1 Then
                ' データベースアクセスモジュール
                Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                    ' CustomerId is an Integer, so the filter text is always a plain number.
                    Me.txtCustomerName.Text = CStr(db.ExecuteScalar( _
                        "CUSTOMER_NAME", _
                        "M_CUSTOMER", _
                        "CUSTOMER_ID = " & Me.CustomerId, _
                        "", _
                        ""))
                End Using
            End If

        End If

        ' 顧客名の編集可能性
        Me.txtCustomerName.ReadOnly = (Me.CustomerEditable = False)

        ' 顧客名を選択するためのボタン
        Me.btnSelectCustomer.Visible = (Me.CustomerEditable = True)

        ' 公開設定
        pShare.Visible = False

        ' Cleared after every control has been filled, so the assignments above leave the form
        ' unchanged in its own state.
        Me.IsChanged = False

    End Sub

    Private Sub FormEditSchedule_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Sizes the detail box to fill its panel minus its margins once the form is displayed and
        ' its panels have their final size.
        txtDetail.Height = pDetail.Height - txtDetail.Margin.Top - txtDetail.Margin.Bottom
    End Sub

    Private Sub chkAllDaySetting_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllDaySetting.CheckedChanged
        cmbTargetHour.Enabled = (chkAllDaySetting.Checked = False)
        cmbTargetMinute.Enabled = (chkAllDaySetting.Checked = False)
    End Sub

    Private Sub chkAllDaySettingMulti_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllDaySettingMulti.CheckedChanged
        cmbTargetHourMulti.Enabled = (chkAllDaySettingMulti.Checked = False)
        cmbTargetMinuteMulti.Enabled = (chkAllDaySettingMulti.Checked = False)
    End Sub

    ''' <summary>
    ''' Leaves the multi-date panel. The first selected calendar date, or today if none is selected,
    ''' and the multi-date time fields are copied back. Collapsing Panel2 is what the rest of the
    ''' form reads as single-date mode.
    ''' </summary>
    Private Sub btnSingleDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSingleDate.Click

        If Me.mode <> EditMode.Insert Then Exit Sub

        If 0 < msc.SelectedDates.Count Then
            ctbTargetDate.Value = msc.SelectedDates.Item(0)
        Else
            ctbTargetDate.Value = Now
        End If

        cmbTargetHour.Text = cmbTargetHourMulti.Text
        cmbTargetMinute.Text = cmbTargetMinuteMulti.Text
        chkAllDaySetting.Checked = chkAllDaySettingMulti.Checked

        ' 分割コントロールの初期化
        pTargetDate.Visible = True
        sc.Panel2Collapsed = True

    End Sub

    ''' <summary>
    ''' Enters multi-date mode. The selection is reset to exactly the single date, or to now if the
    ''' date text is invalid, and the calendar jumps to that month.
    ''' </summary>
    Private Sub btnMultiDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMultiDate.Click

        If Me.mode <> EditMode.Insert Then Exit Sub

        msc.SelectedDates.Clear()
        If ctbTargetDate.IsDate = True Then
            msc.SelectedDates.Add(CDate(ctbTargetDate.Value))
        Else
            msc.SelectedDates.Add(Now)
        End If
        msc.TargetMonth = msc.SelectedDates.Item(0)

        cmbTargetHourMulti.Text = cmbTargetHour.Text
        cmbTargetMinuteMulti.Text = cmbTargetMinute.Text
        chkAllDaySettingMulti.Checked = chkAllDaySetting.Checked

        ' 分割コントロールの初期化
        pTargetDate.Visible = False
        sc.Panel2Collapsed = False

    End Sub

    ''' <summary>
    ''' One handler serves all three toolbar buttons and tells them apart by reference comparison on
    ''' sender.
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExit.Click, tsbSave.Click, tsbDelete.Click

        If sender Is Me.tsbSave Then

            ' [保存]の場合
            Me.Save()

        ElseIf sender Is Me.tsbDelete Then

            ' [削除]の場合
            Me.Delete()

        ElseIf sender Is Me.tsbExit Then

            ' [戻る]の場合(クローズ)
            Me.DialogResult = DialogResult.Cancel
            Me.Close()

        End If

    End Sub

#End Region

#Region " コントロールイベント "

    Private Sub btnSelectCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCustomer.Click

        ' Created before the Using block so that MultiSelect can be set, and still disposed when
        ' the block ends.
        Dim f As New DialogSelectCustomer
        f.MultiSelect = False
        Using f
            If f.ShowDialog(Me) = DialogResult.OK Then
                Me.CustomerId = CInt(f.SelectedCustomerData.CustomerId)
                txtCustomerName.Text = f.SelectedCustomerData.CustomerName
            End If
        End Using

    End Sub

    Private Sub btnSelectTantou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectTantou.Click

        ' The current customer and person IDs are passed in so the dialog can start from them.
        ' Only an OK result replaces TantouId.
        Using f As New DialogSelectCustomerTantou( _
                    Me.CustomerId, Me.TantouId)
            If f.ShowDialog(Me) = DialogResult.OK Then
                Me.TantouId = f.TantouId
                Dim tantouNames As String() = DataBase.Master.GetTantouNames(Me.TantouId)
                txtTantouNames.Text = String.Join(", ", tantouNames)
                ' The same rule as in Load. With one name or none, splitting is disabled and
                ' unchecked.
                If 1 < tantouNames.Length Then
                    chkSplit.Enabled = True
                Else
                    chkSplit.Enabled = False
                    chkSplit.Checked = False
                End If
            End If

        End Using

    End Sub

    Private Sub txtCustomerName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomerName.Enter
        ' Remembers the text on entry so that Leave can tell whether the user typed over it.
        txtCustomerName.Tag = txtCustomerName.Text
    End Sub

    Private Sub txtCustomerName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomerName.Leave
        ' If a non-empty name was changed, for example "A" to "B", the link to the old customer is
        ' dropped by setting CustomerId to -1. If the box started empty, CustomerId is left as it
        ' is.
        If String.IsNullOrEmpty(CStr(txtCustomerName.Tag)) = False AndAlso txtCustomerName.Tag <> txtCustomerName.Text Then
            Me.CustomerId = -1
        End If
    End Sub

#End Region

#Region " 内部関数 "

    ''' <summary>
    ''' データを取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData()

        Dim sql As String = ""
        Dim params As New Dictionary(Of String, Object)

        ' SQL作成
        sql &= " SELECT"
        sql &= "   *"
        sql &= " FROM"
        sql &= "   T_SCHEDULE"
        sql &= " WHERE"
        sql &= "   SCHEDULE_ID = @wh_SCHEDULE_ID"
        sql &= " "

        ' SQLパラメータにある変数に値を代入
        params("@wh_SCHEDULE_ID") = Me.ScheduleId

        ' データベースアクセスモジュール
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)

            '-----------------------------------------------------------------
            '   レコードの取得
            '-----------------------------------------------------------------

            ' レコードを取得
            db.ExecuteReader(sql, params)

            If (db.Read() = True) Then
                ' コントロールに値を設定
                Me.CustomerId = CInt(db("CUSTOMER_ID", -1))
                Me.txtCustomerName.Text = CStr(db("CUSTOMER_NAME", ""))
                Dim strStartDate As String = CStr(db("START_DATE", ""))
                ' START_DATE is saved as a 12-digit yyyyMMddHHmm string. It is converted to a
                ' parseable form first, and if parsing still fails the date and time controls are
                ' left as they are.
                strStartDate = TelreLin.Utility.Format.ToLongDateString(strStartDate)
                If IsDate(strStartDate) Then
                    Dim startDate As Date = CDate(strStartDate)
                    Me.ctbTargetDate.Value = startDate.Date
                    Me.cmbTargetHour.Text = CStr(startDate.Hour)
                    Me.cmbTargetMinute.Text = CStr(startDate.Minute)
                    Me.cmbTargetHourMulti.Text = CStr(startDate.Hour)
                    Me.cmbTargetMinuteMulti.Text = CStr(startDate.Minute)
                End If
                Dim allDaySetting As Integer = CInt(db("ALL_DAY_SETTING", 0))
                Me.chkAllDaySetting.Checked = (allDaySetting = 1)
                Me.chkAllDaySettingMulti.Checked = (allDaySetting = 1)
                Me.txtTitle.Text = CStr(db("TITLE", ""))
                Me.txtDetail.Text = CStr(db("DETAIL", ""))
                Me.cmbPlace.Text = CStr(db("PLACE", ""))
                Me.TantouId = CStr(db("TANTOU_ID", ""))

                ' SHARE_TYPE 1 selects rdoShareType0. Any other value, including a missing one
                ' (-1), selects rdoShareType1. This matches the 1/0 mapping used by both save
                ' routines.
                Me.rdoShareType0.Checked = (CInt(db("SHARE_TYPE", -1)) = 1)
                Me.rdoShareType1.Checked = Not Me.rdoShareType0.Checked

                ' STATUS 1 means completed. Anything else, including a missing value, shows as
                ' incomplete.
                Me.rdoCompleted.Checked = (CInt(db("STATUS", 0)) = 1)
                Me.rdoIncompleted.Checked = Not Me.rdoCompleted.Checked

                ' Uses the overload that takes the open connection, so the names are read within
                ' the same database session.
                Dim tantouNames As String() = DataBase.Master.GetTantouNames(db, TantouId)
                Me.txtTantouNames.Text = String.Join(", ", tantouNames)
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Fills the place drop-down with at most 10 distinct non-empty places, the most recently
    ''' updated first. The text is cleared at the end, so no place is preselected in Insert mode.
    ''' </summary>
    Private Sub GetPlaceHistory()

        Dim sql As String

        ' SQLの作成
        sql = "SELECT TOP 10 [PLACE] FROM T_SCHEDULE WHERE PLACE IS NOT NULL AND PLACE <> '' GROUP BY PLACE ORDER BY MAX(LST_UPD_DATE) DESC"

        Dim al As New List(Of String)

        ' データベースアクセスモジュール
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)

            db.ExecuteReader(sql)
            Do While db.Read()
                Dim place As String = CStr(db("PLACE", ""))
                If Not String.IsNullOrEmpty(place) Then
                    al.Add(place)
                End If
            Loop

        End Using

        cmbPlace.BeginUpdate()
        cmbPlace.Items.Clear()
        cmbPlace.Items.AddRange(al.ToArray)
        cmbPlace.EndUpdate()
        cmbPlace.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Stops silently if write permission fails, or after showing a message if input is invalid.
    ''' The split path is used only for new schedules, so in Update mode a checked split box is
    ''' ignored.
    ''' </summary>
    Private Sub Save()

        ' DB書込権限チェック
        If DataBase.CheckWritePermission(True) = False Then
            Exit Sub
        End If

        ' 入力チェック
        If Me.CheckInputData() = False Then
            Exit Sub
        End If

        ' DB書込
        If Me.chkSplit.Checked AndAlso Me.mode = EditMode.Insert Then
            Me.SplitSave()
        Else
            Me.BulkSave()
        End If

        ' Reset before closing, and only after the writes have completed.
        Me.IsChanged = False

        'ダイアログを閉じる
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Needs write permission and an explicit Yes. The row is removed by matching SCHEDULE_ID to
    ''' ScheduleId, then committed.
    ''' </summary>
    Private Sub Delete()

        ' DB書込権限チェック
        If DataBase.CheckWritePermission(True) = False Then
            Exit Sub
        End If

        Dim msg As String = "現在表示中のデータを削除します。" & vbCrLf & vbCrLf & "よろしいですか？"
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' DELETE句の実行
        Dim deleteFilter As New System.Collections.Generic.Dictionary(Of String, Object)
        deleteFilter("SCHEDULE_ID") = Me.ScheduleId

        ' データベースアクセスモジュール
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadWrite)

            db.DeleteData("T_SCHEDULE", deleteFilter, True, False)

            db.Commit()

        End Using

        Me.IsChanged = False

        'ダイアログを閉じる
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns False at the first failing rule after showing a message and, where possible,
    ''' focusing the offending control. It may also rewrite the title and the time fields that the
    ''' save routines later read.
    ''' </summary>
    Private Function CheckInputData() As Boolean

        Dim msg As String = ""

        ' Passing focus through the customer name and on to the title makes any pending Leave of
        ' the customer box run, so a hand-edited name has already cleared CustomerId before the
        ' row is written.
        txtCustomerName.Focus()
        txtTitle.Focus()

        ' The trimmed title is written back, so a title made only of spaces is rejected and the
        ' saved title has no outer spaces.
        txtTitle.Text = txtTitle.Text.Trim
        If String.IsNullOrEmpty(txtTitle.Text) = True Then
            ' 必須入力項目のチェック
            msg = "タイトルが入力されていません。"
            MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
            txtTitle.Focus()
            Return False

        Else
            ' 入力値のチェック
            If sc.Panel2Collapsed = True Then
                If ctbTargetDate.IsDate = False Then
                    msg = "予定日時が正しく選択されていません。"
                    ctbTargetDate.Focus()
                    MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                    Return False
                End If

                ' For all-day events the time is forced to "00":"00", so the date strings built in
                ' SplitSave and BulkSave always parse.
                If chkAllDaySetting.Checked = True Then
                    cmbTargetHour.Text = "00"
                    cmbTargetMinute.Text = "00"
                Else
                    If Not IsNumeric(cmbTargetHour.Text) Then
                        msg = "予定日時が正しく選択されていません。"
                        cmbTargetHour.Focus()
                        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                        Return False
                    End If
                    If Not IsNumeric(cmbTargetMinute.Text) Then
                        msg = "予定日時が正しく選択されていません。"
                        cmbTargetMinute.Focus()
                        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                        Return False
                    End If
                    ' Checks the time range by building a date-time on today's date. For example,
                    ' hour 25 gives "25:00:00", which IsDate rejects.
                    If Not IsDate(String.Format("{0:yyyy/MM/dd} {1:00}:{2:00}:00", Now, CInt(cmbTargetHour.Text), CInt(cmbTargetMinute.Text))) Then
                        msg = "予定日時が正しく選択されていません。"
                        cmbTargetHour.Focus()
                        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                        Return False
                    End If
                End If

            Else

                ' In multi-date mode, at least one calendar date must be selected.
                If msc.SelectedDates.Count <= 0 Then
                    msg = "予定日時が選択されていません。"
                    MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                    Return False
                End If

                If chkAllDaySettingMulti.Checked = True Then
                    cmbTargetHourMulti.Text = "00"
                    cmbTargetMinuteMulti.Text = "00"
                Else
                    If Not IsNumeric(cmbTargetHourMulti.Text) Then
                        msg = "予定日時が正しく選択されていません。"
                        cmbTargetHourMulti.Focus()
                        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                        Return False
                    End If
                    If Not IsNumeric(cmbTargetMinuteMulti.Text) Then
                        msg = "予定日時が正しく選択されていません。"
                        cmbTargetMinuteMulti.Focus()
                        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                        Return False
                    End If
                    If Not IsDate(String.Format("{0:yyyy/MM/dd} {1:00}:{2:00}:00", Now, CInt(cmbTargetHourMulti.Text), CInt(cmbTargetMinuteMulti.Text))) Then
                        msg = "予定日時が正しく選択されていません。"
                        cmbTargetHourMulti.Focus()
                        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                        Return False
                    End If
                End If

            End If

            ' A schedule marked with rdoShareType1 needs a person. The selection dialog is opened
            ' for the user, but the method still returns False, so the user has to press save
            ' again.
            If Me.rdoShareType1.Checked = True Then
                If String.IsNullOrEmpty(Me.TantouId) OrElse Me.TantouId = "<-1>" Then
                    msg = "スケジュールを非公開にする場合は担当者を選択してください。"
                    MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                    Me.btnSelectTantou.PerformClick()
                    Return False
                End If
            End If

            ' Splitting needs at least one person to create rows for.
            If chkSplit.Checked Then
                If String.IsNullOrEmpty(Me.TantouId) OrElse Me.TantouId = "<-1>" Then
                    msg = "担当者毎に作成をする場合は担当者を選択してください。"
                    MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                    btnSelectTantou.PerformClick()
                    Return False
                End If
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Inserts one row for every selected date and every person in TantouId. For example, 2 dates
    ''' and 3 people give 6 rows. All rows get the same timestamp, and everything is committed once
    ''' at the end.
    ''' </summary>
    Private Sub SplitSave()

        '公開設定
        Dim shareType As Integer = If(Me.rdoShareType1.Checked, 0, 1)

        ' データベースアクセスモジュール
        Dim params As New Dictionary(Of String, Object)
        Dim params_min As New Dictionary(Of String, Object)

        ' Each person ID from the bracketed TantouId string becomes its own row owner.
        Dim tantouIds As Integer() = DataBase.Master.SplitTantouIdToIntegers(Me.TantouId)

        Dim dtSerialNow As DateTime = Now
        ' One timestamp is shared by every row written in this call, as both the add date and the
        ' update date.
        Dim raddate As String = dtSerialNow.ToString("yyyy/MM/dd HH:mm:ss")

        Dim schedules As New List(Of Long)

        '予定日時の配列を生成
        Dim targetDate As Object = DBNull.Value
        Dim dateList As New List(Of Date)
        If Me.sc.Panel2Collapsed = True Then
            ' The hour and minute may be unpadded, such as "9" and "5". The string still parses
            ' because CheckInputData has already confirmed the values are numeric and form a valid
            ' time.
            Dim targetDt As Date = CDate(String.Format( _
                    "{0:yyyy/MM/dd} {1}:{2}:00", Me.ctbTargetDate.Value, Me.cmbTargetHour.Text, Me.cmbTargetMinute.Text))
            dateList.Add(targetDt)
        Else
            For Each dt As Date In Me.msc.SelectedDates
                Dim targetDt As Date = CDate(String.Format( _
                        "{0:yyyy/MM/dd} {1}:{2}:00", dt, Me.cmbTargetHourMulti.Text, Me.cmbTargetMinuteMulti.Text))
                dateList.Add(targetDt)
            Next
        End If

        Using db As New MDBAssist(MDBAssist.OpenMode.ReadWrite)

            For Each dt As Date In dateList

                ' FINISH_DATE is set to the scheduled time only for completed schedules; otherwise
                ' it is stored as DBNull.
                If Me.rdoCompleted.Checked Then
                    targetDate = dt
                Else
                    targetDate = DBNull.Value
                End If

                For Each targetTantouId As Integer In tantouIds

                    ' Reads the highest existing SCHEDULE_ID and adds one. This happens again
                    ' before each insert, so the IDs issued within one call run consecutively.
                    Dim newScheduleId As Long = CType(db.ExecuteScalar("SCHEDULE_ID", "T_SCHEDULE", "", "SCHEDULE_ID DESC", 0), Long) + 1
                    schedules.Add(newScheduleId)

                    'データベースインサート

                    '最小
                    params("SCHEDULE_ID") = newScheduleId
                    params("LST_ADD_DATE") = raddate
                    params("LST_UPD_DATE") = raddate
                    ' The row is inserted with only its ID and timestamps first, then filled in by
                    ' the update below that is keyed on the same ID. params is cleared between the
                    ' two steps so the insert fields are not sent again.
                    db.InsertData("T_SCHEDULE", params, True, False)
                    params.Clear()

                    params("CUSTOMER_ID") = CustomerId
                    params("CUSTOMER_NAME") = txtCustomerName.Text
                    params("START_DATE") = dt.ToString("yyyyMMddHHmm")

                    params("PLACE") = cmbPlace.Text
                    params("TITLE") = txtTitle.Text
                    params("DETAIL") = txtDetail.Text

                    params("STATUS") = If(rdoCompleted.Checked, 1, 0)
                    ' Each split row gets a single person in the same bracket form as TantouId,
                    ' for example 7 becomes "<7>".
                    params("TANTOU_ID") = String.Format("<{0}>", targetTantouId)
                    params("SHARE_TYPE") = shareType

                    ' The all-day flag is taken from whichever panel is active, matching the time
                    ' fields used in dateList.
                    params("ALL_DAY_SETTING") = If(If(Me.sc.Panel2Collapsed, chkAllDaySetting.Checked, chkAllDaySettingMulti.Checked), 1, 0)

                    params("FINISH_DATE") = targetDate
                    params("LST_UPD_DATE") = raddate

                    params_min("SCHEDULE_ID") = newScheduleId
                    db.UpdateData("T_SCHEDULE", params, params_min, True, False)
                    params.Clear()
                Next

            Next

            ' With no person IDs nothing was inserted, so there is nothing to commit.
            If tantouIds.Length <> 0 Then db.Commit()

        End Using

        ' Runs only after the commit, once for each new ID, with the same completed flag.
        For Each id As Long In schedules
            Utility.Update.SetScheduleStatus(id, rdoCompleted.Checked)
        Next

    End Sub

    ''' <summary>
    ''' Writes one row per date, with the full TantouId string. In Insert mode each date gets a
    ''' fresh ID and ScheduleId ends up holding the last one. In Update mode the multi-date panel
    ''' cannot be opened, so the existing row is updated exactly once.
    ''' </summary>
    Private Sub BulkSave()

        Dim shareType As Integer = If(Me.rdoShareType1.Checked, 0, 1)

        ' データベースアクセスモジュール
        Dim params As New Dictionary(Of String, Object)
        Dim raddate As String = Now.ToString("yyyy/MM/dd HH:mm:ss")

        '予定日時の配列を生成
        Dim targetDate As Object = DBNull.Value
        Dim dateList As New List(Of Date)
        If Me.sc.Panel2Collapsed = True Then
            Dim targetDt As Date = CDate(String.Format( _
                    "{0:yyyy/MM/dd} {1}:{2}:00", Me.ctbTargetDate.Value, Me.cmbTargetHour.Text, Me.cmbTargetMinute.Text))
            dateList.Add(targetDt)
        Else
            For Each dt As Date In Me.msc.SelectedDates
                Dim targetDt As Date = CDate(String.Format( _
                        "{0:yyyy/MM/dd} {1}:{2}:00", dt, Me.cmbTargetHourMulti.Text, Me.cmbTargetMinuteMulti.Text))
                dateList.Add(targetDt)
            Next
        End If

        Using db As New MDBAssist(MDBAssist.OpenMode.ReadWrite)

            For Each dt As Date In dateList

                If Me.rdoCompleted.Checked Then
                    targetDate = dt
                Else
                    targetDate = DBNull.Value
                End If

                ' Created fresh on each pass, so the update filter only ever holds the current
                ' ScheduleId.
                Dim updParam As New Dictionary(Of String, Object)  ' パラメータ値 Update用

                'データベースインサート
                If Me.mode = EditMode.Insert Then
                    ' スケジュールIDの取得
                    Dim maxScheduleId As Long = CType(db.ExecuteScalar( _
                                "SCHEDULE_ID", _
                                "T_SCHEDULE", _
                                "", _
                                "SCHEDULE_ID DESC", _
                                0), Long)
                    ' Narrowed to Integer because ScheduleId is an Integer property.
                    Me.ScheduleId = CInt(maxScheduleId + 1)

                    params("SCHEDULE_ID") = Me.ScheduleId
                    params("LST_ADD_DATE") = raddate
                    params("LST_UPD_DATE") = raddate
                    db.InsertData("T_SCHEDULE", params, True, False)
                End If

                params("CUSTOMER_ID") = CustomerId
                params("CUSTOMER_NAME") = txtCustomerName.Text
                params("START_DATE") = dt.ToString("yyyyMMddHHmm")

                params("PLACE") = cmbPlace.Text
                params("TITLE") = txtTitle.Text
                params("DETAIL") = txtDetail.Text

                params("STATUS") = If(rdoCompleted.Checked, 1, 0)
                params("TANTOU_ID") = TantouId
                params("SHARE_TYPE") = shareType

                params("ALL_DAY_SETTING") = If(If(Me.sc.Panel2Collapsed, chkAllDaySetting.Checked, chkAllDaySettingMulti.Checked), 1, 0)

                params("FINISH_DATE") = targetDate
                params("LST_UPD_DATE") = raddate


                updParam("SCHEDULE_ID") = Me.ScheduleId
                db.UpdateData("T_SCHEDULE", params, updParam, True, False)

            Next
            ' A single commit covers every insert and update made in the loop.
            db.Commit()
        End Using

    End Sub

#End Region

End Class
