''' <summary>
''' A Windows Forms user control for finding customers and picking one or more of them from a grid.
''' The user filters by partial kana name, by partial phone number, and by two rows of radio
''' buttons: the parent row picks a kana row and the child row picks one kana or the whole row.
''' GetCustomerList joins the active conditions with AND, runs a read-only query, fills the grid and
''' updates the count label. Each grid selection change copies the selected rows into
''' SelectionCustomerData and SelectionCustomersData before raising SelectionCustomerChanged.
''' Checking a parent button retitles and retags the child buttons and then checks the "all" child,
''' and that check triggers the search.
''' </summary>
Public Class ucSelectCustomer

    ''' <summary>
    ''' The count is formatted with thousands separators and left-padded to COUNT_LENGTH characters,
    ''' so 1234 becomes "1,234" with four leading spaces, which keeps the label width steady.
    ''' </summary>
    Private Const COUNT_FORMAT As String = "表示件数 {0} 件"
    Private Const COUNT_LENGTH As Integer = 9

    ''' <summary>[選択された顧客]が変更されたとき発生します。</summary>
    Public Event SelectionCustomerChanged As EventHandler
    ''' <summary>顧客がダブルクリックされたとき発生します。</summary>
    Public Event CustomerDoubleClicked As EventHandler

    ''' <summary>
    ''' One grid row's worth of customer fields; the defaults of -1 and "" are what the selection
    ''' handler writes back when no row is selected.
    ''' </summary>
    Public Class CustomerData

        ''' <summary>顧客ID</summary>
        Public Property CustomerId() As Long = -1
        ''' <summary>顧客コード</summary>
        Public Property CustomerCode() As String = ""
        ''' <summary>顧客名</summary>
        Public Property CustomerName() As String = ""
        ''' <summary>顧客フリガナ</summary>
        Public Property CustomerKana() As String = ""
        ''' <summary>電話番号</summary>
        Public Property CustomerTel() As String = ""

        ''' <summary>デフォルトのコンストラクタ</summary>
        Public Sub New()

        End Sub

        ''' <summary>値を指定するコンストラクタ</summary>
        Public Sub New(ByVal id As Long, ByVal code As String, ByVal name As String, ByVal kana As String, ByVal tel As String)
            Me.CustomerId = id
            Me.CustomerCode = code
            Me.CustomerName = name
            Me.CustomerKana = kana
            Me.CustomerTel = tel
        End Sub

    End Class

    ''' <summary>
    ''' Created once in the constructor and never replaced: the selection handler overwrites its
    ''' properties in place, so a caller holding this reference sees later selections too.
    ''' </summary>
    Private _SelectionCustomerData As CustomerData = Nothing
    Public ReadOnly Property SelectionCustomerData() As CustomerData
        Get
            Return _SelectionCustomerData
        End Get
    End Property

    ''' <summary>
    ''' Nothing while no row is selected; otherwise a fresh array holding one entry per selected
    ''' row, rebuilt on every selection change.
    ''' </summary>
    Private _selectionCustomersData As CustomerData() = Nothing
    Public ReadOnly Property SelectionCustomersData() As CustomerData()
        Get
            Return _selectionCustomersData
        End Get
    End Property

    ''' <summary>
    ''' Passes straight through to the grid, so turning it off limits SelectionCustomersData to at
    ''' most one entry.
    ''' </summary>
    Public Property MultiSelect() As Boolean
        Get
            Return dgvCustomer.MultiSelect
        End Get
        Set(ByVal value As Boolean)
            dgvCustomer.MultiSelect = value
        End Set
    End Property

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Must exist before the grid can raise SelectionChanged, because that handler writes into
        ' this object's properties rather than creating one.
        _SelectionCustomerData = New CustomerData

    End Sub
    ''' <summary>
    ''' Clears every filter and the grid and shows a count of zero. Unchecking the radio buttons
    ''' starts no search, because both radio handlers return when their button becomes unchecked.
    ''' </summary>
    Public Sub Initialize()
        rdoNameP0.Checked = False
        rdoNameP1.Checked = False
        rdoNameP2.Checked = False
        rdoNameP3.Checked = False
        rdoNameP4.Checked = False
        rdoNameP5.Checked = False
        rdoNameP6.Checked = False
        rdoNameP7.Checked = False
        rdoNameP8.Checked = False
        rdoNameP9.Checked = False
        rdoNameP10.Checked = False
        rdoNameC0.Checked = False
        rdoNameC1.Checked = False
        rdoNameC2.Checked = False
        rdoNameC3.Checked = False
        rdoNameC4.Checked = False
        rdoNameC5.Checked = False
        txtKana.Text = ""
        txtTel.Text = ""
        dgvCustomer.Rows.Clear()
        lblCustomerCount.Text = String.Format(COUNT_FORMAT, dgvCustomer.Rows.Count.ToString("N0").PadLeft(COUNT_LENGTH))
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKana.TextChanged, txtTel.TextChanged

    End Sub
    ''' <summary>
    ''' Handles the parent kana-row buttons. Each button's Tag must hold at least five characters,
    ''' which become the child buttons' captions. The button's Text selects five half-width katakana
    ''' that become the child tags, so "か" gives the tags ｶ, ｷ, ｸ, ｹ and ｺ. Child C0 gets all five
    ''' at once, so it filters on the whole row.
    ''' </summary>
    Private Sub rdoNameP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoNameP0.CheckedChanged, rdoNameP1.CheckedChanged, rdoNameP2.CheckedChanged, rdoNameP3.CheckedChanged, rdoNameP4.CheckedChanged, rdoNameP5.CheckedChanged, rdoNameP6.CheckedChanged, rdoNameP7.CheckedChanged, rdoNameP8.CheckedChanged, rdoNameP9.CheckedChanged, rdoNameP10.CheckedChanged
        Dim sender_radio As RadioButton = CType(sender, RadioButton)

        ' CheckedChanged also fires on the button losing its check; only the newly checked one
        ' should rebuild the child row.
        If (Not sender_radio.Checked) Then
            Return
        End If

        Dim list As String = CStr(sender_radio.Tag)
        Dim child_list As String = ""

        Select Case sender_radio.Text
            Case "あ"
                child_list = "ｱｲｳｴｵ"
            Case "か"
                child_list = "ｶｷｸｹｺ"
            Case "さ"
                child_list = "ｻｼｽｾｿ"
            Case "た"
                child_list = "ﾀﾁﾂﾃﾄ"
            Case "な"
                child_list = "ﾅﾆﾇﾈﾉ"
            Case "は"
                child_list = "ﾊﾋﾌﾍﾎ"
            Case "ま"
                child_list = "ﾏﾐﾑﾒﾓ"
            Case "や"
                ' Blank positions give their child button a tag that is only a space;
                ' rdoNameC_CheckedChanged skips the search for such a button.
                child_list = "ﾔ ﾕ ﾖ"
            Case "ら"
                child_list = "ﾗﾘﾙﾚﾛ"
            Case "わ"
                child_list = "ﾜ    "
            ' An unknown row leaves every child tag blank, so C0 then applies no kana filter and
            ' GetCustomerList falls back to "1 = 1".
            Case Else
                child_list = "     "
        End Select

        rdoNameC1.Text = list(0)
        rdoNameC2.Text = list(1)
        rdoNameC3.Text = list(2)
        rdoNameC4.Text = list(3)
        rdoNameC5.Text = list(4)

        rdoNameC0.Tag = child_list
        rdoNameC1.Tag = child_list(0)
        rdoNameC2.Tag = child_list(1)
        rdoNameC3.Tag = child_list(2)
        rdoNameC4.Tag = child_list(3)
        rdoNameC5.Tag = child_list(4)

        ' Setting Checked to True on a button that is already checked raises no event, so clearing
        ' it first makes sure the search reruns with the new tags.
        rdoNameC0.Checked = False
        rdoNameC0.Checked = True

    End Sub

    ''' <summary>
    ''' Handles the child buttons. C0 always searches. Any other child searches only if its tag is
    ''' missing or not blank, so choosing a blank position keeps the previous results in the grid.
    ''' </summary>
    Private Sub rdoNameC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoNameC0.CheckedChanged, rdoNameC1.CheckedChanged, rdoNameC2.CheckedChanged, rdoNameC3.CheckedChanged, rdoNameC4.CheckedChanged, rdoNameC5.CheckedChanged
        Dim sender_radio As RadioButton = CType(sender, RadioButton)

        If (Not sender_radio.Checked) Then
            Return
        End If

        If (rdoNameC0.Checked) Then
            GetCustomerList()
        Else
            If sender_radio.Tag IsNot Nothing AndAlso CStr(sender_radio.Tag).Trim() = "" Then
                Return
            End If

            GetCustomerList()
        End If
    End Sub
    ''' <summary>
    ''' Builds a prefix-match condition from the checked child button's tag, one LIKE per character
    ''' joined with OR. For example, tag "ｶｷｸｹｺ" gives "(CUSTOMER_KANA LIKE 'ｶ%' OR ... OR
    ''' CUSTOMER_KANA LIKE 'ｺ%')". Every control in pnlNameC must be a RadioButton, because the loop
    ''' casts each one.
    ''' </summary>
    Private Function Get50EmChildWhere() As String
        Dim selected_radio As RadioButton = Nothing
        For Each rdo As RadioButton In pnlNameC.Controls
            If rdo.Checked Then
                selected_radio = rdo
                Exit For
            End If
        Next

        ' No checked child, a missing tag or a blank tag all return "", which GetCustomerList
        ' reads as "no kana-initial filter".
        If selected_radio Is Nothing Then
            Return ""
        End If

        If selected_radio.Tag Is Nothing Then
            Return ""
        End If

        Dim text As String = CStr(selected_radio.Tag).Trim()
        If text = "" Then
            Return ""
        End If

        Dim txt1 As String = ""
        Dim where_list As New List(Of String)()
        ' Iterating a String yields its characters; each one becomes a single-character prefix.
        For Each c As String In text
            txt1 = "CUSTOMER_KANA LIKE '" & c & "%'"
            where_list.Add(txt1)
        Next
        txt1 = String.Join(" OR ", where_list.ToArray())
        txt1 = "(" & txt1 & ")"


        Return txt1
    End Function

    ''' <summary>
    ''' With no selection, the single-customer object is reset to its defaults and the array becomes
    ''' Nothing. Otherwise the first entry of SelectedRows fills the single object and every
    ''' selected row is copied into a new array. The event is raised in both cases, so listeners
    ''' also hear when the selection is cleared.
    ''' </summary>
    Private Sub dgvCustomer_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCustomer.SelectionChanged
        If dgvCustomer.SelectedRows.Count <= 0 Then
            ''単一選択[選択している顧客データ]を設定
            SelectionCustomerData.CustomerId = -1
            SelectionCustomerData.CustomerCode = ""
            SelectionCustomerData.CustomerName = ""
            SelectionCustomerData.CustomerKana = ""
            SelectionCustomerData.CustomerTel = ""

            ''複数選択[選択している顧客データ]を設定
            _selectionCustomersData = Nothing
        Else
            If 1 <= dgvCustomer.SelectedRows.Count Then

                ''単一選択[選択している顧客データ]を設定
                Dim row As DataGridViewRow = dgvCustomer.SelectedRows(0)
                SelectionCustomerData.CustomerId = CLng(row.Cells(colId.Index).Value)
                SelectionCustomerData.CustomerCode = CStr(row.Cells(colCode.Index).Value)
                SelectionCustomerData.CustomerName = CStr(row.Cells(colName.Index).Value)
                SelectionCustomerData.CustomerKana = CStr(row.Cells(colKana.Index).Value)
                SelectionCustomerData.CustomerTel = CStr(row.Cells(colTel.Index).Value)

                ''複数選択[選択している顧客群データ]を設定
                Dim cus_data_list As New List(Of CustomerData)
                ' Reuses the row variable; the id cell must hold a value CLng accepts, which rows
                ' added by GetCustomerList always do.
                For Each row In dgvCustomer.SelectedRows
                    Dim data As New CustomerData()
                    data.CustomerId = CLng(row.Cells(colId.Index).Value)
                    data.CustomerCode = CStr(row.Cells(colCode.Index).Value)
                    data.CustomerName = CStr(row.Cells(colName.Index).Value)
                    data.CustomerKana = CStr(row.Cells(colKana.Index).Value)
                    data.CustomerTel = CStr(row.Cells(colTel.Index).Value)
                    cus_data_list.Add(data)
                Next
                _selectionCustomersData = cus_data_list.ToArray()

            End If
        End If


        RaiseEvent SelectionCustomerChanged(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Column 1 holds the customer code. When both values are numeric they are compared as Long, so
    ''' "9" sorts before "10" rather than after it as plain text comparison would put it. Any other
    ''' case leaves Handled False and the grid's default comparison applies.
    ''' </summary>
    Private Sub dgvCustomer_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvCustomer.SortCompare
        e.Handled = False
        Dim col = e.Column
        If col.Index = 1 Then
            'コード列にて
            If (IsNumeric(e.CellValue1)) Then
                If Not IsNumeric(e.CellValue2) Then
                    Return
                End If
                Dim val1 As Long = CLng(e.CellValue1)
                Dim val2 As Long = CLng(e.CellValue2)
                e.SortResult = val1.CompareTo(val2)
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' 条件指定で検索
    ''' </summary>
    ''' <param name="other_where">その他のWHERE句[連結部 and]</param>
    Public Sub GetCustomerList(Optional ByVal other_where As String = "")
        Dim txt1 As String = ""
        Dim where_list As New List(Of String)()
        Dim param_list As New Dictionary(Of String, Object)()
        'その他ホワイト条件
        If Not String.IsNullOrEmpty(other_where) Then
            where_list.Add(other_where)
        End If

        '顧客名（ｶﾅ）[部分一致]
        txtKana.Text = txtKana.Text.Trim()
        If txtKana.Text <> "" Then
            txt1 = "CUSTOMER_KANA LIKE @wh_CUSTOMER_KANA"
            where_list.Add(txt1)
            param_list("@wh_CUSTOMER_KANA") = "%" & txtKana.Text & "%"
        End If

        '電話番号（１，２，ファックス）[部分一致]
        txtTel.Text = txtTel.Text.Trim()
        If txtTel.Text <> "" Then
            ' The same parameter is matched against all three phone columns, so a hit in any one
            ' of them is enough.
            txt1 = " (TEL1 LIKE @wh_TEL OR TEL2 LIKE @wh_TEL OR TEL3 LIKE @wh_TEL)"
            where_list.Add(txt1)
            param_list("@wh_TEL") = "%" & txtTel.Text & "%"
        End If

        '50音指定
        txt1 = Get50EmChildWhere()
        ' "1 = 1" makes the "all" child button with no kana filter still count as a condition, so
        ' the query runs and lists every customer allowed by the other filters.
        If txt1 <> "" Then
            where_list.Add(txt1)
        ElseIf (rdoNameC0.Checked) Then
            where_list.Add("1 = 1")
        End If
        '○取得処理
        dgvCustomer.Rows.Clear()
        ' With no condition at all the grid stays empty and no query runs; an unfiltered search
        ' happens only through "1 = 1".
        If (0 < where_list.Count) Then
            ' The {0} placeholder receives the WHERE clause. VAL on the code orders numeric codes
            ' by value, matching the grid's own sort for that column. The outer join keeps
            ' customers that have no detail row.
            Dim sql As String = _
            "" & vbLf & " SELECT" & vbLf & "   MC.CUSTOMER_ID" & vbLf & "   ,CUSTOMER_CODE" & vbLf & "   ,CUSTOMER_NAME" & vbLf & "   ,CUSTOMER_KANA" & vbLf & "   ,TEL1" & vbLf & "   ,TEL2" & vbLf & "   ,TEL3" & vbLf & " FROM" & vbLf & "   M_CUSTOMER MC" & vbLf & "   LEFT OUTER JOIN" & vbLf & "   M_CUSTOMER_DETAIL MCD" & vbLf & "   ON MC.CUSTOMER_ID = MCD.CUSTOMER_ID" & vbLf & " {0}" & vbLf & " ORDER BY" & vbLf & "   VAL(CUSTOMER_CODE) ASC" & vbLf & " " & vbLf & " "

            If (0 < where_list.Count) Then
                txt1 = " WHERE " & String.Join(" AND ", where_list.ToArray())
                sql = String.Format(sql, txt1)
            Else
                sql = String.Format(sql, "")
            End If

            Using mdb As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)
                ' The parameterised overload is used only when the kana or phone filter supplied
                ' values.
                If 0 < param_list.Count Then
                    mdb.ExecuteReader(sql, param_list)
                Else
                    mdb.ExecuteReader(sql)
                End If
                Do While (mdb.Read())
                    Dim cus_id As Long = CLng(mdb("CUSTOMER_ID", -1))
                    Dim cus_code As String = CStr(mdb("CUSTOMER_CODE", ""))
                    Dim cus_name As String = CStr(mdb("CUSTOMER_NAME", ""))
                    Dim cus_kana As String = CStr(mdb("CUSTOMER_KANA", ""))
                    Dim cus_tel1 As String = CStr(mdb("TEL1", ""))
                    Dim cus_tel2 As String = CStr(mdb("TEL2", ""))
                    Dim cus_tel3 As String = CStr(mdb("TEL3", ""))
                    Dim cus_tel_all As String = ""
                    ' Non-empty numbers are joined by line feeds and the trailing one is removed,
                    ' so TEL1 "A", TEL2 "" and TEL3 "B" become "A", a line feed, then "B".
                    If cus_tel1 <> "" Then cus_tel_all &= cus_tel1 & vbLf
                    If cus_tel2 <> "" Then cus_tel_all &= cus_tel2 & vbLf
                    If cus_tel3 <> "" Then cus_tel_all &= cus_tel3 & vbLf
                    If (cus_tel_all.EndsWith(vbLf)) Then
                        cus_tel_all = cus_tel_all.Substring(0, cus_tel_all.Length - 1)
                    End If
                    dgvCustomer.Rows.Add(cus_id, cus_code, cus_name, cus_kana, cus_tel_all)
                Loop
            End Using
        End If

        '○件数の設定
        lblCustomerCount.Text = String.Format(COUNT_FORMAT, dgvCustomer.Rows.Count.ToString("N0").PadLeft(COUNT_LENGTH))

    End Sub

    ''' <summary>
    ''' Overloads hides the inherited Focus for this signature; selecting the text lets the user's
    ''' next typing replace the previous kana search.
    ''' </summary>
    Public Overloads Sub Focus()
        txtKana.Focus()
        txtKana.SelectAll()

    End Sub

    ''' <summary>
    ''' Resets the same state as Initialize, clearing the text boxes first; no search runs, for the
    ''' same reason.
    ''' </summary>
    Public Overloads Sub Clear()
        txtKana.Text = ""
        txtTel.Text = ""
        rdoNameP0.Checked = False
        rdoNameP1.Checked = False
        rdoNameP2.Checked = False
        rdoNameP3.Checked = False
        rdoNameP4.Checked = False
        rdoNameP5.Checked = False
        rdoNameP6.Checked = False
        rdoNameP7.Checked = False
        rdoNameP8.Checked = False
        rdoNameP9.Checked = False
        rdoNameP10.Checked = False
        rdoNameC0.Checked = False
        rdoNameC1.Checked = False
        rdoNameC2.Checked = False
        rdoNameC3.Checked = False
        rdoNameC4.Checked = False
        rdoNameC5.Checked = False
        dgvCustomer.Rows.Clear()
        lblCustomerCount.Text = String.Format(COUNT_FORMAT, dgvCustomer.Rows.Count.ToString("N0").PadLeft(COUNT_LENGTH))
    End Sub

    Private Sub dgvCustomer_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCustomer.CellDoubleClick
        ' A RowIndex below zero means the header row was double-clicked, which stands for no
        ' customer.
        If e.RowIndex < 0 Then
            Return
        End If

        RaiseEvent CustomerDoubleClicked(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Shared by both search boxes: Enter stores the box's text and Leave compares against it, so a
    ''' search runs only when the box being left changed while it had focus.
    ''' </summary>
    Private prevValue As String = ""
    Private Sub txtSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel.Enter, txtKana.Enter
        prevValue = CType(sender, TextBox).Text
    End Sub
    Private Sub txtSearch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKana.Leave, txtTel.Leave
        If prevValue <> CType(sender, TextBox).Text Then
            GetCustomerList()
        End If
    End Sub
End Class
