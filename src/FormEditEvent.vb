' Edits one event record in T_EVENT for a customer, together with its repeat rule, and regenerates
' that event's dated rows in T_EVENT_DATA. The constructor stores the mode, ids and default tantou
' and fills the repeat combo box. Load then either prepares an empty insert or reads the stored
' event back into the controls. The combo selection decides which repeat inputs are shown, and
' those inputs feed CheckInputData and then Save. Save writes T_EVENT and calls SaveEventData,
' which reads carried-over status from the existing rows, deletes every row of the event and
' inserts the new list, all on one MDBAssist before Commit. The fields mode, eventId, customerId
' and tantouId are shared by all these steps and are rewritten along the way.
Imports Fensavex.DB
Imports TelreLin.Utility

Public Class FormEditEvent

#Region "定数"

    ''' <summary>
    ''' One entry of the repeat combo box. The Use* flags drive the visibility of the input panels
    ''' in cmbRepeatTypes_SelectedIndexChanged. Mode is an Integer so that, as the ValueMember, it
    ''' can be matched against the integer REPEAT_MODE read in LoadEventData.
    ''' </summary>
    Private Class RepeatInformation
        Public Property Mode As Integer = 0
        Public Property Name As String = ""
        Public Property UseInterval As Boolean = False
        Public Property IntervalUnit As String = ""
        Public Property UseMD As Boolean = False
        Public Property UseYMD As Boolean = False
        Public Property UseEndDate As Boolean = False

        ''' <summary>
        ''' Only Mode is set here; Name and the flags are filled by object initializers in
        ''' SetRepeatModeComboBox.
        ''' </summary>
        Public Sub New(ByVal initialMode As RepeatMode)
            Me.Mode = initialMode
        End Sub
    End Class

#End Region
#Region "メンバー変数"
    Private mode As EditMode = EditMode.Insert
    ''' <summary>
    ''' Stays -1 on Insert until Save assigns it from GetNewId; Update and Delete depend on the
    ''' caller passing the real id.
    ''' </summary>
    Private eventId As Integer = -1
    ''' <summary>
    ''' Values below zero mean no customer. The Shown handler and CheckInputData test for &lt; 0,
    ''' but SetCustomerInformation requires &gt; 0, so a 0 is also reset to -1 there.
    ''' </summary>
    Private customerId As Integer = -1
    ''' <summary>
    ''' Tantou ids are kept as text of the form "&lt;id&gt;", with "&lt;-1&gt;" as the all-users
    ''' value. The same string goes to the tantou dialog, to GetTantouNames and into
    ''' T_EVENT.TANTOU_ID.
    ''' </summary>
    Private tantouId As String = "<-1>"

#End Region
#Region "コンストラクタ"

    ''' <summary>
    ''' The shorter constructors chain down to the full one, defaulting eventId and customerId to -1
    ''' and fixCustomer to False.
    ''' </summary>
    Public Sub New(ByVal mode As EditMode)
        Me.New(mode, -1)
    End Sub

    Public Sub New(ByVal mode As EditMode, ByVal eventId As Integer)
        Me.New(mode, eventId, -1)
    End Sub

    Public Sub New(ByVal mode As EditMode, ByVal eventId As Integer, ByVal customerId As Integer)
        Me.New(mode, eventId, customerId, False)
    End Sub

    Public Sub New(ByVal mode As EditMode, ByVal eventId As Integer, ByVal customerId As Integer, ByVal fixCustomer As Boolean)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.mode = mode
        Me.eventId = eventId
        Me.customerId = customerId
        ' Admins start with the all-users tantou and others with themselves. On Insert this may be
        ' replaced again when Load calls SetCustomerInformation for a valid customer.
        If User.Current.IsAdmin Then
            Me.tantouId = String.Format("<{0}>", -1)    ' 初期値は全員とする
        Else
            Me.tantouId = String.Format("<{0}>", User.Current.Id)    ' 自身をデフォルトとする
        End If
        Me.txtTantouNames.Text = If(User.Current.IsAdmin, "全員", User.Current.Name)

        ' The combo box is filled here, before Load, so that Load's SelectedIndex = 0 and
        ' LoadEventData's SelectedValue have items to select.
        Me.SetRepeatModeComboBox()

        ' With fixCustomer the customer passed in cannot be changed from this form.
        Me.btnSelectCustomer.Enabled = Not fixCustomer

    End Sub

#End Region
#Region "イベント"

    Private Sub FormEditEvent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting index 0 raises SelectedIndexChanged and lays out the panels for the first
        ' entry. Update and Delete then override the selection in LoadEventData.
        Me.cmbRepeatMode.SelectedIndex = 0
        Select Case mode
            Case EditMode.Insert
                ' The designer caption is used as a format string whose {0} receives the action
                ' word.
                Me.Text = String.Format(Me.Text, "追加")
                Me.SetCustomerInformation()
                ' Only a new event takes the default call range from Ini; stored events get theirs
                ' from CALL_RANGE.
                Me.nudCallRange.Value = Ini.Event.NaviRange

            Case EditMode.Update
                Me.Text = String.Format(Me.Text, "更新")
                Me.LoadEventData()

            Case EditMode.Delete
                Me.Text = String.Format(Me.Text, "削除")
                Me.LoadEventData()
                Me.tsbSave.Visible = False
                Me.tsbDelete.Visible = True
                ComFunction.DisableControls(Me)
                ' The form itself is set Enabled again after ComFunction.DisableControls(Me), so
                ' the delete and exit buttons remain reachable.
                Me.Enabled = True
        End Select
        ' Reset after all controls are filled, so the values written while loading start from an
        ' unchanged state.
        IsChanged = False
    End Sub

    Private Sub FormEditEvent_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If customerId < 0 Then
            '   顧客が選択されていない場合、
            '   フォーカスは顧客選択ボタン
            Me.btnSelectCustomer.Focus()
        Else
            Me.txtTitle.Focus()
            Me.txtTitle.SelectAll()
        End If
        Limitter.CountOpenWindow(WindowTypes.AlermData)
    End Sub

    Private Sub pDetail_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pDetail.Resize
        ' Keeps the detail box filling its panel's height, minus its own top and bottom margins.
        Me.txtDetail.Height = Me.pDetail.Height - Me.txtDetail.Margin.Top - Me.txtDetail.Margin.Bottom
    End Sub

    Private Sub cmbRepeatTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRepeatMode.SelectedIndexChanged
        ' SelectedItem is a RepeatInformation because the combo box is bound to the list built in
        ' SetRepeatModeComboBox.
        Dim info As RepeatInformation = DirectCast(DirectCast(sender, ComboBox).SelectedItem, RepeatInformation)

        Me.nudInterval.Visible = info.UseInterval
        ' The interval is reset to 2 on every change of selection. For this reason LoadEventData
        ' sets nudInterval only after assigning SelectedValue.
        Me.nudInterval.Value = 2
        Me.lblIntervalUnitName.Visible = info.UseInterval
        Me.lblIntervalUnitName.Text = info.IntervalUnit
        Me.pMD.Visible = info.UseMD
        Me.pYMD.Visible = info.UseYMD
        Me.pEndDate.Visible = info.UseEndDate
        ' The last-day checkbox is hidden when Mode is 0 or 900 and shown for every other entry.
        Me.chkLastDay.Visible = _
            (info.Mode <> 0 _
            AndAlso info.Mode <> 900)
    End Sub

    ''' <summary>
    ''' Routes the base form's NeedToSave through the save button, so the same validation and save
    ''' path runs.
    ''' </summary>
    Private Sub FormEditEvent_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedToSave
        Me.tsbSave.PerformClick()
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsbDelete.Click, tsbExit.Click
        If sender Is tsbSave Then
            ' CheckInputData also normalises the title, detail and start date that Save reads
            ' next.
            If Not CheckInputData() Then Return
            Save()

        ElseIf sender Is tsbDelete Then
            Delete()

        ElseIf sender Is tsbExit Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnAddMD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddMD.Click
        Dim wTmp As String
        Dim wMessage As String

        ' The fixed year prefix is a leap year, so a month-day of 2月29日 passes IsDate. Input such
        ' as 3月5日 becomes "2012/3/5" and is then rewritten as "03/05".
        wTmp = "2012/"
        wTmp += Me.ctbMD.Text
        wTmp = wTmp.Replace("月", "/").Replace("日", "")

        wMessage = ""
        If Not IsDate(wTmp) Then
            wMessage = "予定月日に入力された値が不正な日付です。"
            MsgBox(wMessage, MsgBoxStyle.Exclamation, Me.Text)
            Me.ctbMD.Focus()
            Me.ctbMD.Select()
            Exit Sub
        End If
        Dim dt As DateTime = CDate(wTmp)
        ' The zero-padded MM/dd form makes the text sort below chronological and lets
        ' CheckInputData find duplicates by plain string comparison.
        wTmp = dt.ToString("MM/dd")

        ' If(...) turns a Nothing memo into an empty string, so the memo cell always holds a
        ' string.
        Me.dgvMD.Rows.Add(New Object() {wTmp, If(Me.txtMDMemo.Text, String.Empty)})
        Me.dgvMD.Sort(Me.colMD, System.ComponentModel.ListSortDirection.Ascending)
        Me.ctbMD.Text = ""
        Me.txtMDMemo.Text = ""
        Me.ctbMD.Focus()
        Me.ctbMD.Select()
    End Sub

    '   予定日クリック時
    Private Sub dgvMD_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMD.CellContentClick
        ' Only clicks in the delete column remove a row; RowIndex -1 is the header row.
        If e.ColumnIndex <> Me.colMDDelete.Index Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Me.dgvMD.Rows.RemoveAt(e.RowIndex)
    End Sub

    Private Sub btnAddYMD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddYMD.Click
        Dim wTmp As String
        Dim wMessage As String

        wMessage = ""
        If Me.ctbYMD.IsDate = False Then
            wMessage = "予定日に入力された値が不正な日付です。"
            MsgBox(wMessage, MsgBoxStyle.Exclamation, Me.Text)
            Me.ctbYMD.Focus()
            Me.ctbYMD.Select()
            Exit Sub
        End If
        ' yyyy/MM/dd text sorts chronologically in the ascending sort below, and the Irregular
        ' branch of SaveEventData parses it back with CDate.
        wTmp = Me.ctbYMD.Value.Value.ToString("yyyy/MM/dd")

        Me.dgvYMD.Rows.Add(New Object() {wTmp, If(Me.txtYMDMemo.Text, String.Empty)})
        Me.dgvYMD.Sort(Me.colYMD, System.ComponentModel.ListSortDirection.Ascending)
        Me.ctbYMD.Text = ""
        Me.txtYMDMemo.Text = ""
        Me.ctbYMD.Focus()
        Me.ctbYMD.Select()
    End Sub

    '   予定日クリック時
    Private Sub dgvYMD_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvYMD.CellContentClick
        ' Same delete-column and header-row guard as the month-day grid.
        If e.ColumnIndex <> Me.colMDDelete.Index Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Me.dgvYMD.Rows.RemoveAt(e.RowIndex)
    End Sub

    Private Sub btnSelectCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCustomer.Click
        Using dlg As New DialogSelectCustomer
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            ' Changing the customer also resets the tantou to that customer's default inside
            ' SetCustomerInformation.
            Me.customerId = CInt(dlg.SelectedCustomerData.CustomerId)
            Me.SetCustomerInformation()
        End Using
    End Sub

    Private Sub btnSelectTantou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectTantou.Click
        ' The dialog receives both the current customer and the current tantou string, and on OK
        ' its TantouId replaces the field.
        Using dlg As New DialogSelectCustomerTantou(Me.customerId, Me.tantouId)
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            Me.tantouId = dlg.TantouId

            Dim tantouNames() As String = DataBase.Master.GetTantouNames(Me.tantouId)
            Me.txtTantouNames.Text = String.Join(", ", tantouNames)
        End Using
    End Sub

    Private Sub chkUseCallRange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseCallRange.CheckedChanged
        Dim check As Boolean = Me.chkUseCallRange.Checked
        Me.nudCallRange.Visible = check
        Me.lblCallRange.Visible = check
    End Sub
#End Region
#Region "その他メソッド"
    ''' <summary>
    ''' Seven entries are offered, each pairing a RepeatMode with the panels it needs: the interval
    ''' for the Constant* modes, the month-day grid for SelectMonth, the date grid for Irregular,
    ''' and an end date for every repeating mode except Irregular.
    ''' </summary>
    Private Sub SetRepeatModeComboBox()
        Dim items As New List(Of RepeatInformation)
        items.Add(New RepeatInformation(RepeatMode.None) With {.Name = "なし"})
        items.Add(New RepeatInformation(RepeatMode.EveryMonth) With {.Name = "毎月", .UseEndDate = True})
        items.Add(New RepeatInformation(RepeatMode.ConstantMonth) With {.Name = "一定月毎", .UseEndDate = True, .UseInterval = True, .IntervalUnit = "ヶ月毎"})
        items.Add(New RepeatInformation(RepeatMode.SelectMonth) With {.Name = "指定月日毎", .UseEndDate = True, .UseMD = True})
        items.Add(New RepeatInformation(RepeatMode.EveryYear) With {.Name = "毎年", .UseEndDate = True})
        items.Add(New RepeatInformation(RepeatMode.ConstantYear) With {.Name = "一定年毎", .UseEndDate = True, .UseInterval = True, .IntervalUnit = "年毎"})
        items.Add(New RepeatInformation(RepeatMode.Irregular) With {.Name = "不定期", .UseYMD = True})

        Me.cmbRepeatMode.Items.Clear()
        ' DataSource is detached before ValueMember and DisplayMember are set, and the list is
        ' bound last, so the binding uses Mode and Name from the start.
        Me.cmbRepeatMode.DataSource = Nothing
        Me.cmbRepeatMode.ValueMember = "Mode"
        Me.cmbRepeatMode.DisplayMember = "Name"
        Me.cmbRepeatMode.DataSource = items
    End Sub

    Private Sub SetCustomerInformation()
        ' Only positive ids are looked up; any other value clears the name and normalises the id
        ' to -1.
        If 0 < customerId Then
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                Dim sql As String = _
                    "SELECT * FROM M_CUSTOMER WHERE CUSTOMER_ID =  " & customerId

                ma.ExecuteReader(sql)
                If ma.Read = True Then
                    Me.txtCustomerName.Text = ma.Item("CUSTOMER_NAME", "")
                    ' The tantou is reset to all-users before asking for the customer's default.
                    ' If it is still "<-1>" afterwards and the user is not an admin, it falls back
                    ' to the current user.
                    Me.tantouId = "<-1>"
                    Me.txtTantouNames.Text = DataBase.Master.GetCustomerTantouName(ma, customerId, Me.tantouId)

                    '一般ユーザーかつデフォルトの担当者が全員の場合、自分自身をデフォルト担当者とする
                    If Me.tantouId = "<-1>" AndAlso User.Current.IsAdmin = False Then
                        Me.tantouId = String.Format("<{0}>", User.Current.Id)
                        Dim tantouNames() As String = DataBase.Master.GetTantouNames(ma, Me.tantouId)
                        Me.txtTantouNames.Text = String.Join(", ", tantouNames)
                    End If
                Else
                    ' A customer id with no M_CUSTOMER row is treated as no customer.
                    Me.txtCustomerName.Text = ""
                    Me.customerId = -1
                End If
            End Using
        Else
            Me.txtCustomerName.Text = ""
            Me.customerId = -1
        End If
    End Sub

    ''' <summary>
    ''' Reads the event named by eventId and pushes every stored field into the controls; if no row
    ''' matches, the controls keep their defaults.
    ''' </summary>
    Private Sub LoadEventData()
        Dim sql As String = ""
        sql &= " SELECT"
        sql &= "   EVENT_ID"
        sql &= "  ,TE.CUSTOMER_ID"
        sql &= "  ,CUSTOMER_NAME"
        sql &= "  ,TITLE"
        sql &= "  ,SDATE"
        sql &= "  ,REPEAT_MODE"
        sql &= "  ,REPEAT_END_DATE"
        ' The LEFT OUTER JOIN keeps the event row even when its customer is missing, and
        ' CUSTOMER_NAME then falls back to an empty string.
        sql &= "  ,IRREGULAR"       '   不定期・指定月日用の登録情報
        sql &= "  ,DETAIL"
        sql &= "  ,LAST_DAY"        '   末日フラグ
        sql &= "  ,CALL_RANGE"      '   個別設定日数
        sql &= "  ,TE.TANTOU_ID"    '   お知らせデータ自体についている担当者ID
        sql &= "  ,REPEAT_INTERVAL" '   繰り返し周期
        sql &= " FROM"
        sql &= "   T_EVENT TE"
        sql &= "   LEFT OUTER JOIN"
        sql &= "   M_CUSTOMER MC"
        sql &= "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql &= " WHERE"
        sql &= "   EVENT_ID = " & Me.eventId
        sql &= " "
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql)
            If ma.Read Then
                ' Each ma.Item call is given a fallback value, e.g. 2 for REPEAT_INTERVAL, the
                ' same value nudInterval is reset to.
                Me.customerId = ma.Item("CUSTOMER_ID", -1)
                Dim startDate As DateTime = ma.Item("SDATE", Now)
                Dim rMode As Integer = ma.Item("REPEAT_MODE", 0)
                Dim rEndDate As DateTime = ma.Item("REPEAT_END_DATE", Now)
                Dim rIrregular As String = ma.Item("IRREGULAR", "")
                Dim rLastDay As Integer = ma.Item("LAST_DAY", 0)
                Dim callRange As Integer = ma.Item("CALL_RANGE", -1)
                Dim interval As Integer = ma.Item("REPEAT_INTERVAL", 2)

                '   各画面項目に情報を反映する
                Me.txtCustomerName.Text = ma.Item("CUSTOMER_NAME", "")
                Me.txtTitle.Text = ma.Item("TITLE", "")
                Me.txtDetail.Text = ma.Item("DETAIL", "")

                Me.tantouId = ma.Item("TANTOU_ID", "<-1>")
                Dim tantouNames() As String = DataBase.Master.GetTantouNames(ma, Me.tantouId)
                Me.txtTantouNames.Text = String.Join(", ", tantouNames)

                '   各画面項目に情報を反映する
                Me.ctbStartDate.Text = startDate.ToString(Me.ctbStartDate.DateFormat)

                ' A CALL_RANGE of zero or below means no individual range. This pairs with Save,
                ' which writes -1 when the checkbox is off.
                If 0 < callRange Then
                    Me.chkUseCallRange.Checked = True
                    Me.nudCallRange.Value = callRange
                Else
                    Me.chkUseCallRange.Checked = False
                End If

                Me.chkLastDay.Checked = (0 < rLastDay)
                ' This assignment raises SelectedIndexChanged, which lays out the panels and
                ' resets the interval to 2. The stored interval is therefore written afterwards,
                ' in the Select below.
                Me.cmbRepeatMode.SelectedValue = rMode

                Me.ctbEndDate.Text = rEndDate.ToString(Me.ctbEndDate.DateFormat)

                Select Case rMode
                    Case RepeatMode.ConstantWeek, RepeatMode.ConstantMonth, RepeatMode.ConstantYear
                        Me.nudInterval.Value = interval

                    Case RepeatMode.SelectMonth
                        '   指定月日情報をdgvMDへ読みこむ
                        Dim line() As String
                        ' IRREGULAR holds one line per grid row, separated by LF, each with the
                        ' date text and the memo separated by TAB, as Save writes it. An empty
                        ' value yields one empty line, which fails IsDate and is skipped.
                        For Each wTmp As String In rIrregular.Split(CChar(vbLf))
                            line = wTmp.Split(CChar(vbTab))
                            ' ReDim Preserve keeps exactly two fields. A line with no TAB, e.g.
                            ' "03/05", becomes {"03/05", Nothing}, and the Nothing is replaced by
                            ' an empty string below.
                            ReDim Preserve line(1)
                            line(0) = If(line(0) IsNot Nothing, line(0), String.Empty)
                            line(1) = If(line(1) IsNot Nothing, line(1), String.Empty)

                            ' The same leap-year prefix as btnAddMD_Click, so a stored 02/29 is
                            ' accepted.
                            If IsDate("2012/" & line(0)) Then
                                Me.dgvMD.Rows.Add(New Object() {line(0), line(1)})
                            End If
                        Next

                    Case RepeatMode.Irregular
                        '   不定期日情報をdgvYMDへ読みこむ
                        Dim line() As String
                        For Each wTmp As String In rIrregular.Split(CChar(vbLf))
                            line = wTmp.Split(CChar(vbTab))
                            ReDim Preserve line(1)
                            line(0) = If(line(0) IsNot Nothing, line(0), String.Empty)
                            line(1) = If(line(1) IsNot Nothing, line(1), String.Empty)

                            If IsDate(line(0)) Then
                                Me.dgvYMD.Rows.Add(New Object() {line(0), line(1)})
                            End If
                        Next
                End Select
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Checks the inputs in a fixed order: customer, title, start date, the rules of the repeat
    ''' mode, then detail. The first failure shows a message, moves focus and returns False. Delete
    ''' mode skips every check.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim message As String = ""

        '削除の場合は直接削除へ
        If mode = EditMode.Delete Then
            Return True
        End If

        If customerId < 0 Then
            message = "顧客を選択してください。"
            MsgBox(message, MsgBoxStyle.Information, Me.Text)
            ' Opens the customer dialog straight away instead of only focusing the button.
            Me.btnSelectCustomer.PerformClick()
            Return False
        End If

        ' The trimmed text is written back, so Save stores the trimmed title.
        Me.txtTitle.Text = Me.txtTitle.Text.Trim
        If Me.txtTitle.Text = "" Then
            message = "概要を入力してください。"
            MsgBox(message, MsgBoxStyle.Information, Me.Text)
            Me.txtTitle.Focus()
            Me.txtTitle.SelectAll()
            Return False
        End If

        If Me.ctbStartDate.IsDate = False Then
            message = "実施日には日付を入力してください。"
            MsgBox(message, MsgBoxStyle.Information, Me.Text)
            Me.ctbStartDate.Focus()
            Return False
        End If

        '   予定日が末日である場合は月末日を取得して予定日を書き換える
        With Me.ctbStartDate.Value.Value
            ' The With block reads the start date once. With last-day checked it moves to the
            ' month's end as the first of the month, plus one month, minus one day: any day in
            ' February of a leap year becomes the 29th. Otherwise only the time part is dropped.
            If Me.chkLastDay.Checked Then
                Dim wFirst As DateTime = CDate(.ToString("yyyy/MM/01"))
                Me.ctbStartDate.Value = wFirst.AddMonths(1).AddDays(-1)
            Else
                Me.ctbStartDate.Value = .Date
            End If
        End With

        Dim info As RepeatInformation = Nothing
        Dim rMode As RepeatMode

        Dim tmp As Object = Me.cmbRepeatMode.SelectedItem
        ' Falls back to the first item when nothing is selected, so info is never Nothing here.
        info = DirectCast(If(tmp Is Nothing, Me.cmbRepeatMode.Items(0), tmp), RepeatInformation)
        rMode = info.Mode

        ' Every repeating mode except None and Irregular needs an end date, because SaveEventData
        ' loops up to it. Irregular instead needs at least one unique date, and SelectMonth also
        ' needs at least one unique month-day.
        Select Case rMode
            Case RepeatMode.None
                '   なにもしない
            Case RepeatMode.EveryDay,
                 RepeatMode.EveryWeek,
                 RepeatMode.EveryMonth,
                 RepeatMode.EveryYear,
                 RepeatMode.ConstantWeek,
                 RepeatMode.ConstantMonth,
                 RepeatMode.ConstantYear,
                 RepeatMode.SelectMonth
                '   繰り返し終了日（指定月日日）のチェック
                If Me.ctbEndDate.IsDate = False Then
                    message = "繰り返し終了日には日付を入力してください。"
                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                    Me.ctbEndDate.Focus()
                    Return False
                End If

                If rMode = RepeatMode.SelectMonth Then
                    If Me.dgvMD.Rows.Count <= 0 Then
                        message = "指定月日毎を選択した場合は、予定月日を設定してください。"
                        MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                        Return False
                    End If

                    '   指定月日には、重複データが存在してはならない
                    Dim cnt As Integer
                    Dim fromMD, toMD As String
                    ' Compares each pair of rows once by their first cell's text and stops at the
                    ' first match.
                    For cnt = 0 To Me.dgvMD.Rows.Count - 1
                        fromMD = DirectCast(Me.dgvMD.Rows.Item(cnt).Cells(0).Value, String)
                        For cnt2 As Integer = cnt + 1 To Me.dgvMD.Rows.Count - 1
                            toMD = DirectCast(Me.dgvMD.Rows.Item(cnt2).Cells(0).Value, String)
                            If fromMD = toMD Then
                                message = "繰り返し予定月日が重複しています。"
                                MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                                Return False
                            End If
                        Next
                    Next
                End If

            Case RepeatMode.Irregular
                If Me.dgvYMD.Rows.Count <= 0 Then
                    message = "不定期を選択した場合は、予定日を設定してください。"
                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                    Return False
                End If

                Dim cnt As Integer
                Dim fromYMD, toYMD As String
                For cnt = 0 To Me.dgvYMD.Rows.Count - 1
                    fromYMD = DirectCast(Me.dgvYMD.Rows.Item(cnt).Cells(0).Value, String)
                    For cnt2 As Integer = cnt + 1 To Me.dgvYMD.Rows.Count - 1
                        toYMD = DirectCast(Me.dgvYMD.Rows.Item(cnt2).Cells(0).Value, String)
                        If fromYMD = toYMD Then
                            message = "繰り返し予定日が重複しています。"
                            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                            Return False
                        End If
                    Next
                Next
        End Select

        Me.txtDetail.Text = Me.txtDetail.Text.Trim
        ' Detail is checked last and, like the title, stored trimmed.
        If Me.txtDetail.Text = "" Then
            message = "内容を入力してください。"
            MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtDetail.Focus()
            Me.txtDetail.SelectAll()
            Return False
        End If

        Return True
    End Function

    '   呼び出し側でトランザクションがかかっていることに注意する
    Private Function GetNewId(ByVal ma As MDBAssist) As Integer
        ' Reads EVENT_ID in descending order, so the first value is the highest; with 0 passed as
        ' the fallback, an empty table yields id 1.
        Dim id As Integer = CInt(ma.ExecuteScalar("EVENT_ID", "T_EVENT", "", "EVENT_ID DESC", 0))
        Return id + 1
    End Function

    Private Sub Save()
        ' Without write permission nothing is saved and the form stays open.
        If DataBase.CheckWritePermission(True) = False Then
            Exit Sub
        End If

        Dim updateData As New Dictionary(Of String, Object)
        Dim toEventData As List(Of Dictionary(Of String, Object))
        Dim irregular As String

        Dim whereData As New Dictionary(Of String, Object)
        ' The start date has already been normalised to midnight or to month-end by
        ' CheckInputData.
        Dim startDate As Date = CDate(Me.ctbStartDate.Value)
        ' A Nothing SelectedValue is saved as RepeatMode.None.
        Dim rMode As RepeatMode = CInt(If(Me.cmbRepeatMode.SelectedValue, RepeatMode.None))
        Dim interval As Integer

        ' The defaults apply to modes that do not set them: DBNull for no end date, an empty
        ' IRREGULAR, and interval 1, so the Every* modes step one unit at a time.
        Dim rEndDate As Object = DBNull.Value : irregular = "" : interval = 1
        ' One timestamp text is used for the add and update columns of this save.
        Dim nowd As String = Now.ToString("yyyy/MM/dd HH:mm:ss")

        '   スケジュールデータ保存情報を残しておく
        toEventData = New List(Of Dictionary(Of String, Object))

        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            '   概要データの保存
            If mode = EditMode.Insert Then
                ' The new id is taken on the same write connection that inserts the row.
                eventId = GetNewId(ma)
                updateData("EVENT_ID") = eventId
            Else
                whereData("EVENT_ID") = eventId
            End If
            updateData("CUSTOMER_ID") = customerId
            updateData("TANTOU_ID") = Me.tantouId
            updateData("SDATE") = startDate
            updateData("TITLE") = Me.txtTitle.Text
            updateData("DETAIL") = Me.txtDetail.Text
            updateData("LAST_DAY") = (If(Me.chkLastDay.Checked = False, 0, 1))
            ' -1 marks no individual call range, which LoadEventData reads back as an unchecked
            ' box.
            updateData("CALL_RANGE") = If(Me.chkUseCallRange.Checked = False, -1, Me.nudCallRange.Value)
            updateData("REPEAT_MODE") = CInt(rMode)
            If mode = EditMode.Insert Then
                ' LST_ADD_DATE is written only on insert, so an update keeps the original add
                ' date.
                updateData("LST_ADD_DATE") = nowd
            End If
            updateData("LST_UPD_DATE") = nowd

            Select Case rMode
                Case RepeatMode.None
                    '   なにもしない
                Case RepeatMode.EveryDay,
                     RepeatMode.EveryWeek,
                     RepeatMode.EveryMonth,
                     RepeatMode.EveryYear
                    ' Every* modes keep interval 1 and only need the end date.
                    rEndDate = Me.ctbEndDate.Value

                Case RepeatMode.ConstantWeek,
                     RepeatMode.ConstantMonth,
                     RepeatMode.ConstantYear
                    interval = Convert.ToInt32(Me.nudInterval.Value)
                    rEndDate = Me.ctbEndDate.Value

                Case RepeatMode.SelectMonth
                    Dim irregularEvent As New List(Of String)
                    For Each row As DataGridViewRow In Me.dgvMD.Rows
                        ' Serialises the grid as DATE TAB MEMO lines joined by LF, the format
                        ' LoadEventData splits.
                        irregularEvent.Add(row.Cells.Item(0).Value & vbTab & row.Cells.Item(1).Value)
                    Next
                    irregular = String.Join(vbLf, irregularEvent.ToArray)
                    rEndDate = Me.ctbEndDate.Value

                Case RepeatMode.Irregular
                    Dim irregularEvent As New List(Of String)
                    For Each row As DataGridViewRow In Me.dgvYMD.Rows
                        irregularEvent.Add(row.Cells.Item(0).Value & vbTab & row.Cells.Item(1).Value)
                    Next
                    irregular = String.Join(vbLf, irregularEvent.ToArray)
            End Select
            ' These three columns are written for every mode, so switching to a simpler mode
            ' clears the values of the previous one.
            updateData("REPEAT_END_DATE") = rEndDate
            updateData("REPEAT_INTERVAL") = interval
            updateData("IRREGULAR") = irregular

            If mode = EditMode.Insert Then
                ma.InsertData("T_EVENT", updateData, True, False)
            Else
                ma.UpdateData("T_EVENT", updateData, whereData, True, False)
            End If

            '   ※スケジュールデータの保存

            '   ・T_EVENTの主キーをもとにT_EVENT_DATAの内容を一旦削除する
            '   　　実績報告用メモはお知らせデータ側から入力するようなことがあった場合
            '   　　あらかじめ消されてしまうが許容する
            SaveEventData(ma, rMode, startDate, rEndDate, interval)

            '   正常終了
            ma.Commit()
        End Using

        ' Cleared only after the commit, so a failed save leaves the change flag as it was.
        IsChanged = False

        System.Media.SystemSounds.Asterisk.Play()
        ' OK tells the caller that data was written; Exit returns Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds every dated row in memory first, deletes all T_EVENT_DATA rows of eventId, and then
    ''' inserts the list. The reads of old rows must happen before that delete, or their STATUS,
    ''' MEMO1, FINISH_DATE and WRITER_ID could not be carried over.
    ''' </summary>
    Private Sub SaveEventData(ByVal ma As MDBAssist, ByVal rMode As RepeatMode, ByVal startDate As Date, ByVal repeatEndDate As Object, ByVal interval As Integer)
        Dim newData As New Dictionary(Of String, Object) : Dim dirtyRecord As New Dictionary(Of String, Object)
        Dim toEventData As New List(Of Dictionary(Of String, Object))
        ' An old row is carried over only when it has the same date and the same irregular memo
        ' and has STATUS 1 or a MEMO1. A row whose date or memo changed starts again with STATUS
        ' 0.
        Dim sql As String = "SELECT * FROM T_EVENT_DATA WHERE EVENT_ID = " & eventId & " AND SDATE = @wh_SDATE AND IRREGULAR_MEMO = @wh_MEMO AND (STATUS = 1 OR MEMO1 IS NOT NULL)"
        Dim nowd As String = Now.ToString("yyyy/MM/dd HH:mm:ss")

        dirtyRecord("@wh_SDATE") = startDate
        dirtyRecord("@wh_MEMO") = String.Empty

        Select Case rMode
            Case RepeatMode.None
                ' Only Update looks for old rows; on Insert no rows exist for the new id.
                If mode = EditMode.Update Then
                    '「更新」時のみ、同SDATEでSTATUSが1のレコードがあればデータを引き継ぐ
                    dirtyRecord("@wh_SDATE") = startDate
                    dirtyRecord("@wh_MEMO") = String.Empty
                    ma.ExecuteReader(sql, dirtyRecord)
                    If ma.Read Then
                        newData("STATUS") = ma.Item("STATUS", 0)
                        newData("MEMO1") = ma.Item("MEMO1", "")
                        ' FINISH_DATE is stored as text in the same format as the timestamps, with
                        ' Now as the fallback.
                        newData("FINISH_DATE") = CDate(ma.Item("FINISH_DATE", Now)).ToString("yyyy/MM/dd HH:mm:ss")
                        newData("WRITER_ID") = ma.Item("WRITER_ID", -1)
                    Else
                        newData("STATUS") = 0
                    End If
                End If

                newData("SDATE") = startDate.ToString("yyyy/MM/dd")
                toEventData.Add(newData)

            Case RepeatMode.EveryDay, _
                    RepeatMode.EveryWeek, _
                    RepeatMode.EveryMonth, _
                    RepeatMode.EveryYear, _
                    RepeatMode.ConstantWeek, _
                    RepeatMode.ConstantMonth, _
                    RepeatMode.ConstantYear    '   interval毎に登録、通常と定期の区別はない
                ' Each date is computed from startDate times serialNo, not from the previous date,
                ' so month-end clamping does not drift. A monthly event starting on the 31st gives
                ' the 30th in a 30-day month and the 31st again in the month after it.
                Dim serialNo As Integer = 1
                Dim targetDay As Date = startDate
                ' The end date is inclusive; a start after the end produces no rows.
                While targetDay <= CDate(repeatEndDate)
                    newData = New Dictionary(Of String, Object)
                    ' With last-day checked, each date is moved to its month's end, and the loop
                    ' stops once that end passes the repeat end date.
                    If chkLastDay.Checked Then
                        Dim wFirst As DateTime = CDate(targetDay.ToString("yyyy/MM/01"))
                        targetDay = wFirst.AddMonths(1).AddDays(-1)

                        If CDate(repeatEndDate) < targetDay Then
                            Exit While
                        End If
                    End If

                    If mode = EditMode.Update Then
                        dirtyRecord("@wh_SDATE") = targetDay.Date
                        dirtyRecord("@wh_MEMO") = String.Empty
                        ma.ExecuteReader(sql, dirtyRecord)
                        If ma.Read Then
                            newData("STATUS") = ma.Item("STATUS", 0)
                            newData("MEMO1") = ma.Item("MEMO1", "")
                            newData("FINISH_DATE") = CDate(ma.Item("FINISH_DATE", Now)).ToString("yyyy/MM/dd HH:mm:ss")
                            newData("WRITER_ID") = ma.Item("WRITER_ID", -1)
                        Else
                            newData("STATUS") = 0
                        End If
                    End If
                    newData("SDATE") = targetDay.Date.ToString("yyyy/MM/dd")

                    toEventData.Add(newData)

                    Select Case rMode
                        Case RepeatMode.EveryDay
                            ' The step is interval times serialNo in days, weeks, months or years;
                            ' the Every* modes arrive with interval 1.
                            targetDay = startDate.AddDays(interval * serialNo)
                        Case RepeatMode.EveryWeek, _
                             RepeatMode.ConstantWeek
                            targetDay = startDate.AddDays(interval * 7 * serialNo)
                        Case RepeatMode.EveryMonth, _
                             RepeatMode.ConstantMonth
                            targetDay = startDate.AddMonths(interval * serialNo)
                        Case RepeatMode.EveryYear, _
                             RepeatMode.ConstantYear
                            targetDay = startDate.AddYears(interval * serialNo)
                    End Select
                    serialNo += 1
                End While

            Case RepeatMode.SelectMonth
                '   指定月日用登録処理
                Dim serialNo As Integer = startDate.Year
                Dim targetDay As DateTime
                Dim buff As String
                targetDay = startDate

                ' targetDay ends each pass as the last candidate date built. Once a candidate
                ' passes the end date, the GoTo moves to the next year, and this test then ends
                ' the loop.
                While targetDay <= CDate(repeatEndDate)
                    For Each row As DataGridViewRow In Me.dgvMD.Rows
                        buff = String.Format("{0}/{1}", serialNo, row.Cells(0).Value)
                        ' A 02/29 row falls back to 02/28 in a non-leap year; any other row that
                        ' is not a valid date in this year is skipped.
                        If Not IsDate(buff) Then
                            If row.Cells(0).Value = "02/29" Then
                                buff = String.Format("{0}/02/28", serialNo)
                            Else
                                Continue For
                            End If
                        End If
                        newData = New Dictionary(Of String, Object)
                        targetDay = CDate(buff)

                        If CDate(repeatEndDate) < targetDay Then
                            ' The rest of this year's rows are abandoned. The grid is sorted by
                            ' month-day, so later rows would also be past the end date.
                            GoTo LoopEndPoint
                        End If
                        ' Month-days earlier than the start date in the first year are skipped,
                        ' not moved.
                        If targetDay < startDate Then
                            Continue For
                        End If
                        ' buff now holds the row's memo, which is both part of the lookup key and
                        ' the stored IRREGULAR_MEMO.
                        buff = CStr(row.Cells(1).Value)

                        If mode = EditMode.Update Then
                            dirtyRecord("@wh_SDATE") = targetDay.Date
                            dirtyRecord("@wh_MEMO") = buff
                            ma.ExecuteReader(sql, dirtyRecord)
                            If ma.Read Then
                                newData("STATUS") = ma.Item("STATUS", 0)
                                newData("MEMO1") = ma.Item("MEMO1", "")
                                newData("FINISH_DATE") = CDate(ma.Item("FINISH_DATE", Now)).ToString("yyyy/MM/dd HH:mm:ss")
                                newData("WRITER_ID") = ma.Item("WRITER_ID", -1)
                            Else
                                newData("STATUS") = 0
                            End If
                        End If
                        newData("SDATE") = targetDay.Date.ToString("yyyy/MM/dd")
                        newData("IRREGULAR_MEMO") = buff

                        toEventData.Add(newData)
                    Next
LoopEndPoint:
                    serialNo += 1
                End While

            Case RepeatMode.Irregular
                '   不定期登録処理
                Dim targetDay As DateTime

                ' Irregular dates are stored exactly as listed in the grid, with no start or end
                ' date filter.
                For Each row As DataGridViewRow In Me.dgvYMD.Rows
                    newData = New Dictionary(Of String, Object)
                    targetDay = CDate(row.Cells(0).Value)
                    Dim buff As String = CStr(row.Cells(1).Value)

                    If mode = EditMode.Update Then
                        dirtyRecord("@wh_SDATE") = targetDay.Date
                        dirtyRecord("@wh_MEMO") = buff
                        ma.ExecuteReader(sql, dirtyRecord)
                        If ma.Read Then
                            newData("STATUS") = ma.Item("STATUS", 0)
                            newData("MEMO1") = ma.Item("MEMO1", "")
                            newData("FINISH_DATE") = CDate(ma.Item("FINISH_DATE", Now)).ToString("yyyy/MM/dd HH:mm:ss")
                            newData("WRITER_ID") = ma.Item("WRITER_ID", -1)
                        Else
                            newData("STATUS") = 0
                        End If
                    End If
                    newData("SDATE") = targetDay.Date.ToString("yyyy/MM/dd")
                    newData("IRREGULAR_MEMO") = buff

                    toEventData.Add(newData)
                Next

        End Select
        '   今の情報をスケジュールデータ登録処理に渡す
        dirtyRecord.Clear()
        ' Every old row of the event is removed after all carry-over reads have finished.
        dirtyRecord("EVENT_ID") = eventId
        ma.DeleteData("T_EVENT_DATA", dirtyRecord, True, False)

        For Each data As Dictionary(Of String, Object) In toEventData
            data("EVENT_ID") = eventId
            ' Rows built on Insert, or without a memo, get the defaults here so that every
            ' inserted row has EVENT_ID, IRREGULAR_MEMO and STATUS.
            If data.ContainsKey("IRREGULAR_MEMO") = False Then
                data("IRREGULAR_MEMO") = String.Empty
            End If
            If data.ContainsKey("STATUS") = False Then
                data("STATUS") = 0
            End If
            data("LST_ADD_DATE") = nowd
            data("LST_UPD_DATE") = nowd
            ma.InsertData("T_EVENT_DATA", data, True, False)
            data.Clear()
        Next
        toEventData.Clear()
    End Sub

    ''' <summary>
    ''' Removes the event and all of its dated rows after a permission check and a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub Delete()
        If DataBase.CheckWritePermission(True) = False Then
            Exit Sub
        End If

        Dim message As String

        message = "現在表示中のデータを削除します。" & vbLf _
                & "このデータを元に作成された予定データも" & vbLf _
                & "全て削除されますが、よろしいですか？"
        If (MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes) Then
            Exit Sub
        End If

        Dim whereData As New Dictionary(Of String, Object)
        whereData("EVENT_ID") = eventId
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            ' Both tables are deleted by the same EVENT_ID condition and committed together on one
            ' MDBAssist.
            ma.DeleteData("T_EVENT", whereData, True, False)
            ma.DeleteData("T_EVENT_DATA", whereData, True, False)

            ma.Commit()
        End Using

        IsChanged = False

        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

End Class
