' Runs the main customer-list window. It searches the customer table, shows the results in the
' grid, and opens the program's other windows. A search starts from the condition control or the
' furigana bar, which build a WHERE clause and a parameter dictionary. It then reads CustomerData
' rows through MDBAssist and rebinds them through the BindingSource held by the BindingNavigator.
' Toolbar and menu handlers queue child forms in MoveForm.List, and Reload shows them modally one
' after another before searching again and refreshing the navigation panel. The Initializing,
' searching and showing flags block re-entry, while the column layout and last sort are loaded at
' start and written to M_SYSTEM on close or logout.
Imports TelreLin.Utility
Imports TelreLin.Utility.Dac
Imports TelreLin.Utility.Command

Imports Fensavex
Imports Fensavex.Data.CustomerManager
Imports Fensavex.DB

Imports TelreLin.CustomerManager.Sales

Imports System.ComponentModel

Public Partial Class FormCustomer
    Inherits TelreLin.BaseForm

    Private Enum NaviTypes
        Schedule
        [Event]
        Contact
        Report
        Comment
    End Enum

    ' 対応一覧
    Public Shared ReadOnly Property ContactColor() As System.Drawing.Color
        Get
            ' Each get builds a new Color from a fixed RGB triple, and no form instance is needed,
            ' so other windows can share the same row tints.
            Return System.Drawing.Color.FromArgb(255, 224, 224)
        End Get
    End Property

    ''' <summary>
    ''' The selection tints are darker shades of their base tints, so a selected row keeps its hue;
    ''' for the contact pair, 255 becomes 224 and 224 becomes 192.
    ''' </summary>
    Public Shared ReadOnly Property SelectionContactColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(224, 192, 192)
        End Get
    End Property

    Public Shared ReadOnly Property ScheduleColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(255, 255, 224)
        End Get
    End Property

    Public Shared ReadOnly Property SelectionScheduleColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(224, 224, 192)
        End Get
    End Property

    Public Shared ReadOnly Property EventColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(192, 224, 255)
        End Get
    End Property

    Public Shared ReadOnly Property SelectionEventColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(160, 192, 255)
        End Get
    End Property

    Public Shared ReadOnly Property DailyReportColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(224, 255, 224)
        End Get
    End Property

    Public Shared ReadOnly Property SelectionDailyReportColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(192, 224, 192)
        End Get
    End Property

    ''' <summary>
    ''' Shared so that command-line arguments can be stored before the form exists.
    ''' FormCustomer_Shown empties it and passes the copy to RunCommand.
    ''' </summary>
    Private Shared _commandList As New List(Of String)

    Private sblCustomer As SortBindingList(Of CustomerData) = Nothing
    Private bsCustomer As BindingSource = Nothing

    ''' <summary>
    ''' Stays True until the form is first shown. While it is set, SearchCustomer returns at once,
    ''' so searches fired by controls during construction and Load do nothing.
    ''' </summary>
    Private Initializing As Boolean = True

    ''' <summary>
    ''' Holds the single modeless advanced-search dialog, or Nothing when none is open. It is reset
    ''' to Nothing in AdvancedSearchDialog_FormClosed.
    ''' </summary>
    Private advancedSearchDialog As DialogSearchCustomerCondition = Nothing

    ''' <summary>
    ''' When True and Ini.Report.Notify is on, closing and logout show the unsubmitted-daily-report
    ''' warning instead of the plain confirmation.
    ''' </summary>
    Private needDailyReport As Boolean = False

    Private ReadOnly MSG_TITLE As String = My.Application.Info.ProductName
    ''' <summary>
    ''' Holds the last sort as "PropertyName,ASC" or "PropertyName,DESC". It is loaded from
    ''' M_SYSTEM, updated by dgv_Sorted and applied again after each search by restoreLastSort.
    ''' </summary>
    Private lastSort As String = ""
    ''' <summary>
    ''' True only while SearchCustomer is running. Closing and logout refuse to go on while it is
    ''' set.
    ''' </summary>
    Private searching As Boolean = False

    ''' <summary>
    ''' In CLOSING_MESSAGE1, {0} is the action word such as 終了 or ログアウト. In CLOSING_MESSAGE2, {0} is
    ''' the product name and {1} is the action word.
    ''' </summary>
    Private Const CLOSING_MESSAGE1 As String = "検索中は{0}できません。" & vbLf & vbLf & "検索完了後に{0}処理を実行してください。"
    Private Const CLOSING_MESSAGE2 As String = "本日の日報が提出されていません。" & vbLf & vbLf & "{0}を{1}してもよろしいですか？"

    ''' <summary>
    ''' True while FormToForms is showing queued child forms. Reload returns early while it is set,
    ''' so a reload requested during that time, for example by navi.NeedReload, does nothing.
    ''' </summary>
    Private showing As Boolean = False

    Public Shared ReadOnly Property CommandLine() As List(Of String)
        Get
            Return _commandList
        End Get
    End Property

    ''' <summary>
    ''' Exposes the embedded condition control so that code outside this form can read or set search
    ''' conditions.
    ''' </summary>
    Public ReadOnly Property Condition() As ucSearchCustomerCondition
        Get
            Return Me.usccCondition
        End Get
    End Property

    ''' <summary>
    ''' Runs before Load. It sets up the license menu state and the history menu, which do not
    ''' depend on the grid.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' The user master menu and the report button start hidden. The handlers for them still
        ' exist, so RunCommand's func=6 path targets a hidden button.
        tsmiUser.Visible = False
        tsbReport.Visible = False

        ' A trial install can only register a license and a licensed install can only release one.
        ' registLicense and releaseLicense apply the same pair again after they change
        ' MySetting.IsTrial.
        If MySetting.IsTrial Then
            tsmiRegistLicense.Enabled = True
            tsmiReleaseLicense.Enabled = False
        Else
            tsmiRegistLicense.Enabled = False
            tsmiReleaseLicense.Enabled = True
        End If

        '初期化の設定
        ChangeWindowTitle()
        LoadHistory()

        ' Cleared so that a normal close runs the confirmation, backup and layout save in
        ' FormClosing, and so that GetNavi is allowed to query.
        MySetting.ForceExit = False
    End Sub

    Private Sub FormCustomer_Load(sender As Object, e As System.EventArgs) _
            Handles MyBase.Load
        ' Nothing below runs in the designer, because it touches settings files and the database.
        If Me.DesignMode Then Exit Sub

        ' Stores this form as the application's main form in the shared settings before anything
        ' else reads it.
        MySetting.MainForm = Me
        If System.IO.File.Exists(MySetting.IconFilename) Then
            Me.Icon = New Icon(MySetting.IconFilename)
        End If

        tslLoginUser.Visible = False

        'PASSWORD
        DialogConfirmPassword.ReloadPassword()
        ' Logout is offered only when DialogConfirmPassword reports that a password is set.
        tsmiLogout.Visible = DialogConfirmPassword.HasPassword

        ' Restores the saved window properties before the grid is built.
        Ini.Windows.Customer.LoadProperty(Me)

        '列を自動生成しない(DataSourceをセットする前に指定する)
        dgv.AutoGenerateColumns = False

        'BindingNavigatorに新しいBindingSourceを設定
        bn.BindingSource = New BindingSource

        'データグリッドビューにBindingNavigatorのBindingSourceを設定
        dgv.DataSource = bn.BindingSource

        '列幅を設定
        LoadColumnsWidth()

        ' The group and job menu captions come from the configurable special-item names, with the
        ' (&M) mnemonic added. tsmiMaster_Click repeats this after the special items are edited.
        tsmiGroup.Text = SpecialItem.Master1 & "(&M)"
        tsmiJob.Text = SpecialItem.Master2 & "(&M)"
        usccCondition.RefreshSpecialItem()

        ' Loaded before the first search so that restoreLastSort has the saved sort when results
        ' first arrive.
        LoadLastSortInfo()

        ' Counts all customers with no condition. CheckCustomerCount stops at RowsLimit + 1, so
        ' with a limit of 500 and 2,000 customers it returns 501, and the CInt cannot overflow.
        ' That value shows the limiter before the first search runs.
        Dim dt As Integer = CInt(CheckCustomerCount("", Nothing))
        usccCondition.LimitterVisible = Ini.Customer.RowsLimit < dt
    End Sub

    Private Sub FormCustomer_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        If Me.DesignMode Then Exit Sub

        ' Searches are allowed only from here on. DoEvents lets the window finish painting before
        ' the first, possibly slow, search.
        Initializing = False
        Application.DoEvents()

        ' The update check runs on the BackgroundWorker. Its result comes back on the UI thread in
        ' bwUpdate_RunWorkerCompleted.
        If Ini.Basic.AutoVersionCheck Then
            bwUpdate.RunWorkerAsync()
        End If

        ' Command-line arguments replace the first automatic search, because RunCommand does its
        ' own reset and search. The list is cleared before they run so that they run only once.
        If 0 < CommandLine.Count Then
            Dim commands() As String = CommandLine.ToArray
            CommandLine.Clear()
            RunCommand(commands)
            GC.Collect()
        Else
            ' Normal start: clicking the search button runs SearchCustomer with the condition
            ' control's current state, and the navigation panel is then filled.
            usccCondition.SearchButton.PerformClick()
            GetNavi()
        End If

        '既に別のパソコンでログインしていた場合警告を出す
        Utility.User.CheckExistLoginUser(Me)

        ' Registers this main window with the open-window limiter after start-up has finished.
        Utility.Limitter.CountOpenWindow(WindowTypes.Main)

    End Sub

    ''' <summary>
    ''' Close order: refuse while searching; unless ForceExit is set, confirm, back up and save the
    ''' grid layout; always save the window properties and set ForceExit.
    ''' </summary>
    Private Sub FormCustomer_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim msg As String = ""

        ' Cancelling the close keeps the form alive until SearchCustomer's Finally block clears
        ' searching.
        If searching Then
            msg = String.Format(CLOSING_MESSAGE1, "終了")
            MsgBox(msg, MsgBoxStyle.Information, My.Application.Info.ProductName)
            e.Cancel = True
            Exit Sub
        End If

        ' ForceExit is already True after a license release, a logout, a refused password or a
        ' second close. In those cases the prompt, backup and layout save are skipped, but the
        ' window properties below are still saved.
        If Not MySetting.ForceExit Then

            '日報が書かれていない場合アラート
            If needDailyReport AndAlso Ini.Report.Notify Then
                msg = String.Format(CLOSING_MESSAGE2, My.Application.Info.ProductName, "終了")
                If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, MSG_TITLE) <> MsgBoxResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            Else
                msg = My.Application.Info.ProductName & " を終了します。" & vbLf & vbLf & "よろしいですか？"
                If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, MSG_TITLE) <> MsgBoxResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' The backup runs after the user has confirmed and before the layout is written.
            DialogConfirmBackup.ClosingBackup(Me)

            ' Column widths and sort go through one write-mode MDBAssist and are committed
            ' together.
            Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
                SaveColumnsWidth(ma)
                SaveColumnSortInfo(ma)
                ma.Commit()
            End Using

        End If
        Ini.Windows.Customer.SaveProperty(Me)
        ' Set once the close is accepted, so GetNavi stops querying and any later FormClosing
        ' skips the prompts.
        MySetting.ForceExit = True

    End Sub

    Private Sub navi_NeedReload(sender As Object, e As System.EventArgs) _
            Handles navi.NeedReload
        ' Routed through Reload, so the request is ignored while child forms are being shown.
        Reload()
    End Sub

    Private Sub tsmiImport_Click(sender As System.Object, e As System.EventArgs) _
            Handles tsmiImport.Click
        Using dialog As New DialogImportCustomerData()
            dialog.ShowDialog(Me)
        End Using

        ''とりあえず無条件にリロード
        Reload()
    End Sub

    ''' <summary>
    ''' Sets the title to "Product ver.major.minor.build [database name]". For example, a
    ''' DataBasePath ending in shop.mdb gives "[shop]". If the database file does not exist, the
    ''' title is left unchanged.
    ''' </summary>
    Private Sub ChangeWindowTitle()
        If System.IO.File.Exists(Ini.Basic.DataBasePath) Then
            Dim version As ApplicationServices.AssemblyInfo
            Dim fi As IO.FileInfo
            Dim format As String = "{0} ver.{1} [{2}]"

            fi = New IO.FileInfo(Ini.Basic.DataBasePath)
            version = My.Application.Info
            Me.Text = String.Format(format, version.ProductName, version.Version.ToString(3), fi.Name.Replace(fi.Extension, ""))
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no password is set or the dialog is confirmed. On cancel it shuts the
    ''' application down and returns False, so Relogin stops.
    ''' </summary>
    Private Function ConfirmLoginPassword() As Boolean
        DialogConfirmPassword.ReloadPassword()

        If DialogConfirmPassword.HasPassword Then
            Using dcp As New DialogConfirmPassword
                If dcp.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    ' ForceExit is set before Close so that the FormClosing raised here skips the
                    ' confirmation, backup and layout save.
                    MySetting.ForceExit = True
                    Application.Exit()
                    Me.Close()
                    Return False
                End If
            End Using
        End If

        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the grid columns from the saved column list. Each entry is "PropertyName,Width" and
    ''' is matched against ColumnInfo items keyed by header text. Called at Load, after the special
    ''' items are edited and after a column selection.
    ''' </summary>
    Private Sub LoadColumnsWidth()
        Dim cds As Dictionary(Of String, ColumnInfo) = ColumnInfo.GetCustomerColumnsItemKey()
        Dim aryViewString() As String

        ''前回選択していたカラムを取得
        Dim lastColumns() As String = ColumnInfo.GetCustomerListColumns()
        ''一度グリッドをクリアする
        ' The grid is unbound while its columns are rebuilt and bound again at the end: Mono's
        ' DataGridView binds columns only when DataSource is set.
        dgv.DataSource = Nothing
        dgv.Columns.Clear()

        ''顧客ID
        Dim dtgColumn As New DataGridViewTextBoxColumn
        ' The hidden id column is always added first. SearchCustomer, editCustomer and the clone
        ' command read Cells(0) as the customer id, so it must stay at index 0.
        dgv.Columns.Add(dtgColumn)
        dtgColumn.DataPropertyName = "CustomerId"
        dtgColumn.Visible = False

        ' Columns appear in the saved order. Entries that do not split into exactly two parts, or
        ' whose property name matches no ColumnInfo item, are skipped.
        For Each column As String In lastColumns
            aryViewString = column.Split(","c)
            If aryViewString.Length = 2 Then
                For Each p As String In cds.Keys
                    If aryViewString(0) = cds(p).PropertyName Then
                        Dim col As New DataGridViewTextBoxColumn
                        col.HeaderText = p
                        col.DataPropertyName = cds(p).PropertyName
                        ' Names follow the column count at the time of adding. For example, the
                        ' first visible column after the id column is "column1".
                        col.Name = "column" & dgv.Columns.Count.ToString
                        ' A saved width is used only when it is a positive number. "0" or text
                        ' that is not a number falls back to the ColumnInfo default width.
                        If IsNumeric(aryViewString(1)) AndAlso 0 < CInt(aryViewString(1)) Then
                            col.Width = CInt(aryViewString(1))
                        Else
                            col.Width = cds(p).Width
                        End If
                        col.DefaultCellStyle.Alignment = cds(p).Alignment

                        ' Phone columns wrap their text. Mail and URL columns are drawn in blue,
                        ' which matches the hand cursor and the click actions in
                        ' dgv_CellMouseEnter and dgv_CellMouseClick.
                        If col.DataPropertyName.Contains("Tel") Then
                            col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        ElseIf col.DataPropertyName.Contains("Mail") OrElse col.DataPropertyName.Contains("Url") Then
                            col.DefaultCellStyle.ForeColor = Color.SteelBlue
                        End If
                        dgv.Columns.Add(col)
                        ' Stops at the first matching ColumnInfo item, so each saved entry adds at
                        ' most one column.
                        Exit For
                    End If
                Next
            End If
        Next

        dgv.DataSource = bn.BindingSource
        System.GC.Collect()

    End Sub

    ''' <summary>
    ''' Writes every grid column, including the hidden id column, as "PropertyName,Width" lines
    ''' joined by line feeds into LIST_ITEM, for example "CustomerId,100" then "CustomerName,150".
    ''' The caller commits.
    ''' </summary>
    Private Sub SaveColumnsWidth(ma As MDBAssist)
        Dim value As String = ""
        Dim columns As New List(Of String)

        For Each column As DataGridViewColumn In dgv.Columns
            value = column.DataPropertyName & "," & column.Width.ToString
            columns.Add(value)
        Next

        Dim dic As New Dictionary(Of String, Object)
        dic("LIST_ITEM") = String.Join(vbLf, columns.ToArray())
        ma.UpdateData("M_SYSTEM", dic, "", True, False)

    End Sub

    Private Sub LoadLastSortInfo()
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ' LAST_SORT holds the same "column,direction" text that SaveColumnSortInfo writes.
            lastSort = CStr(ma.ExecuteScalar("LAST_SORT", "M_SYSTEM", "", "", ""))
        End Using
    End Sub

    Private Sub SaveColumnSortInfo(ma As MDBAssist)
        ' When the grid is not sorted, nothing is written and the previously stored LAST_SORT is
        ' kept.
        If dgv.SortedColumn Is Nothing Then Exit Sub

        Dim dic As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

        Dim column As String = dgv.SortedColumn.DataPropertyName
        ' Any sort order other than Ascending is stored as DESC.
        Dim direction As String = If(dgv.SortOrder = Windows.Forms.SortOrder.Ascending, "ASC", "DESC")
        dic("LAST_SORT") = String.Format("{0},{1}", column, direction)

        ma.UpdateData("M_SYSTEM", dic, "", True, False)
    End Sub

    ''' <summary>
    ''' With the default of -1 the user picks the format in a dialog. Otherwise the integer is cast
    ''' directly to ExportTypes, so the values the context menu passes (0 and 1) must match the
    ''' enum's CSV and PrintLabel members.
    ''' </summary>
    Private Sub ExportCustomerData(Optional exType As Integer = -1)
        Dim et As DialogSelectExportType.ExportTypes
        Dim msg As String = ""

        ' Export works only on selected rows, so it stops with a notice when none are selected.
        If dgv.SelectedRows.Count <= 0 Then
            msg = "顧客が選択されていません。"
            msg &= vbLf & "データ抽出では顧客一覧で選択された顧客情報を抽出します。"

            MsgBox(msg, MsgBoxStyle.Information, MSG_TITLE)
            Exit Sub
        End If

        ' {0:N0} adds group separators; for example, 1234 selected rows are shown as "1,234".
        msg = "選択された {0:N0}行のデータを抽出します。"
        msg = String.Format(msg, dgv.SelectedRows.Count)

        If MsgBox(msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, MSG_TITLE) <> MsgBoxResult.Ok Then
            Exit Sub
        End If

        If exType < 0 Then

            ' CSV is a default that applies only until the dialog returns OK. On cancel the method
            ' exits before exporting.
            et = DialogSelectExportType.ExportTypes.CSV
            Using dlg As New DialogSelectExportType()
                If dlg.ShowDialog(Me) <> DialogResult.OK Then
                    Exit Sub
                Else
                    et = dlg.ExportType
                End If
            End Using
        Else
            et = CType(exType, DialogSelectExportType.ExportTypes)
        End If

        ' Any other ExportTypes value does nothing.
        Select Case et
            Case DialogSelectExportType.ExportTypes.CSV
                CSVIO.ExportCSV(dgv, tslMessage, tspbProgress)
            Case DialogSelectExportType.ExportTypes.PrintLabel
                PrintLabel()
        End Select

    End Sub

    ''' <summary>
    ''' Walks dgv.Rows instead of SelectedRows, so the labels follow the grid's current row order.
    ''' </summary>
    Private Sub PrintLabel()
        Dim cdList As New List(Of CustomerData)
        For Each row As DataGridViewRow In dgv.Rows
            If row.Selected = False Then Continue For
            cdList.Add(CType(row.DataBoundItem, CustomerData))
        Next

        Dim dlg As New DialogPrintLabel(cdList.ToArray())
        Using dlg
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        GC.Collect()
    End Sub

    Private Sub fcb_SelectionChanged(sender As Object, e As System.EventArgs) Handles fcb.SelectionChanged
        Dim furigana As String = fcb.SelectedFurigana
        ' The search goes through the button rather than calling SearchCustomer directly.
        ' SearchCustomer reads fcb.SelectedFurigana itself, so the local value above does not
        ' affect the search.
        usccCondition.SearchButton.PerformClick()
    End Sub

    Private Sub usccCondition_SearchClick(sender As Object, e As EventArgs) _
            Handles usccCondition.SearchClick
        SearchCustomer()
    End Sub

    Private Sub usccCondition_SearchConditionChanged(sender As System.Object, e As System.EventArgs) _
            Handles usccCondition.SearchConditionChanged
        usccCondition.SearchButton.PerformClick()
    End Sub

    Private Sub uepCondition_CheckedChanged(sender As Object, e As EventArgs)
        usccCondition.SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Clears both the condition control and the furigana bar before searching, so no old kana
    ''' filter remains.
    ''' </summary>
    Private Sub usccCondition_ResetClick(sender As Object, e As EventArgs) Handles usccCondition.ResetClick
        usccCondition.Reset()
        fcb.Clear()
        usccCondition.SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Builds the WHERE clause from two sources. Each non-space furigana character becomes a prefix
    ''' LIKE, and these are joined with OR; for example, "アカ" gives ( CUSTOMER_KANA LIKE 'ア%' OR
    ''' CUSTOMER_KANA LIKE 'カ%' ). That group is joined with AND to the condition control's clause.
    ''' </summary>
    Private Sub SearchCustomer()
        Dim where As String = ""
        Dim wheres As New List(Of String)
        Dim param As New Dictionary(Of String, Object)

        Dim sFurigana As New List(Of String)

        Dim furigana As String = fcb.SelectedFurigana
        For Each se As Char In furigana
            If Char.IsWhiteSpace(se) Then Continue For
            ' Single quotes are doubled so that a quote character stays inside the SQL literal.
            Dim s As String = String.Format(" CUSTOMER_KANA LIKE '{0}%'", se.ToString.Replace("'", "''"))
            sFurigana.Add(s)
        Next
        If 0 < sFurigana.Count Then
            where = " (" & String.Join(" OR ", sFurigana.ToArray) & ") "
            wheres.Add(where)
        End If

        ' GetWhere also fills param with the named values its clause refers to, and the same
        ' dictionary goes on to the query.
        where = usccCondition.GetWhere(param)
        wheres.Add(where)
        where = String.Join(" AND ", wheres.ToArray)

        Me.SearchCustomer(usccCondition.ShowAll, where, param)
    End Sub

    ''' <summary>
    ''' Runs the customer query, rebinds the grid and restores the previous single selection. It is
    ''' ignored while Initializing, and the buttons and the searching flag are reset in Finally even
    ''' if the query throws.
    ''' </summary>
    Public Sub SearchCustomer(show_all As Boolean, where As String, param As Dictionary(Of String, Object))
        If Me.Initializing Then Exit Sub

        ' Only a single selection is remembered. -1 means there is no row to reselect, and
        ' Cells(0) is the hidden id column.
        Dim selectedCustomerId As Long = -1
        If dgv.SelectedRows.Count = 1 Then
            selectedCustomerId = CLng(dgv.SelectedRows(0).Cells(0).Value)
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The reset and search buttons stay disabled during the query. FormClosing and logout
            ' check searching and refuse while it is set.
            usccCondition.ResetButton.Enabled = False
            usccCondition.SearchButton.Enabled = False
            tslMessage.Text = "顧客検索中です..."
            searching = True

            Dim cdList As List(Of CustomerData)
            Dim cmd As CustomerData

            ' 件数制限に使う
            Dim rowCount As Long

            Dim dateFrom As DateTime = MySetting.MinDate
            Dim dateTo As DateTime = DateTime.MaxValue
            ' The sales-date bounds are taken out of param and formatted into the SQL template
            ' instead. They default to MySetting.MinDate and DateTime.MaxValue when the condition
            ' does not set them.
            If param.ContainsKey("@wh_SALES_DATE_S") Then
                dateFrom = CDate(param("@wh_SALES_DATE_S"))
                param.Remove("@wh_SALES_DATE_S")
            End If
            If param.ContainsKey("@wh_SALES_DATE_E") Then
                dateTo = CDate(param("@wh_SALES_DATE_E"))
                param.Remove("@wh_SALES_DATE_E")
            End If

            'WHREをかける 
            Dim sql As String = CustomerData.GetSql()
            cdList = New List(Of CustomerData)

            'すべて表示の場合
            Dim limitNumber As String = If(show_all, "", " TOP " & Ini.Customer.RowsLimit)

            'テンプレート
            rowCount = 0
            ' In the template, {0} receives either " TOP n" (for example " TOP 500" when RowsLimit
            ' is 500) or nothing when show_all is set. {1} and {2} receive the date range.
            sql = String.Format(sql, limitNumber, dateFrom, dateTo)
            ' The caller's WHERE clause is appended with AND. The ORDER BY then uses the
            ' configured column and direction, with CUSTOMER_ID ascending as a tiebreak so that
            ' rows with equal keys keep a fixed order under TOP.
            sql &= " AND " & where

            sql &= " ORDER BY " & Ini.Customer.SortColumn & " " & Ini.Customer.SortDirection & ", MC.CUSTOMER_ID ASC"

            Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
                ' The count is capped at RowsLimit + 1 and is used only to decide whether the
                ' limiter shows.
                rowCount = CheckCustomerCount(where, param)
                ma.ExecuteReader(sql, param)
                While ma.Read()
                    cmd = New CustomerData(ma)
                    cdList.Add(cmd)
                End While

                ' Completion runs after the reader loop has finished, so each CustomerData's extra
                ' lookups on ma do not overlap the open result set.
                For Each cd As CustomerData In cdList
                    cd.Completion(ma)
                Next
            End Using

            'リバインド
            Me.BindSearchResult(cdList)
            ' For example, with a limit of 500 and 800 matches, the count is 501, so the limiter
            ' shows. The notice appears only when "show all" is also off.
            Me.usccCondition.LimitterVisible = Ini.Customer.RowsLimit < rowCount
            If Me.usccCondition.LimitterVisible AndAlso Not Me.usccCondition.ShowAll Then
                tslMessage.Text = String.Format("顧客数が{0:N0}件を超えているため、表示数を制限しています。", Ini.Customer.RowsLimit)
            Else
                tslMessage.Text = ""
            End If

            ' The sort is applied again after rebinding, because the new list arrives in the SQL
            ' order.
            Call restoreLastSort()

            ' After a new search the old row may be gone. If it is still there, it is selected
            ' again and scrolled into view when it is off screen.
            If 0 < selectedCustomerId Then
                dgv.ClearSelection()
                For Each row As DataGridViewRow In dgv.Rows
                    If row.Cells(0).Value = selectedCustomerId Then
                        row.Selected = True

                        If row.Displayed Then
                        Else
                            dgv.FirstDisplayedScrollingRowIndex = row.Index
                        End If
                        Exit For
                    End If
                Next
            End If

        Finally
            ' Runs even if the query throws, so the buttons, the searching flag and the cursor are
            ' always restored.
            usccCondition.ResetButton.Enabled = True
            usccCondition.SearchButton.Enabled = True
            searching = False
            Me.Cursor = Cursors.Default
            GC.Collect()
        End Try

    End Sub

    ''' <summary>
    ''' Parses lastSort as "PropertyName,Direction". A value without exactly two parts, an unknown
    ''' property or a direction other than ASC or DESC leaves the grid unsorted. Only the first
    ''' matching column is sorted.
    ''' </summary>
    Private Sub restoreLastSort()
        Dim aryViewString() As String = lastSort.Split(","c)
        If aryViewString.Length <> 2 Then Exit Sub

        Dim click As Boolean
        For Each col As DataGridViewColumn In dgv.Columns
            If col.DataPropertyName.Equals(aryViewString(0)) Then

                click = (dgv.SortedColumn Is Nothing OrElse dgv.SortedColumn.Index <> col.Index)

                If aryViewString(1).Equals("ASC") Then
                    dgv.Sort(col, System.ComponentModel.ListSortDirection.Ascending)
                    Exit Sub
                ElseIf aryViewString(1).Equals("DESC") Then
                    dgv.Sort(col, System.ComponentModel.ListSortDirection.Descending)
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' dgv.Sort with a column needs the bound list to support sorting, so each result list is
    ''' wrapped in a new SortBindingList before restoreLastSort runs.
    ''' </summary>
    Private Sub BindSearchResult(cd_list As List(Of CustomerData))
        'SortBindingListクラスに追加されたメソッドで絞り込みや追加を行う。
        'このSortBindingListにすることでなぜデータのセットができるのかは未解決。
        bn.BindingSource.DataSource = New SortBindingList(Of CustomerData)(cd_list)
        ' Bound again so that Mono's DataGridView maps the columns to the new list's properties.
        dgv.DataSource = Nothing
        dgv.DataSource = bn.BindingSource

    End Sub

    ''' <summary>
    ''' Opens its own read connection for callers that do not already hold one, such as Load.
    ''' </summary>
    Private Function CheckCustomerCount(Optional where As String = "", Optional param As Dictionary(Of String, Object) = Nothing) As Long
        Dim cnt As Long = 0
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            cnt = CheckCustomerCount(ma, where, param)
        End Using
        Return cnt
    End Function

    ''' <summary>
    ''' Counts matching rows by reading them one by one and stops after RowsLimit + 1. The result is
    ''' therefore the smaller of the real count and RowsLimit + 1; for example, with a limit of 100,
    ''' 40 rows give 40 and 5,000 rows give 101.
    ''' </summary>
    Private Function CheckCustomerCount(ma As MDBAssist, Optional where As String = "", Optional param As Dictionary(Of String, Object) = Nothing) As Long
        Dim sql As String = CustomerData.GetCountSql
        Dim cnt As Long = 0

        ' The template gets no TOP clause and the full date range.
        sql = String.Format(sql, "", MySetting.MinDate, Date.MaxValue)

        If Not String.IsNullOrEmpty(where) Then
            sql &= " AND " & where
        End If

        ' A missing dictionary is replaced with an empty one so that ExecuteReader always receives
        ' a parameter set.
        If param Is Nothing Then
            param = New Dictionary(Of String, Object)
        End If

        ma.ExecuteReader(sql, param)
        While ma.Read()
            cnt += 1
            If Ini.Customer.RowsLimit < cnt Then
                Exit While
            End If
        End While

        Return cnt

    End Function

    Private Sub usccCondition_AdvancedSearchClick(sender As Object, e As EventArgs) _
            Handles usccCondition.AdvancedSearchClick
        ' Allows only one advanced-search dialog. It is shown modeless, so the grid stays usable
        ' while it is open.
        If Me.advancedSearchDialog IsNot Nothing Then
            Exit Sub
        End If

        Me.advancedSearchDialog = New DialogSearchCustomerCondition
        AddHandler Me.advancedSearchDialog.FormClosed, AddressOf AdvancedSearchDialog_FormClosed
        Me.advancedSearchDialog.Show(Me)
    End Sub

    ''' <summary>
    ''' Unhooks, disposes and clears the field, so the next click on advanced search creates a new
    ''' dialog.
    ''' </summary>
    Private Sub AdvancedSearchDialog_FormClosed(sender As Object, e As FormClosedEventArgs)
        RemoveHandler Me.advancedSearchDialog.FormClosed, AddressOf AdvancedSearchDialog_FormClosed
        Me.advancedSearchDialog.Dispose()
        Me.advancedSearchDialog = Nothing
    End Sub

    Private Sub CloseAdvancedSearchDialog()
        If Me.advancedSearchDialog Is Nothing Then
            Exit Sub
        End If
        ' Close raises FormClosed, and AdvancedSearchDialog_FormClosed does the disposal.
        Me.advancedSearchDialog.Close()
    End Sub

    ''' <summary>
    ''' Shows all queued child forms modally, brings back the advanced-search dialog, runs the
    ''' search again through whichever condition source is active, and then refreshes the navigation
    ''' panel.
    ''' </summary>
    Private Sub Reload()
        If showing Then Exit Sub

        ' The modeless dialog is hidden only when there are forms to show, so it stays out of the
        ' way while the modal forms are up.
        If 0 < MoveForm.List.Count Then
            If advancedSearchDialog IsNot Nothing AndAlso Not advancedSearchDialog.IsDisposed Then
                advancedSearchDialog.Hide()
            End If
        End If

        FormToForms()

        If advancedSearchDialog IsNot Nothing AndAlso Not advancedSearchDialog.IsDisposed Then
            advancedSearchDialog.Show()
        End If

        ' When the advanced dialog is open, its own Search reapplies its conditions. Otherwise the
        ' simple condition control's search button is used.
        If advancedSearchDialog IsNot Nothing AndAlso Not advancedSearchDialog.IsDisposed Then
            advancedSearchDialog.Search()
        Else
            usccCondition.SearchButton.PerformClick()
        End If

        GetNavi()
    End Sub

    ''' <summary>
    ''' Queues a customer edit form and then calls Reload to show it. Insert first checks the
    ''' customer-count limit. If the check fails or no row is selected, the method returns without
    ''' reloading.
    ''' </summary>
    Private Sub tsbFunction1_Click(sender As System.Object, e As System.EventArgs) _
            Handles tsbInsert.Click _
                  , tsbUpdate.Click _
                  , tsbDelete.Click
        Dim fec As FormEditCustomer = Nothing

        Select Case True
            Case sender Is tsbInsert
                If Not Utility.Limitter.CheckCustomerCount() Then
                    Exit Sub
                End If
                ' -1 means there is no existing customer, so the form opens empty.
                fec = New FormEditCustomer(EditMode.Insert, -1)
                MoveForm.List.Add(fec)

            Case sender Is tsbUpdate
                If Not editCustomer(EditMode.Update) Then
                    Exit Sub
                End If

            Case sender Is tsbDelete
                If Not editCustomer(EditMode.Delete) Then
                    Exit Sub
                End If

        End Select
        Reload()

    End Sub

    ''' <summary>
    ''' One selected row opens FormEditCustomer on the tab set in Ini.Customer.DefaultOpenTab.
    ''' Several rows open FormBulkEditCustomer with their bound CustomerData items. Returns False
    ''' only when nothing is selected.
    ''' </summary>
    Private Function editCustomer(edit_mode As EditMode) As Boolean
        Dim sltCount As Integer = dgv.SelectedRows.Count
        If sltCount <= 0 Then
            Return False
        End If

        If sltCount = 1 Then
            ' Cells(0) is the hidden CustomerId column that LoadColumnsWidth always adds first.
            Dim customerId As Long = CType(dgv.SelectedRows(0).Cells(0).Value, Long)
            Dim fec As New FormEditCustomer(edit_mode, customerId)
            fec.SelectedTabIndex = CType(Ini.Customer.DefaultOpenTab, CustomerTabIndex)
            MoveForm.List.Add(fec)
        Else
            Dim cdList As New List(Of CustomerData)
            For Each dgvr As DataGridViewRow In Me.dgv.SelectedRows
                Dim cmd As CustomerData = CType(dgvr.DataBoundItem, CustomerData)
                cdList.Add(cmd)
            Next
            MoveForm.List.Add(New FormBulkEditCustomer(edit_mode, cdList))
        End If
        Return True
    End Function

    Private Sub tsbFunction2_Click(sender As System.Object, e As System.EventArgs) _
            Handles tsbContact.Click, tsbSchedule.Click, tsbEvent.Click, tsbExport.Click, tsbSales.Click _
                  , tsbReport.Click
        ' Each branch queues a form for Reload to show. Export runs at once and returns, so no
        ' reload follows it.
        Select Case True
            Case sender Is tsbContact
                MoveForm.List.Add(New FormContact())

            Case sender Is tsbSales
                MoveFormSales()

            Case sender Is tsbSchedule
                MoveForm.List.Add(New FormSchedule())

            Case sender Is tsbEvent
                MoveForm.List.Add(New FormEvent())

            Case sender Is tsbExport
                Me.ExportCustomerData()
                Exit Sub

            Case sender Is tsbReport
                MoveForm.List.Add(New FormReport())

        End Select
        Reload()

    End Sub

    ''' <summary>
    ''' Users with User permission pass without a prompt. For everyone else, an empty sales
    ''' password, or one equal to the last password entered, grants Admin without the dialog;
    ''' otherwise the password dialog must return OK. Cancelling queues nothing.
    ''' </summary>
    Private Sub MoveFormSales()
        Using dcsp As New DialogConfirmSalesPassword()
            ' Loads the stored sales password before the permission and password checks below read
            ' it.
            DialogConfirmSalesPassword.GetSalesPassword()
            Select Case DialogConfirmSalesPassword.LastSalesPermission
                Case DialogConfirmSalesPassword.SalesPermission.User

                Case Else
                    If String.IsNullOrEmpty(DialogConfirmSalesPassword.SalesPassword) OrElse DialogConfirmSalesPassword.SalesPassword.Equals(DialogConfirmSalesPassword.LastInputPassword) Then
                        DialogConfirmSalesPassword.LastSalesPermission = DialogConfirmSalesPassword.SalesPermission.Admin
                    ElseIf dcsp.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
            End Select
        End Using

        MoveForm.List.Add(New CustomerManager.FormSales())

    End Sub

    ''' <summary>
    ''' Shows queued forms in order, disposing each one. The loop checks the count again after every
    ''' dialog, so a form that a child queues while it is open is also shown in this pass.
    ''' </summary>
    Private Sub FormToForms()
        Try
            showing = True
            While 0 < MoveForm.List.Count
                Dim f As Form = MoveForm.List(0)
                Using f
                    f.ShowDialog(Me)
                End Using
                MoveForm.List.RemoveAt(0)
            End While
        Finally
            ' Reset in Finally so that Reload works again even if a dialog throws.
            showing = False
        End Try

    End Sub

    Private Sub tsmiContext_Click(sender As System.Object, e As System.EventArgs) _
            Handles tsmiSelectAll.Click _
                  , tsmiUpdate.Click _
                  , tsmiDelete.Click _
                  , tsmiPrintLabel.Click _
                  , tsmiPrintListRC.Click _
                  , tsmiOutputCSV.Click _
                  , tsmiCreateClone.Click

        ' The clone, edit and delete commands reuse the toolbar logic. Clone opens an Insert-mode
        ' edit form seeded from the first selected row's id.
        Select Case True
            Case sender Is tsmiSelectAll
                dgv.SelectAll()

            Case sender Is tsmiCreateClone
                ' Nothing can be cloned without a selection.
                If dgv.SelectedRows.Count <= 0 Then Return
                If Not Utility.Limitter.CheckCustomerCount() Then
                    Exit Sub
                End If
                'ID指定かつMODEがnewなコンストラクタを呼んで実行
                MoveForm.List.Add(New FormEditCustomer(EditMode.Insert, CType(dgv.SelectedRows(0).Cells(0).Value, Long)))
                Reload()
            Case sender Is tsmiUpdate
                tsbUpdate.PerformClick()

            Case sender Is tsmiDelete
                tsbDelete.PerformClick()

            ' 0 and 1 are cast to ExportTypes inside ExportCustomerData, which skips its format
            ' dialog.
            Case sender Is tsmiOutputCSV
                Me.ExportCustomerData(0)

            Case sender Is tsmiPrintLabel
                Me.ExportCustomerData(1)

            Case sender Is tsmiPrintListRC
                Me.PrintList()
        End Select

    End Sub

    Private Sub dgv_SelectionChanged(sender As Object, e As System.EventArgs) _
            Handles dgv.SelectionChanged
        ' With no selection, edit and delete are disabled. With one row, the captions read 編集 and
        ' 削除 and clone is enabled. With two or more rows, the captions switch to the bulk wording
        ' and clone stays disabled.
        Dim cnt As Integer = dgv.SelectedRows.Count
        tsmiCreateClone.Enabled = False
        tsbUpdate.Enabled = True
        tsmiUpdate.Enabled = True
        tsbDelete.Enabled = True
        tsmiDelete.Enabled = True
        If cnt = 0 Then
            tsbUpdate.Enabled = False
            tsmiUpdate.Enabled = False
            tsbDelete.Enabled = False
            tsmiDelete.Enabled = False
        ElseIf cnt = 1 Then
            tsmiCreateClone.Enabled = True
            tsbUpdate.Text = "編集(&E)"
            tsmiUpdate.Text = "編集(&E)"
            tsbDelete.Text = "削除(&D)"
            tsmiDelete.Text = "削除(&D)"
        Else
            tsbUpdate.Text = "一括編集(&E)"
            tsmiUpdate.Text = "一括編集(&E)"
            tsbDelete.Text = "一括削除(&D)"
            tsmiDelete.Text = "一括削除(&D)"
        End If
    End Sub

    Private Sub dgv_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dgv.CellDoubleClick
        ' A double-click on the header row (index -1) is ignored. Only a single selection opens
        ' the editor, through tsbUpdate and therefore editCustomer and Reload.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim cnt As Integer = Me.dgv.SelectedRows.Count
        If cnt <> 1 Then
            Exit Sub
        End If
        Me.tsbUpdate.PerformClick()
    End Sub

    Private Sub dgv_Sorted(sender As System.Object, e As System.EventArgs) _
            Handles dgv.Sorted
        ' Keeps the user's header-click sort in lastSort, so it is applied again after the next
        ' search and saved on close or logout.
        If dgv.SortedColumn Is Nothing Then Exit Sub

        Dim column As String = dgv.SortedColumn.DataPropertyName
        Dim direction As String = If(dgv.SortOrder = Windows.Forms.SortOrder.Ascending, "ASC", "DESC")
        lastSort = String.Format("{0},{1}", column, direction)
    End Sub

    Private Sub dgv_CellMouseEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dgv.CellMouseEnter
        ' The hand cursor appears only over non-empty Mail or URL cells, which are the cells
        ' dgv_CellMouseClick acts on. Header cells and row-header cells are skipped.
        If e.RowIndex < 0 Then
            Exit Sub
        Else
            If e.ColumnIndex < 0 Then
                Exit Sub
            Else
                Dim dgvc As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
                If dgvc.DataPropertyName.Contains("Mail") OrElse
                        dgvc.DataPropertyName.Contains("Url") Then
                    If Not String.IsNullOrEmpty(CStr(dgv(e.ColumnIndex, e.RowIndex).Value)) Then
                        dgv.Cursor = Cursors.Hand
                    Else
                        dgv.Cursor = Cursors.Default
                    End If
                Else
                    dgv.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

    Private Sub dgv_CellMouseLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dgv.CellMouseLeave
        dgv.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A click on a non-empty Mail cell starts a mail to that address. A click on a URL cell opens
    ''' the address. The wait cursor covers the launch.
    ''' </summary>
    Private Sub dgv_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
            Handles dgv.CellMouseClick
        Dim sendTo As String
        If e.RowIndex < 0 Then
            Exit Sub
        Else
            If e.ColumnIndex < 0 Then
                Exit Sub
            Else
                Dim dgvc As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
                sendTo = CStr(dgv(e.ColumnIndex, e.RowIndex).Value)
                If Not String.IsNullOrEmpty(sendTo) Then
                    If dgvc.DataPropertyName.Contains("Mail") Then
                        Me.Cursor = Cursors.WaitCursor
                        Utility.Execute.SendMail(sendTo, True)
                        Me.Cursor = Cursors.Default
                    ElseIf dgvc.DataPropertyName.Contains("Url") Then
                        Me.Cursor = Cursors.WaitCursor
                        Utility.Execute.OpenUrl(sendTo, True)
                        Me.Cursor = Cursors.Default
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub GetNavi()
        ' Once shutdown has started, the navigation panel is no longer queried.
        If MySetting.ForceExit Then
            Exit Sub
        End If
        navi.Search()
    End Sub

    Private Sub tsmiFile_Click(sender As System.Object, e As System.EventArgs) _
            Handles tsmiPrintList.Click _
                  , tsmiLogout.Click

        Dim msg As String
        Dim res As MsgBoxResult

        Select Case True
            Case sender Is tsmiPrintList
                PrintList()

            Case sender Is tsmiLogout
                msg = ""

                ' The same guards as FormClosing apply: logout is refused while searching, and the
                ' user must confirm.
                If searching Then
                    msg = String.Format(CLOSING_MESSAGE1, "ログアウト")
                    MsgBox(msg, MsgBoxStyle.Information, MSG_TITLE)
                    Exit Sub
                End If

                If needDailyReport AndAlso Ini.Report.Notify Then
                    msg = String.Format(CLOSING_MESSAGE2, My.Application.Info.ProductName, "ログアウト")
                    res = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, MSG_TITLE)
                    If res <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                Else
                    msg = "ログアウトします。" & vbLf & vbLf & "よろしいですか？"
                    res = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, MSG_TITLE)
                    If res <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If

                ' The layout is saved here because the FormClosing raised by the restart sees
                ' ForceExit and skips its own save, prompt and backup.
                Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
                    SaveColumnsWidth(ma)
                    SaveColumnSortInfo(ma)
                    ma.Commit()
                End Using
                MySetting.ForceExit = True
                ' Restart closes this instance and starts a new one, which goes through the normal
                ' start-up path again.
                Application.Restart()

            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub PrintList()
        Dim msg As String = ""

        ' Printing works only on selected rows, taken in grid order.
        If dgv.SelectedRows.Count <= 0 Then
            msg = "顧客が選択されていません。"
            MsgBox(msg, MsgBoxStyle.Information, MSG_TITLE)
            Exit Sub
        End If

        msg = "選択された {0:N0}行のデータを印刷します。"
        msg = String.Format(msg, dgv.SelectedRows.Count)

        If MsgBox(msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, MSG_TITLE) <> MsgBoxResult.Ok Then
            Exit Sub
        End If


        Dim prList As New List(Of rptCustomerList.PrintData)

        Dim cmd As CustomerData
        Dim cpd As rptCustomerList.PrintData
        For Each row As DataGridViewRow In dgv.Rows

            If row.Selected = False Then
                Continue For
            End If
            cmd = CType(row.DataBoundItem, CustomerData)
            cpd = New rptCustomerList.PrintData

            cpd.CustomerCode = cmd.CustomerCode
            cpd.CustomerName = cmd.CustomerName
            cpd.CustomerKana = cmd.CustomerKana
            cpd.Tel = cmd.TelAll
            cpd.Email = cmd.Mail
            If Not cmd.ZipCode.Trim = "" Then
                cpd.Address = "〒" & cmd.ZipCode & "　" & cmd.Pref & cmd.Address1 & cmd.Address2
            Else
                cpd.Address = cmd.Pref & cmd.Address1 & cmd.Address2
            End If

            prList.Add(cpd)
        Next

        ' The report and the print dialog are both disposed after the dialog closes.
        Using rpt As New rptCustomerList(prList)
            Using dlg As New DialogPrint("顧客一覧", rpt, False)
                dlg.ShowDialog(Me)
            End Using
        End Using

        prList.Clear()
        GC.Collect()
    End Sub

    Private Sub tsmiMaster_Click(sender As System.Object, e As System.EventArgs) _
            Handles tsmiUser.Click _
                  , tsmiGroup.Click _
                  , tsmiTantou.Click _
                  , tsmiJob.Click _
                  , tsmiOfficialType.Click _
                  , tsmiHoliday.Click _
                  , tsmiProduct.Click _
                  , tsmiProductGroup.Click _
                  , tsmiTax.Click _
                  , tsmiSpecialItem.Click _
                  , tsmiContactFolder.Click

        ' Opens the chosen master editor modally. The refresh steps below run only when it returns
        ' OK.
        Dim fc As Form = Nothing

        Select Case True
            Case sender Is tsmiUser
                fc = New FormMasterUser()

            Case sender Is tsmiGroup
                fc = New FormMasterCommon(MasterType.[Group])

            Case sender Is tsmiJob
                fc = New FormMasterCommon(MasterType.Job)

            Case sender Is tsmiTantou
                fc = New FormMasterCommon(MasterType.Tantou)

            Case sender Is tsmiOfficialType
                fc = New FormMasterCommon(MasterType.OfficialType)

            Case sender Is tsmiProductGroup
                fc = New FormMasterCommon(MasterType.ProductGroup)

            Case sender Is tsmiHoliday
                fc = New FormMasterHoliday()

            Case sender Is tsmiProduct
                fc = New CustomerManager.FormMasterProduct()

            Case sender Is tsmiTax
                fc = New FormMasterTax()

            Case sender Is tsmiSpecialItem
                fc = New FormEditMasterSpecialItems()

            Case sender Is tsmiContactFolder
                fc = New FormMasterContactFolder(-1)

            Case Else
                Exit Sub
        End Select

        If fc IsNot Nothing Then
            Using fc
                If fc.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using

            ' Group edits reload the condition control's group list. Special-item edits rebuild
            ' the grid columns and menu captions, because those names come from the special items.
            ' User edits refresh the login label.
            If sender Is tsmiGroup Then
                usccCondition.ReloadGroupMaster()
            ElseIf sender Is tsmiSpecialItem Then
                LoadColumnsWidth()
                usccCondition.RefreshSpecialItem()

                tsmiGroup.Text = SpecialItem.Master1 & "(&M)"
                tsmiJob.Text = SpecialItem.Master2 & "(&M)"
            ElseIf sender Is tsmiUser Then
                tslLoginUser.Text = String.Format("ログインユーザー：{0}", Utility.User.Current.Name)
            End If

            ' Only job and user edits re-run the search, which also shows any forms that are still
            ' queued.
            If sender Is tsmiJob OrElse
                    sender Is tsmiUser Then
                Reload()
            End If
        End If
    End Sub

    Private Sub tsmiExit_Click(sender As System.Object, e As System.EventArgs) _
            Handles tsmiExit.Click
        ' Goes through FormClosing, so the usual confirmation, backup and layout save apply.
        Me.Close()
    End Sub

    Private Sub _tsmiDatabase_Click(sender As Object, e As EventArgs) _
            Handles tsmiDatabaseSetting.Click _
                  , tsmiBackup.Click _
                  , tsmiRestore.Click
        ' Backup has no further effect on the window. A successful restore or new database setting
        ' is followed by Relogin, because the data source has changed.
        Select Case True
            Case sender Is tsmiBackup
                DataBase.BackupDataBase(Me)
                Exit Sub

            Case sender Is tsmiRestore
                If Not DataBase.RestoreDataBase(Me) Then
                    Exit Sub
                End If
                '再ログイン
                Relogin()

            Case sender Is tsmiDatabaseSetting
                Using ndb As New DialogNewDataBase()
                    If ndb.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
                '再ログイン
                Relogin()

            Case Else
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Asks for the password again after the database changes. If it is refused, the application
    ''' exits. Otherwise the group master, conditions, results, navigation panel and title are
    ''' rebuilt from the new database.
    ''' </summary>
    Private Sub Relogin()
        'パスチェック
        If Not ConfirmLoginPassword() Then
            Exit Sub
        End If

        usccCondition.ReloadGroupMaster()
        usccCondition.ResetButton.PerformClick()

        usccCondition.SearchButton.PerformClick()

        GetNavi()
        ChangeWindowTitle()
    End Sub

    ''' <summary>
    ''' The option dialog may change the password and navigation settings, so on OK both are
    ''' refreshed. A column selection rebuilds the grid columns.
    ''' </summary>
    Private Sub _tsmiSetting_Click(sender As System.Object, e As System.EventArgs) _
            Handles tsmiOption.Click, tsmiSelectColumn.Click, tsmiVersion.Click _
                  , tsmiBuyLicense.Click _
                  , tsmiRegistLicense.Click _
                  , tsmiReleaseLicense.Click _
                  , tsmiGetManual.Click
        Select Case True
            Case sender Is tsmiOption
                Using docOption As New DialogOption(DialogOption.TabKind.Basic)
                    If docOption.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
                '何かしたナビゲーションを実行
                GetNavi()
                DialogConfirmPassword.ReloadPassword()
                tsmiLogout.Visible = DialogConfirmPassword.HasPassword

            Case sender Is tsmiSelectColumn
                ' 顧客一覧　表示項目選択
                Using dsc As New DialogSelectColumns
                    If dsc.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
                LoadColumnsWidth()

            Case sender Is tsmiVersion
                Using da As New DialogAbout()
                    da.ShowDialog(Me)
                End Using

            Case sender Is tsmiBuyLicense
                Utility.Execute.OpenUrl("http://www.vendor.example/products/customer/license.html", True)

            Case sender Is tsmiRegistLicense
                Me.registLicense()

            Case sender Is tsmiReleaseLicense
                Me.releaseLicense()

            Case sender Is tsmiGetManual
                Utility.Execute.OpenUrl("http://www.vendor.example/products/customer/manual/", True)

        End Select

    End Sub

    ''' <summary>
    ''' The menu state is taken from MySetting.IsTrial after the dialog, whatever the dialog
    ''' returned.
    ''' </summary>
    Private Sub registLicense()
        Using mec As New DialogManualActivate()
            mec.ShowDialog(Me)
        End Using

        tsmiRegistLicense.Enabled = MySetting.IsTrial
        tsmiReleaseLicense.Enabled = Not MySetting.IsTrial
    End Sub

    ''' <summary>
    ''' Without a license file or a stored license code, the install is treated as a trial and only
    ''' the menus change; the server is not contacted. Otherwise, after confirmation, it posts the
    ''' product code, serial and license, and on success clears the code, saves, and exits with
    ''' ForceExit set.
    ''' </summary>
    Private Sub releaseLicense()
        Dim fn As String = MySetting.LicenseFileName
        If Not System.IO.File.Exists(fn) Then
            MySetting.IsTrial = True
            tsmiRegistLicense.Enabled = MySetting.IsTrial
            tsmiReleaseLicense.Enabled = Not MySetting.IsTrial
            Exit Sub
        End If

        Dim license As String = Ini.Basic.LicenseCode
        If String.IsNullOrEmpty(license) Then
            MySetting.IsTrial = True
            tsmiRegistLicense.Enabled = MySetting.IsTrial
            tsmiReleaseLicense.Enabled = Not MySetting.IsTrial
            Exit Sub
        End If

        Dim msg As String

        msg = "ライセンス解除を行ったパソコンで{1}{0}をご利用いただくためには{1}再度ライセンス登録をしていただく必要があります。{1}{1}ライセンスの解除を行ってもよろしいですか？"
        msg = String.Format(msg, My.Application.Info.ProductName, vbLf)
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, MSG_TITLE) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.tslMessage.Text = "ライセンス解除中..."

            Dim parameters As New Dictionary(Of String, String)
            parameters("p_code") = MySetting.ProductCode
            parameters("serial") = Ini.Basic.SerialCode
            parameters("license") = license

            Dim res As String = Utility.Communications.SubmitPostData(
                    "http://license.vendor.example/PRODUCTS/CustomerManager/upd/license_reset.php",
                    parameters,
                    MySetting.Utf8Encoding)

            ' The reply "license=ok" becomes "ok" and clears the stored code. Any other text that
            ' is not empty is shown to the user as it is and the code stays. An empty reply is
            ' reported as a connection failure.
            res = res.Replace("license=", "")

            If res.Equals("ok") Then
                Ini.Basic.LicenseCode = ""
                ' HiddenSave writes the cleared license code to the settings store before the
                ' exit.
                Ini.HiddenSave()
            ElseIf Not String.IsNullOrEmpty(res) Then
                MsgBox(res, MsgBoxStyle.Information, MSG_TITLE)
                Exit Sub
            Else
                msg = "ライセンスの解除に失敗しました。{0}インターネットにつながっていない可能性があります。"
                msg = String.Format(msg, vbLf)
                MsgBox(msg, MsgBoxStyle.Information, MSG_TITLE)
                Exit Sub
            End If

            msg = "ライセンスを解除しました。{0}アプリケーションを終了します。"
            msg = String.Format(msg, vbLf)
            MsgBox(msg, MsgBoxStyle.Information, MSG_TITLE)

            ' ForceExit makes the FormClosing raised by the exit skip the confirmation and backup.
            MySetting.ForceExit = True
            Application.Exit()
        Catch
        Finally
            ' The cursor is restored on every path, including the early exits inside the Try
            ' block.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub bwUpdate_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) _
            Handles bwUpdate.DoWork
        ' Runs on the worker thread and touches no controls; the result is handed back through
        ' e.Result.
        Dim result As Utility.ComUpdate.CheckUpdateResult = Utility.ComUpdate.CheckUpdate()
        e.Result = result
    End Sub

    Private Sub bwUpdate_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) _
            Handles bwUpdate.RunWorkerCompleted
        ' e.Result holds the boxed enum value, which is converted to Integer and back. Only Update
        ' shows the download dialog; None and Error are ignored.
        Dim result As Utility.ComUpdate.CheckUpdateResult = CType(CInt(e.Result), Utility.ComUpdate.CheckUpdateResult)
        Select Case result
            Case Utility.ComUpdate.CheckUpdateResult.None
            Case Utility.ComUpdate.CheckUpdateResult.Error
            Case Utility.ComUpdate.CheckUpdateResult.Update
                Using du As New DialogUpdateConfirm(Utility.ComUpdate.DownLoadUrl)
                    du.ShowDialog(Me)
                End Using
        End Select
    End Sub

    ''' <summary>
    ''' コマンドを実行する。
    ''' </summary>
    ''' <param name="commands">コマンド。</param>
    ''' <remarks></remarks>
    Public Sub RunCommand(commands() As String)
        ' Each argument has the form key=value, for example "tel=012345" or "func=1". Entries
        ' without "=" are skipped. Only the text between the first and second "=" is used, so
        ' "kana=a=b" gives "a".
        If commands Is Nothing Then Exit Sub
        If commands.Length <= 0 Then Exit Sub

        ' The search button is disabled around the reset, so the search the reset handler starts
        ' through PerformClick does not run. The real search follows once the arguments have been
        ' applied.
        usccCondition.SearchButton.Enabled = False
        ' リセットをクリック
        usccCondition.ResetButton.PerformClick()
        usccCondition.SearchButton.Enabled = True

        Dim func As String = ""
        Dim tel As String = ""
        Dim kana As String = ""

        Dim parameter As String = ""

        For Each cmd As String In commands
            If Not cmd.Contains("=") Then
                Continue For
            End If

            '指定されたコマンド
            parameter = cmd.Split("="c)(1).Trim
            Select Case True
                Case cmd.StartsWith("tel=")
                    usccCondition.Tel = parameter
                    tel = parameter

                Case cmd.StartsWith("kana=")
                    usccCondition.CustomerKana = parameter
                    kana = parameter

                ' func is kept only when it is numeric. Otherwise the entry is ignored.
                Case cmd.StartsWith("func=") AndAlso IsNumeric(parameter)
                    func = parameter

            End Select

        Next

        ' A phone or kana argument is handled as an incoming call. The code searches with the
        ' given value, announces the caller, and opens the editor when exactly one customer
        ' matches.
        If (Not String.IsNullOrEmpty(tel)) OrElse (Not String.IsNullOrEmpty(kana)) Then

            '何かしたナビゲーションを実行
            GetNavi()

            usccCondition.SearchButton.PerformClick()

            '着信
            If Not String.IsNullOrEmpty(tel) Then
                Dim msg As String = tel & " からお電話です。"
                ' With exactly one match, the CustomerName column's value replaces the number in
                ' the message, if that column is displayed and not empty.
                If dgv.Rows.Count = 1 Then
                    Dim val As String = ""
                    For Each col As DataGridViewColumn In dgv.Columns
                        If col.DataPropertyName = "CustomerName" Then
                            val = CStr(dgv(col.Index, 0).Value)
                            Exit For
                        End If
                    Next
                    If Not String.IsNullOrEmpty(val) Then
                        msg = val & " からお電話です。"
                    End If
                End If
                MsgBox(msg, MsgBoxStyle.Information, My.Application.Info.ProductName)
            End If

            ' Selecting the only row first makes tsbUpdate open that customer through
            ' editCustomer.
            If dgv.Rows.Count = 1 Then
                dgv.Rows(0).Selected = True
                tsbUpdate.PerformClick()
            End If
        Else
            ' Without call arguments, the result matches a normal start: search, then the
            ' navigation panel.
            usccCondition.SearchButton.PerformClick()
            GetNavi()
        End If

        '単独コマンド
        If func <> "" Then
            ' Values 1 to 6 click the contact, schedule, event, export, sales and report buttons.
            ' Any other number does nothing.
            Select Case CInt(func)

                Case 1
                    tsbContact.PerformClick()
                Case 2
                    tsbSchedule.PerformClick()
                Case 3
                    tsbEvent.PerformClick()
                Case 4
                    tsbExport.PerformClick()
                Case 5
                    tsbSales.PerformClick()

                Case 6
                    tsbReport.PerformClick()

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Lists the recently used database paths in the history menu, leaving out the current
    ''' database. If no other path remains, the menu is disabled. The item text is the path itself,
    ''' which tsmiHistory_Click reads back.
    ''' </summary>
    Private Sub LoadHistory()
        Dim hlist As IEnumerable(Of String) = MySetting.GetHistories()
        Dim exists As List(Of String) = New List(Of String)(hlist.Where(Function(p) p <> Ini.Basic.DataBasePath))

        If exists.Count <= 0 Then
            tsmiHistory.Enabled = False
            Exit Sub
        End If

        Dim newItem As ToolStripMenuItem

        For Each path As String In exists
            newItem = CType(tsmiHistory.DropDownItems.Add(path), ToolStripMenuItem)
            AddHandler newItem.Click, AddressOf tsmiHistory_Click
        Next
    End Sub

    Private Sub tsmiHistory_Click(sender As Object, e As EventArgs)
        Dim clicked_item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        Dim path As String = clicked_item.Text
        ' A path whose file no longer exists is ignored, and the current database stays open.
        If Not System.IO.File.Exists(path) Then
            Exit Sub
        End If

        ' Relogin follows only when the switch succeeds, and then rebuilds the window from the new
        ' database.
        If Not DataBase.ChangeDataBase(path) Then Exit Sub
        Relogin()
    End Sub

End Class
