''' <summary>
''' 顧客一覧の簡易検索条件パネル
''' </summary>
Public Class ucSearchCustomerCondition

    ''' <summary>
    ''' These events only pass clicks and changes to the host, which runs the actual search using
    ''' GetWhere.
    ''' </summary>
    Public Event SearchClick As EventHandler
    Public Event SearchConditionChanged As EventHandler
    Public Event ResetClick As EventHandler
    Public Event AdvancedSearchClick As EventHandler

    ''' <summary>コードから値を設定している間は条件変更イベントを出さない</summary>
    Private suppress As Boolean = False
    ''' <summary>
    ''' Holds the chosen group even before the combo box is filled. selectGroup applies it once
    ''' items exist.
    ''' </summary>
    Private _groupId As Long = 0
    Private _limitterVisible As Boolean = True

    Public ReadOnly Property SearchButton() As Button
        Get
            Return btnSearch
        End Get
    End Property

    Public ReadOnly Property ResetButton() As Button
        Get
            Return btnReset
        End Get
    End Property

    ''' <summary>
    ''' The setter raises the suppress flag, so a change made from code does not raise
    ''' SearchConditionChanged, while a user's click still does.
    ''' </summary>
    Public Property CustomerType0() As Boolean
        Get
            Return chkCustomerType0.Checked
        End Get
        Set(ByVal value As Boolean)
            suppress = True
            chkCustomerType0.Checked = value
            suppress = False
        End Set
    End Property

    Public Property CustomerType1() As Boolean
        Get
            Return chkCustomerType1.Checked
        End Get
        Set(ByVal value As Boolean)
            suppress = True
            chkCustomerType1.Checked = value
            suppress = False
        End Set
    End Property

    ''' <summary>
    ''' The text boxes are not wired to condition_Changed, so changing this text from code or by
    ''' typing raises no event. Searches start from Enter or the button.
    ''' </summary>
    Public Property CustomerName() As String
        Get
            Return txtCustomerName.Text
        End Get
        Set(ByVal value As String)
            txtCustomerName.Text = value
        End Set
    End Property

    Public Property CustomerKana() As String
        Get
            Return txtCustomerKana.Text
        End Get
        Set(ByVal value As String)
            txtCustomerKana.Text = value
        End Set
    End Property

    Public Property Tel() As String
        Get
            Return txtTel.Text
        End Get
        Set(ByVal value As String)
            txtTel.Text = value
        End Set
    End Property

    ''' <summary>顧客グループ（0以下は条件なし）</summary>
    Public Property GroupId() As Long
        Get
            Return _groupId
        End Get
        Set(ByVal value As Long)
            ' Stores the value first and then selects it. If the combo box is still empty,
            ' selectGroup exits, and ReloadGroupMaster applies the value later.
            _groupId = value
            selectGroup()
        End Set
    End Property

    ''' <summary>全件表示</summary>
    Public Property ShowAll() As Boolean
        Get
            Return chkShowAll.Checked
        End Get
        Set(ByVal value As Boolean)
            suppress = True
            chkShowAll.Checked = value
            suppress = False
        End Set
    End Property

    ''' <summary>表示件数制限の表示</summary>
    Public Property LimitterVisible() As Boolean
        Get
            Return _limitterVisible
        End Get
        Set(ByVal value As Boolean)
            _limitterVisible = value
            ' Hides or shows both the checkbox and its label together.
            chkShowAll.Visible = value
            lblLimitter.Visible = value
        End Set
    End Property

    Private Sub ucSearchCustomerCondition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the designer from touching the database.
        If Me.DesignMode Then Exit Sub
        ReloadGroupMaster()
    End Sub

    ''' <summary>
    ''' 特殊項目の名称を反映する
    ''' </summary>
    Public Sub RefreshSpecialItem()
        ' The group label takes its caption from the reloaded special item names.
        SpecialItem.Reload()
        lblGroup.Text = SpecialItem.Master1 & "："
    End Sub

    ''' <summary>
    ''' 顧客グループを読み直す（選択中のグループは保持）
    ''' </summary>
    Public Sub ReloadGroupMaster()
        ' Suppressed while the combo box is refilled, so rebinding does not raise condition
        ' events. The stored group is then reselected.
        suppress = True
        DataBase.Master.InitGroupComboBox(cmbGroup, "")
        suppress = False
        selectGroup()
    End Sub

    Private Sub selectGroup()
        ' An empty, unbound combo box has nothing to select.
        If cmbGroup.DataSource Is Nothing AndAlso cmbGroup.Items.Count = 0 Then Exit Sub
        suppress = True
        ' CInt throws on a Long outside the Integer range.
        cmbGroup.SelectedValue = CInt(_groupId)
        ' When the stored ID is not in the list, such as 0 or a deleted group, the first item is
        ' shown, but _groupId itself is left unchanged.
        If cmbGroup.SelectedValue Is Nothing AndAlso 0 < cmbGroup.Items.Count Then cmbGroup.SelectedIndex = 0
        suppress = False
    End Sub

    ''' <summary>
    ''' 条件をすべてクリアする
    ''' </summary>
    Public Sub Reset()
        ' Goes through the property setters, so the checkboxes stay suppressed and the group is
        ' reselected. ShowAll is not reset.
        CustomerType0 = True
        CustomerType1 = True
        CustomerName = ""
        CustomerKana = ""
        Tel = ""
        GroupId = 0
    End Sub

    ''' <summary>
    ''' 現在の条件のWHERE句を返し、パラメータをparamに追加する（条件がなくても"1 = 1"を返す）
    ''' </summary>
    Public Function GetWhere(ByVal param As Dictionary(Of String, Object)) As String
        Dim wheres As New List(Of String)
        ' "1 = 1" keeps the result non-empty, so every other condition can always be joined with
        ' AND.
        wheres.Add("1 = 1")

        ' 顧客種別（片方だけチェックされているときのみ）
        If CustomerType0 <> CustomerType1 Then
            wheres.Add(If(CustomerType0, "CUSTOMER_TYPE = 0", "CUSTOMER_TYPE = 1"))
        End If

        ' 顧客名
        Dim name As String = CustomerName.Trim()
        If name <> "" Then
            wheres.Add("CUSTOMER_NAME LIKE @wh_CUSTOMER_NAME")
            ' The % wrapping makes this a contains match. Any LIKE wildcards the user types stay
            ' active.
            param("@wh_CUSTOMER_NAME") = "%" & name & "%"
        End If

        ' 顧客カナ（顧客・勤務先・関係者のカナ）
        Dim kana As String = CustomerKana.Trim()
        If kana <> "" Then
            ' This refers to the MCF1 to MCF3 aliases, so the caller's query must join tables
            ' under those names.
            wheres.Add("( " & _
                  "CUSTOMER_KANA LIKE @wh_CUSTOMER_KANA OR " & _
                  "WORKPLACE_KANA LIKE @wh_CUSTOMER_KANA OR " & _
                  "MCF1.OFFICIAL_KANA LIKE @wh_CUSTOMER_KANA OR " & _
                  "MCF2.OFFICIAL_KANA LIKE @wh_CUSTOMER_KANA OR " & _
                  "MCF3.OFFICIAL_KANA LIKE @wh_CUSTOMER_KANA " & _
                  ")")
            param("@wh_CUSTOMER_KANA") = "%" & kana & "%"
        End If

        ' 電話番号（TEL1～TEL3）
        Dim t As String = Tel.Trim()
        If t <> "" Then
            wheres.Add("(TEL1 LIKE @wh_TEL OR TEL2 LIKE @wh_TEL OR TEL3 LIKE @wh_TEL)")
            param("@wh_TEL") = "%" & t & "%"
        End If

        ' 顧客グループ
        If 0 < GroupId Then
            ' The MC alias must exist in the caller's FROM clause.
            wheres.Add("MC.GROUP_ID = @wh_GROUP_ID")
            param("@wh_GROUP_ID") = GroupId
        End If

        ' With name 山 and group 3 the result is "1 = 1 AND CUSTOMER_NAME LIKE @wh_CUSTOMER_NAME
        ' AND MC.GROUP_ID = @wh_GROUP_ID", and param holds "%山%" and 3.
        Return String.Join(" AND ", wheres.ToArray())
    End Function

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        RaiseEvent SearchClick(Me, EventArgs.Empty)
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        RaiseEvent ResetClick(Me, EventArgs.Empty)
    End Sub

    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        RaiseEvent AdvancedSearchClick(Me, EventArgs.Empty)
    End Sub

    Private Sub condition_Changed(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles chkCustomerType0.CheckedChanged, chkCustomerType1.CheckedChanged, chkShowAll.CheckedChanged, cmbGroup.SelectionChangeCommitted
        ' Skips changes that the property setters or the group reload make from code.
        If suppress Then Exit Sub
        ' Only a group choice updates _groupId. An empty selection is stored as 0, which means no
        ' group filter.
        If sender Is cmbGroup Then _groupId = CLng(If(cmbGroup.SelectedValue, 0))
        RaiseEvent SearchConditionChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' テキスト条件はEnterキーで検索する
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
            Handles txtCustomerName.KeyDown, txtCustomerKana.KeyDown, txtTel.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress stops the Enter key from reaching the text box. PerformClick goes
            ' through btnSearch_Click, so SearchClick is raised just as for a mouse click.
            e.SuppressKeyPress = True
            btnSearch.PerformClick()
        End If
    End Sub

End Class
