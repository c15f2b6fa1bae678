''' <summary>
''' Lets the user find a customer by kana text, by phone text or by a two-level kana row and letter
''' radio choice. It lists the matching M_CUSTOMER records in a grid and reports the highlighted
''' customer and the chosen customer through two events. Leaving an edited text box, or checking a
''' row or letter button, leads to GetCustomerList, which joins every active filter into one
''' AND-joined WHERE clause and refills the grid. Row buttons write captions and search tags onto
''' the letter buttons, and Get50EmChildWhere turns those tags into LIKE clauses. Grid selection
''' changes copy the current row into one shared CustomerData object before SelectionCustomerChanged
''' is raised.
''' </summary>
Public Class ucSelectCustomerMini

    '表示件数のフォーマット
    Private Const COUNT_FORMAT As String = "表示件数 {0} 件"
    ''' <summary>
    ''' Width the formatted count is left-padded to. For example, 1234 formats as "1,234" and gains
    ''' four leading spaces.
    ''' </summary>
    Private Const COUNT_LENGTH As Integer = 9

#Region "イベント"
    ''' <summary>
    ''' Raised after every grid selection change, including when the selection becomes empty, after
    ''' SelectionCustomerData has been updated.
    ''' </summary>
    Public Event SelectionCustomerChanged As EventHandler
    ''' <summary>
    ''' Raised by the select button, and by a double-click on a data row that goes through that
    ''' button.
    ''' </summary>
    Public Event SelectedCustomerData As EventHandler
#End Region

#Region "プロパティ"
    '選択中顧客データ
    Public ReadOnly Property SelectionCustomerData() As CustomerData
        Get
            ' Always the same instance created in the constructor. It is changed in place, so a
            ' reference a listener keeps will see later selections.
            Return _SelectionCustomerData
        End Get
    End Property
    Private _SelectionCustomerData As CustomerData = Nothing

    ''' <summary>
    ''' The setter pushes the value onto the child controls through ChangeEnabled. Text boxes become
    ''' read-only rather than disabled.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal value As Boolean)
            _enabled = value
            ChangeEnabled()
        End Set
    End Property
    Private _enabled As Boolean = True

#End Region


    Public Sub New()


        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        'のオブジェクトを初期化
        _SelectionCustomerData = New CustomerData

    End Sub

    ''' <summary>
    ''' Unchecking the buttons triggers no search, because both CheckedChanged handlers return when
    ''' a button is unchecked. The grid and the count label end up empty and zero.
    ''' </summary>
    Public Sub Initialize()

        Me.rdoNameP0.Checked = False
        Me.rdoNameP1.Checked = False
        Me.rdoNameP2.Checked = False
        Me.rdoNameP3.Checked = False
        Me.rdoNameP4.Checked = False
        Me.rdoNameP5.Checked = False
        Me.rdoNameP6.Checked = False
        Me.rdoNameP7.Checked = False
        Me.rdoNameP8.Checked = False
        Me.rdoNameP9.Checked = False
        Me.rdoNameP10.Checked = False
        Me.rdoNameC0.Checked = False
        Me.rdoNameC1.Checked = False
        Me.rdoNameC2.Checked = False
        Me.rdoNameC3.Checked = False
        Me.rdoNameC4.Checked = False
        Me.rdoNameC5.Checked = False
        Me.txtKana.Text = ""
        Me.txtTel.Text = ""
        Me.dgvCustomer.Rows.Clear()

        lblCustomerCount.Text = String.Format(COUNT_FORMAT, dgvCustomer.Rows.Count.ToString("N0").PadLeft(COUNT_LENGTH))

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKana.TextChanged, txtTel.TextChanged

    End Sub

    ''' <summary>
    ''' Text of the search box that last got focus. One field serves both boxes because only one of
    ''' them can hold focus at a time.
    ''' </summary>
    Dim prevValue As String = ""


    Private Sub txtSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKana.Enter, txtTel.Enter
        Me.prevValue = CType(sender, TextBox).Text
    End Sub

    Private Sub txtSearch_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKana.Leave, txtTel.Leave
        ' Searches again only when the text changed while the box had focus, so tabbing through
        ' without an edit does not re-query.
        If prevValue <> CType(sender, TextBox).Text Then
            Me.GetCustomerList()
        End If
    End Sub

    ''' <summary>
    ''' Fills the letter buttons for the chosen kana row. Captions come from this button's Tag,
    ''' which must hold at least five characters. Search tags come from the half-width katakana row
    ''' chosen below by caption.
    ''' </summary>
    Private Sub rdoNameP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoNameP0.CheckedChanged, rdoNameP1.CheckedChanged, rdoNameP2.CheckedChanged, rdoNameP3.CheckedChanged, rdoNameP4.CheckedChanged, rdoNameP5.CheckedChanged, rdoNameP6.CheckedChanged, rdoNameP7.CheckedChanged, rdoNameP8.CheckedChanged, rdoNameP9.CheckedChanged, rdoNameP10.CheckedChanged

        'var
        Dim rdoP As RadioButton = CType(sender, RadioButton)

        'チェックされている場合のみ処理
        If (rdoP.Checked) = False Then Return

        'var
        Dim text As String = CType(rdoP.Tag, String)
        Dim text_e As String = ""
        Select Case rdoP.Text
            Case "あ"
                text_e = "ｱｲｳｴｵ"
            Case "か"
                text_e = "ｶｷｸｹｺ"
            Case "さ"
                text_e = "ｻｼｽｾｿ"
            Case "た"
                text_e = "ﾀﾁﾂﾃﾄ"
            Case "な"
                text_e = "ﾅﾆﾇﾈﾉ"
            Case "は"
                text_e = "ﾊﾋﾌﾍﾎ"
            Case "ま"
                text_e = "ﾏﾐﾑﾒﾓ"
            Case "や"
                ' Spaces mark slots with no letter. rdoNameC_CheckedChanged skips those slots, and
                ' Get50EmChildWhere leaves them out.
                text_e = "ﾔ ﾕ ﾖ"
            Case "ら"
                text_e = "ﾗﾘﾙﾚﾛ"
            Case "わ"
                text_e = "ﾜ    "
            Case Else
                ' An unknown caption gives all-blank tags. Then the "none" button yields no kana
                ' clause and lists every customer through the "1 = 1" branch of GetCustomerList.
                text_e = "     "
        End Select

        '文字表示
        Me.rdoNameC1.Text = text(0)
        Me.rdoNameC2.Text = text(1)
        Me.rdoNameC3.Text = text(2)
        Me.rdoNameC4.Text = text(3)
        Me.rdoNameC5.Text = text(4)

        '文字更新
        Me.rdoNameC0.Tag = text_e
        ' Button 0 carries the whole row, so choosing it filters on all five leading letters at
        ' once, while buttons 1 to 5 each carry one letter.
        Me.rdoNameC1.Tag = text_e(0)
        Me.rdoNameC2.Tag = text_e(1)
        Me.rdoNameC3.Tag = text_e(2)
        Me.rdoNameC4.Tag = text_e(3)
        Me.rdoNameC5.Tag = text_e(4)

        '「なし」デフォルト
        Me.rdoNameC0.Checked = False : Me.rdoNameC0.Checked = True

    End Sub

    Private Sub rdoNameC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoNameC0.CheckedChanged, rdoNameC1.CheckedChanged, rdoNameC2.CheckedChanged, rdoNameC3.CheckedChanged, rdoNameC4.CheckedChanged, rdoNameC5.CheckedChanged

        'チェックされている場合のみ処理
        Dim rdoC As RadioButton = CType(sender, RadioButton)
        ' Only the newly checked button reacts, so the button being unchecked does not start a
        ' second search.
        If (rdoC.Checked) = False Then Return

        ' A letter button whose tag is a blank slot, such as the second slot of the "や" row, is
        ' ignored unless button 0 is checked.
        If Not Me.rdoNameC0.Checked AndAlso rdoC.Tag IsNot Nothing AndAlso CStr(rdoC.Tag).Trim = "" Then Return

        GetCustomerList()


    End Sub


    ''' <summary>
    ''' Returns the kana clause for the checked letter button, or "" when none is checked or its tag
    ''' is blank. Tag "ｱｲｳｴｵ" gives "(CUSTOMER_KANA LIKE 'ｱ%' OR ... LIKE 'ｵ%')", and "ﾔ ﾕ ﾖ" gives
    ''' three terms.
    ''' </summary>
    Private Function Get50EmChildWhere() As String

        'var
        Dim sqlFormat As String

        Dim rdoC As RadioButton = Nothing
        ' Every control in pnlNameC is cast to RadioButton, so the panel must hold radio buttons
        ' only.
        For Each ctl As Control In Me.pnlNameC.Controls
            If CType(ctl, RadioButton).Checked Then
                rdoC = CType(ctl, RadioButton)
                Exit For
            End If
        Next

        If rdoC Is Nothing OrElse rdoC.Tag Is Nothing Then Return ""
        Dim kanaChars As String = CType(rdoC.Tag, String).Trim
        If kanaChars = "" Then Return ""

        sqlFormat = "" : Dim sqlList As New List(Of String)

        For Each ltr As String In kanaChars
            If ltr.Trim = "" Then Continue For
            sqlFormat = "CUSTOMER_KANA LIKE '{0}%'"
            sqlFormat = String.Format(sqlFormat, ltr)
            sqlList.Add(sqlFormat)
        Next

        sqlFormat = String.Join(" OR ", sqlList.ToArray)
        sqlFormat = "(" + sqlFormat + ")"

        Return sqlFormat

    End Function


    ''' <summary>
    ''' With no selected row the shared object is reset to the id -1 and empty text that
    ''' CustomerData starts with. Otherwise it takes the first selected row, read by the designer
    ''' column indexes.
    ''' </summary>
    Private Sub dgvCustomer_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCustomer.SelectionChanged

        If dgvCustomer.SelectedRows.Count <= 0 Then

            '選択データをクリア
            Me.SelectionCustomerData.CustomerId = -1
            Me.SelectionCustomerData.CustomerCode = ""
            Me.SelectionCustomerData.CustomerName = ""
            Me.SelectionCustomerData.CustomerKana = ""
            Me.SelectionCustomerData.CustomerTel = ""

        Else

            '選択データ更新
            Dim row As DataGridViewRow = dgvCustomer.SelectedRows(0)
            Me.SelectionCustomerData.CustomerId = CType(row.Cells(Me.colId.Index).Value, Long)
            Me.SelectionCustomerData.CustomerCode = CType(row.Cells(Me.colCode.Index).Value, String)
            Me.SelectionCustomerData.CustomerName = CType(row.Cells(Me.colName.Index).Value, String)
            Me.SelectionCustomerData.CustomerKana = CType(row.Cells(Me.colKana.Index).Value, String)
            Me.SelectionCustomerData.CustomerTel = CType(row.Cells(Me.colTel.Index).Value, String)

        End If
        'イベント
        RaiseEvent SelectionCustomerChanged(Me, New EventArgs)

    End Sub

    ''' <summary>
    ''' The column at index 1 is compared as Long when both values are numeric, so 9 sorts before
    ''' 10. Any other pair falls back to the grid's default comparison.
    ''' </summary>
    Private Sub dgvCustomer_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvCustomer.SortCompare

        e.Handled = False
        'Id
        If e.Column.Index = 1 Then
            If IsNumeric(e.CellValue1) Then
                If IsNumeric(e.CellValue2) Then
                    Dim v1 As Long = CType(e.CellValue1, Long)
                    Dim v2 As Long = CType(e.CellValue2, Long)
                    e.SortResult = v1.CompareTo(v2)
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a list of conditions from other_where, the kana box, the phone box and the letter
    ''' buttons, and joins them with AND. Text input is bound as parameters wrapped in % for a
    ''' contains match. With no condition the grid is simply emptied and no query runs.
    ''' </summary>
    Public Sub GetCustomerList(Optional ByVal other_where As String = "")

        'var
        Dim where As String = ""
        Dim whereList As New List(Of String)
        Dim whereDic As New Dictionary(Of String, Object)

        '付加条件
        If Not String.IsNullOrEmpty(other_where) Then
            whereList.Add(other_where)
        End If

        '50音
        Me.txtKana.Text = Me.txtKana.Text.Trim
        If Me.txtKana.Text <> "" Then

            where = "CUSTOMER_KANA LIKE @wh_CUSTOMER_KANA"
            whereList.Add(where)
            whereDic("@wh_CUSTOMER_KANA") = "%" + Me.txtKana.Text + "%"

        End If

        '電話番号
        Me.txtTel.Text = Me.txtTel.Text.Trim
        If Me.txtTel.Text <> "" Then
            ' One parameter is matched against all three phone columns.
            where = " (TEL1 LIKE @wh_TEL OR TEL2 LIKE @wh_TEL OR TEL3 LIKE @wh_TEL)"
            whereList.Add(where)
            whereDic("@wh_TEL") = "%" + Me.txtTel.Text + "%"
        End If

        '50音
        where = Get50EmChildWhere()
        If where <> "" Then
            whereList.Add(where)
        ElseIf rdoNameC0.Checked Then
            ' Button 0 with a blank tag must still show everyone. This always-true clause keeps
            ' the list non-empty so the query runs.
            whereList.Add("1 = 1")
        End If
        'データクリア
        Me.dgvCustomer.Rows.Clear()

        'Check
        If 0 < whereList.Count Then

            'var
            Dim sql As String = "" & vbLf & _
                                " SELECT" & vbLf & _
                                "   MC.CUSTOMER_ID" & vbLf & _
                                "   ,CUSTOMER_CODE" & vbLf & _
                                "   ,CUSTOMER_NAME" & vbLf & _
                                "   ,CUSTOMER_KANA" & vbLf & _
                                "   ,TEL1" & vbLf & _
                                "   ,TEL2" & vbLf & _
                                "   ,TEL3" & vbLf & _
                                " FROM" & vbLf & _
                                "   M_CUSTOMER MC" & vbLf & _
                                "   LEFT OUTER JOIN" & vbLf & _
                                "   M_CUSTOMER_DETAIL MCD" & vbLf & _
                                "   ON MC.CUSTOMER_ID = MCD.CUSTOMER_ID" & vbLf & _
                                " {0}" & vbLf & _
                                " ORDER BY" & vbLf & _
                                "   VAL(CUSTOMER_CODE) ASC" & vbLf & _
                                " " & vbLf & _
                                " "

            'Where
            If 0 < whereList.Count Then
                where = " WHERE " + String.Join(" AND ", whereList.ToArray)
                sql = String.Format(sql, where)
            Else
                sql = String.Format(sql, "")
            End If


            'var
            Using db As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Read)
                If 0 < whereDic.Count Then
                    db.ExecuteReader(sql, whereDic)
                Else
                    db.ExecuteReader(sql)
                End If


                ' Rows are added in the order id, code, name, kana, phone. That order must match
                ' the grid columns that the selection handler reads by index.
                Do While db.Read

                    'var
                    Dim customer_id As Long = CType(db("CUSTOMER_ID", -1), Long)
                    Dim customer_code As String = CType(db("CUSTOMER_CODE", ""), String)
                    Dim customer_name As String = CType(db("CUSTOMER_NAME", ""), String)
                    Dim customer_kana As String = CType(db("CUSTOMER_KANA", ""), String)
                    Dim tel1 As String = CType(db("TEL1", ""), String)
                    Dim tel2 As String = CType(db("TEL2", ""), String)
                    Dim tel3 As String = CType(db("TEL3", ""), String)

                    'var
                    Dim tel As String = ""
                    ' Non-empty phones are stacked one per line in the cell. For example, "03-1",
                    ' "" and "090" become "03-1" and "090" on two lines, with the trailing line
                    ' feed removed.
                    If tel1 <> "" Then tel += tel1 + vbLf
                    If tel2 <> "" Then tel += tel2 + vbLf
                    If tel3 <> "" Then tel += tel3 + vbLf
                    If tel.EndsWith(vbLf) Then tel = tel.Substring(0, tel.Length - 1)

                    'DataGridに登録
                    Me.dgvCustomer.Rows.Add(customer_id, customer_code, customer_name, customer_kana, tel)

                Loop

            End Using

        End If

        lblCustomerCount.Text = String.Format(COUNT_FORMAT, dgvCustomer.Rows.Count.ToString("N0").PadLeft(COUNT_LENGTH))

    End Sub

    Private Sub btnSelectCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCustomer.Click
        RaiseEvent SelectedCustomerData(Me, System.EventArgs.Empty)
    End Sub

    Private Sub ChangeEnabled()

        txtKana.ReadOnly = Not Me.Enabled
        txtTel.ReadOnly = Not Me.Enabled
        rdoNameP0.Enabled = Me.Enabled
        rdoNameP1.Enabled = Me.Enabled
        rdoNameP2.Enabled = Me.Enabled
        rdoNameP3.Enabled = Me.Enabled
        rdoNameP4.Enabled = Me.Enabled
        rdoNameP5.Enabled = Me.Enabled
        rdoNameP6.Enabled = Me.Enabled
        rdoNameP7.Enabled = Me.Enabled
        rdoNameP8.Enabled = Me.Enabled
        rdoNameP9.Enabled = Me.Enabled
        rdoNameP10.Enabled = Me.Enabled
        rdoNameC0.Enabled = Me.Enabled
        rdoNameC1.Enabled = Me.Enabled
        rdoNameC2.Enabled = Me.Enabled
        rdoNameC3.Enabled = Me.Enabled
        rdoNameC4.Enabled = Me.Enabled
        rdoNameC5.Enabled = Me.Enabled
        dgvCustomer.Enabled = Me.Enabled
        btnSelectCustomer.Enabled = Me.Enabled

    End Sub

    ''' <summary>
    ''' Puts the caret in the kana box with its text selected, so typing replaces the old search.
    ''' </summary>
    Public Overloads Sub Focus()

        txtKana.Focus()
        txtKana.SelectAll()

    End Sub

    Private Sub dgvCustomer_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCustomer.CellDoubleClick

        ' A negative row index is the header row, which is not a customer.
        If e.RowIndex < 0 Then Return

        ' Going through the button means that a disabled control raises nothing on a double-click.
        btnSelectCustomer.PerformClick()

    End Sub

    ''' <summary>
    ''' Like Initialize, but the text boxes are emptied before the buttons are unchecked. Emptying
    ''' the grid may change its selection, which resets SelectionCustomerData through the selection
    ''' handler.
    ''' </summary>
    Public Sub Clear()

        Me.txtKana.Text = ""
        Me.txtTel.Text = ""
        Me.rdoNameP0.Checked = False
        Me.rdoNameP1.Checked = False
        Me.rdoNameP2.Checked = False
        Me.rdoNameP3.Checked = False
        Me.rdoNameP4.Checked = False
        Me.rdoNameP5.Checked = False
        Me.rdoNameP6.Checked = False
        Me.rdoNameP7.Checked = False
        Me.rdoNameP8.Checked = False
        Me.rdoNameP9.Checked = False
        Me.rdoNameP10.Checked = False
        Me.rdoNameC0.Checked = False
        Me.rdoNameC1.Checked = False
        Me.rdoNameC2.Checked = False
        Me.rdoNameC3.Checked = False
        Me.rdoNameC4.Checked = False
        Me.rdoNameC5.Checked = False

        Me.dgvCustomer.Rows.Clear()

        Me.lblCustomerCount.Text = String.Format(COUNT_FORMAT, dgvCustomer.Rows.Count.ToString("N0").PadLeft(COUNT_LENGTH))


    End Sub

    ''' <summary>
    ''' Holds the customer from one grid row. CustomerTel is the line-feed-joined phone text shown
    ''' in the grid, and an id of -1 means no customer.
    ''' </summary>
    Public Class CustomerData
        Public Property CustomerId() As Long = -1
        Public Property CustomerCode() As String = ""
        Public Property CustomerName() As String = ""
        Public Property CustomerKana() As String = ""
        Public Property CustomerTel() As String = ""

        Public Sub New()

        End Sub

        Public Sub New(ByVal id As Long, ByVal code As String, ByVal name As String, ByVal kana As String, ByVal tel As String)
            Me.CustomerId = id
            Me.CustomerCode = code
            Me.CustomerName = name
            Me.CustomerKana = kana
            Me.CustomerTel = tel
        End Sub
    End Class

End Class
