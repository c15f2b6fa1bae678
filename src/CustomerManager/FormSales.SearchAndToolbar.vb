' Lists purchase records in the dgvSales grid, shows the line items of a single selected record,
' and handles searching, editing, export and printing for that list. Every search, whether driven
' by the customer chosen in usc or by the search panel, builds a WHERE fragment plus a parameter
' dictionary and passes both to GetSalesList. A change of grid selection then clears the detail
' panel, recomputes both totals and, when exactly one row is selected, refills the panel. Toolbar
' actions open edit dialogs and, after an OK result, re-run whichever search belongs to the active
' tab.
#Region " Import "

Imports Fensavex.DB
Imports TelreLin.Utility

#End Region

Namespace CustomerManager

    ''' <summary>
    ''' 顧客管理 > 購買履歴
    ''' </summary>
    ''' <remarks>購買履歴の閲覧・編集を行う画面</remarks>
    Partial Public Class FormSales
        Inherits BaseForm

#Region " Member Variable "


#End Region

#Region " Function "

        ''' <summary>
        ''' 売上額の集計を行う
        ''' </summary>
        Private Sub CalculateSummary()
            Me.ResetSummary()

            ' Sums the Total column over every grid row; cells that fail IsNumeric (empty or
            ' Nothing) add nothing, so cells of 1000, empty and 2500 give 3500, shown with "C0" as
            ' culture currency without decimals.
            Dim total_amount As Decimal = 0
            For Each dgvr As DataGridViewRow In dgvSales.Rows
                Dim tmp As Object = dgvr.Cells(Me.colTotal.Index).Value
                If IsNumeric(tmp) Then
                    total_amount = total_amount + CDec(tmp)
                End If
            Next
            Me.txtDisplaySummary.Text = total_amount.ToString("C0")

            ' The accumulator must go back to zero here, otherwise the selected-rows figure would
            ' start from the grid total.
            total_amount = 0
            For Each dgvr As DataGridViewRow In dgvSales.SelectedRows
                Dim tmp As Object = dgvr.Cells(Me.colTotal.Index).Value
                If IsNumeric(tmp) Then
                    total_amount = total_amount + CDec(tmp)
                End If
            Next
            Me.txtSelectSummary.Text = total_amount.ToString("C0")
        End Sub

        ''' <summary>
        ''' 商品購買内訳のクリア
        ''' </summary>
        Private Sub ClearPanelSalesDetail()
            ' Empties every detail field and the line-item grid so that nothing from an earlier
            ' selection remains when zero or several rows are selected.
            Me.txtSalesDate.Text = ""
            Me.txtTantou.Text = ""
            Me.txtCustomerName.Text = ""
            Me.txtOfficialName.Text = ""
            Me.txtMemo.Text = ""
            Me.lblSubtotal.Text = ""
            Me.lblAdjust.Text = ""
            Me.lblTotal.Text = ""
            Me.lblTax.Text = ""
            Me.dgvSalesProduct.Rows.Clear()
        End Sub
#End Region

#Region " Event Handler "

        ''' <summary>
        ''' 行選択した時に商品購買内訳を表示する
        ''' </summary>
        Private Sub _dgvSales_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) _
            Handles dgvSales.SelectionChanged
            ' Clearing comes before any refill, so the panel is left blank unless exactly one row
            ' is selected below.
            Me.ClearPanelSalesDetail()
            Me.CalculateSummary()

            ''選択した行データが1行であれば商品情報を表示する
            Dim dgvr As DataGridViewRow
            ' Update, Delete and Move are enabled only for a single selected row;
            ' tsbFunction_Click repeats the check through a negative sales_id.
            If Me.dgvSales.SelectedRows.Count = 1 Then
                Me.tsbUpdate.Enabled = True
                Me.tsbDelete.Enabled = True
                Me.tsbMove.Enabled = True

                dgvr = Me.dgvSales.SelectedRows(0)
                Dim sales_id As Long = CLng(dgvr.Cells(Me.colSalesId.Index).Value)
                Dim sql As String = ""
                ' Detail lines come from T_SALES_DETAIL in PRODUCT_NO order; the LEFT OUTER JOIN
                ' keeps lines whose PRODUCT_ID has no row in M_PRODUCT, and their PRODUCT_CODE is
                ' read with "" passed as the second argument of mdb(...).
                sql = sql & vbLf & " SELECT"
                sql = sql & vbLf & "   TSD.*"
                sql = sql & vbLf & "  ,MP.PRODUCT_CODE"
                sql = sql & vbLf & " FROM"
                sql = sql & vbLf & "   T_SALES_DETAIL TSD"
                sql = sql & vbLf & "   LEFT OUTER JOIN"
                sql = sql & vbLf & "   M_PRODUCT MP"
                sql = sql & vbLf & "   ON TSD.PRODUCT_ID = MP.PRODUCT_ID"
                sql = sql & vbLf & " WHERE"
                sql = sql & vbLf & "   SALES_ID = @wh_ID"
                sql = sql & vbLf & " ORDER BY"
                sql = sql & vbLf & "   PRODUCT_NO ASC"
                sql = sql & vbLf & " "
                sql = sql & vbLf & " "
                Dim param As New Dictionary(Of String, Object)
                param("@wh_ID") = sales_id
                Dim values() As Object = Nothing
                ' Opened read-only and disposed at End Using, after every detail line has been
                ' read.
                Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                    mdb.ExecuteReader(sql, param)
                    While mdb.Read
                        '表示項目を設定
                        values = New Object(5) {}
                        ' Row numbers count from the current row count, which starts at zero
                        ' because the panel was cleared above, so the lines are numbered 1, 2, 3
                        ' in PRODUCT_NO order.
                        values(0) = Me.dgvSalesProduct.Rows.Count + 1
                        values(1) = mdb("PRODUCT_CODE", "")                                     '商品コード
                        values(2) = mdb("PRODUCT_NAME", "")                                     '商品名
                        ' Quantity uses "N0" with digit grouping only, while unit cost and line
                        ' price use "C0" currency; each value passes through CDec first.
                        values(3) = CDec(mdb("AMOUNT", 0)).ToString("N0")                       '数量
                        values(4) = CDec(mdb("COST", 0)).ToString("C0")                         '単価
                        values(5) = CDec(mdb("PRICE", 0)).ToString("C0")                        '金額
                        Me.dgvSalesProduct.Rows.Add(values)
                    End While
                End Using

                ' Header fields are copied from the selected grid row rather than read again from
                ' the database, so they show the same values as the list.
                Me.txtSalesDate.Text = CStr(dgvr.Cells(Me.colSalesDate.Index).Value)
                Me.txtTantou.Text = CStr(dgvr.Cells(Me.colTantou.Index).Value)
                Me.txtCustomerName.Text = CStr(dgvr.Cells(Me.colCustomerName.Index).Value)
                Me.txtOfficialName.Text = CStr(dgvr.Cells(Me.colOfficialName.Index).Value)
                Me.lblSubtotal.Text = CStr(dgvr.Cells(Me.colSubtotal.Index).Value)
                Me.lblAdjust.Text = CStr(dgvr.Cells(Me.colAdjust.Index).Value)
                Me.lblTotal.Text = CStr(dgvr.Cells(Me.colTotal.Index).Value)
                Me.lblTax.Text = CStr(dgvr.Cells(Me.colTax.Index).Value)
                Me.txtMemo.Text = CStr(dgvr.Cells(Me.colMemo.Index).Value)
            Else
                Me.tsbUpdate.Enabled = False
                Me.tsbDelete.Enabled = False
                Me.tsbMove.Enabled = False
            End If
        End Sub

        ''' <summary>
        ''' 連携している顧客IDの購買履歴を表示する
        ''' </summary>
        Private Sub _usc_SelectionCustomerChanged(ByVal sender As Object, ByVal e As EventArgs) _
            Handles usc.SelectionCustomerChanged
            Me.SearchSalesDataFromCustomerId()
        End Sub

        ''' <summary>
        ''' 連携している顧客IDの購買履歴を表示する
        ''' </summary>
        Private Sub SearchSalesDataFromCustomerId()
            ' The customer currently chosen in usc decides which purchase records are listed.
            Dim customer_id As Long = Me.usc.SelectionCustomerData.CustomerId
            Dim param As New Dictionary(Of String, Object)
            ' A CustomerId of -1 is replaced by -32768 before querying; every other id is used
            ' unchanged.
            If customer_id = -1 Then
                customer_id = -32768
            End If
            param("@wh_ID") = customer_id
            ' Only the WHERE fragment and its parameters are built here; GetSalesList runs the
            ' query and fills the grid.
            Me.GetSalesList("CUSTOMER_ID = @wh_ID", param)

        End Sub

        ''' <summary>
        ''' 購買履歴検索ボタンクリックイベント
        ''' </summary>
        Private Sub _btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
            ' Lets pending window messages be processed before the queries below run.
            Application.DoEvents()

            ''検索条件
            Dim wheres As String = ""
            Dim whs As New List(Of String)
            Dim prms As New Dictionary(Of String, Object)

            ' Select Case True picks the first checked radio button, and only that mode's
            ' conditions are added; with none checked the filter becomes just "1 = 1".
            Select Case True
                Case Me.rdoSearchType1.Checked

                    '売上日 開始
                    If Me.dttSalesDate1S.IsDate Then
                        ' The start date is bound at 00:00:00 and the end date at 23:59:59, so
                        ' records on the end day are included in the range.
                        whs.Add("@wh_SALES_DATE_S <= SALES_DATE")
                        prms("@wh_SALES_DATE_S") = CDate(Me.dttSalesDate1S.Text).ToString("yyyy/MM/dd 00:00:00")
                    End If
                    '売上日 終了
                    If Me.dttSalesDate1E.IsDate Then
                        whs.Add("SALES_DATE <= @wh_SALES_DATE_E")
                        prms("@wh_SALES_DATE_E") = CDate(Me.dttSalesDate1E.Text).ToString("yyyy/MM/dd 23:59:59")
                    End If

                Case Me.rdoSearchType2.Checked

                    '担当者
                    If cmbTantou1.SelectedValue IsNot Nothing AndAlso 0 < Me.cmbTantou1.SelectedValue Then
                        whs.Add("TS.TANTOU_ID = @wh_TANTOU_ID")
                        prms("@wh_TANTOU_ID") = CLng(Me.cmbTantou1.SelectedValue)
                    End If

                Case Me.rdoSearchType3.Checked

                    '売上日 開始
                    If Me.dttSalesDate2S.IsDate Then
                        whs.Add("@wh_SALES_DATE_S <= SALES_DATE")
                        prms("@wh_SALES_DATE_S") = CDate(Me.dttSalesDate2S.Text).ToString("yyyy/MM/dd 00:00:00")
                    End If
                    '売上日 終了
                    If Me.dttSalesDate2E.IsDate Then
                        whs.Add("SALES_DATE <= @wh_SALES_DATE_E")
                        prms("@wh_SALES_DATE_E") = CDate(Me.dttSalesDate2E.Text).ToString("yyyy/MM/dd 23:59:59")
                    End If
                    '担当者
                    If cmbTantou2.SelectedValue IsNot Nothing AndAlso 0 < Me.cmbTantou2.SelectedValue Then
                        whs.Add("TS.TANTOU_ID = @wh_TANTOU_ID")
                        prms("@wh_TANTOU_ID") = CLng(Me.cmbTantou2.SelectedValue)
                    End If
                    '合計金額 開始
                    Me.ltbTotalS.Text = Me.ltbTotalS.Text.Trim
                    If IsNumeric(Me.ltbTotalS.Text) Then
                        whs.Add("@wh_TOTAL_S <= TOTAL")
                        prms("@wh_TOTAL_S") = CDec(Me.ltbTotalS.Text)
                    End If
                    '合計金額 終了
                    Me.ltbTotalE.Text = Me.ltbTotalE.Text.Trim
                    If IsNumeric(Me.ltbTotalE.Text) Then
                        whs.Add("TOTAL <= @wh_TOTAL_E")
                        prms("@wh_TOTAL_E") = CDec(Me.ltbTotalE.Text)
                    End If
                    '商品数 開始
                    If IsNumeric(Me.ltbProductCountS.Text) Then
                        ' Product count bounds compare with DETAIL_CNT and work the same way as
                        ' the total bounds above.
                        whs.Add("@wh_DETAIL_CNT_S <= DETAIL_CNT")
                        prms("@wh_DETAIL_CNT_S") = CDec(Me.ltbProductCountS.Text)
                    End If
                    '商品数 終了
                    If IsNumeric(Me.ltbProductCountE.Text) Then
                        whs.Add("DETAIL_CNT <= @wh_DETAIL_CNT_E")
                        prms("@wh_DETAIL_CNT_E") = CDec(Me.ltbProductCountE.Text)
                    End If
                    '商品名
                    Me.txtProductName.Text = Me.txtProductName.Text.Trim
                    ' A product name filter runs its own query first: it collects the SALES_ID of
                    ' each detail line whose PRODUCT_NAME contains the text and turns those ids
                    ' into an IN list.
                    If Not Me.txtProductName.Text = "" Then
                        Dim sql As String = ""
                        sql = sql & vbLf & " SELECT"
                        sql = sql & vbLf & "   SALES_ID"
                        sql = sql & vbLf & " FROM"
                        sql = sql & vbLf & "   T_SALES_DETAIL"
                        sql = sql & vbLf & " WHERE"
                        sql = sql & vbLf & "   PRODUCT_NAME LIKE @wh_NAME"
                        sql = sql & vbLf & " "

                        Dim wh_ids As New List(Of String)
                        Dim param As New Dictionary(Of String, Object)
                        ' Percent signs on both sides make LIKE match the text anywhere in the
                        ' product name.
                        param("@wh_NAME") = "%" & Me.txtProductName.Text & "%"

                        Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                            mdb.ExecuteReader(sql, param)
                            While mdb.Read
                                wh_ids.Add(CStr(mdb("SALES_ID", -1)))
                            End While
                        End Using

                        ' With no matching ids the condition "1 = 0" is added, so the search
                        ' returns nothing instead of silently dropping the product filter.
                        If 0 < wh_ids.Count Then
                            whs.Add("SALES_ID IN (" & String.Join(", ", wh_ids.ToArray()) & ")")
                        Else
                            whs.Add("1 = 0")
                        End If
                    End If
                    'グループ
                    If cmbGroup.SelectedValue IsNot Nothing AndAlso 0 < Me.cmbGroup.SelectedValue Then
                        Dim sql_customer As String = ""
                        sql_customer = sql_customer & vbLf & " SELECT"
                        sql_customer = sql_customer & vbLf & "   TS.CUSTOMER_ID"
                        sql_customer = sql_customer & vbLf & " FROM"
                        sql_customer = sql_customer & vbLf & "   T_SALES TS"
                        sql_customer = sql_customer & vbLf & "   INNER JOIN"
                        sql_customer = sql_customer & vbLf & "   M_CUSTOMER MC"
                        sql_customer = sql_customer & vbLf & "   ON TS.CUSTOMER_ID = MC.CUSTOMER_ID"
                        sql_customer = sql_customer & vbLf & " WHERE"
                        sql_customer = sql_customer & vbLf & "   MC.GROUP_ID = @wh_GROUP_ID"
                        sql_customer = sql_customer & vbLf & " "
                        Dim param_customer As New Dictionary(Of String, Object)
                        param_customer("@wh_GROUP_ID") = CInt(Me.cmbGroup.SelectedValue)
                        Dim wh_customer_ids As New List(Of String)
                        Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                            mdb.ExecuteReader(sql_customer, param_customer)
                            While mdb.Read
                                wh_customer_ids.Add(CStr(mdb("CUSTOMER_ID", -1)))
                            End While
                        End Using

                        If 0 < wh_customer_ids.Count Then
                            whs.Add("CUSTOMER_ID IN (" & String.Join(", ", wh_customer_ids.ToArray()) & ")")
                        Else
                            whs.Add("1 = 0")
                        End If
                    End If
                    '商品分類
                    If cmbProductGroup.SelectedValue IsNot Nothing AndAlso 0 < Me.cmbProductGroup.SelectedValue Then
                        Dim sql As String = ""
                        sql = sql & vbLf & " SELECT"
                        sql = sql & vbLf & "   SALES_ID"
                        sql = sql & vbLf & " FROM"
                        sql = sql & vbLf & "   T_SALES_DETAIL TSD"
                        sql = sql & vbLf & "   INNER JOIN"
                        sql = sql & vbLf & "   M_PRODUCT MP"
                        sql = sql & vbLf & "   ON TSD.PRODUCT_ID = MP.PRODUCT_ID"
                        sql = sql & vbLf & " WHERE"
                        sql = sql & vbLf & "   MP.PRODUCT_GROUP_ID = @wh_GROUP_ID"
                        sql = sql & vbLf & " "

                        Dim wh_ids As New List(Of String)
                        Dim param As New Dictionary(Of String, Object)
                        param("@wh_GROUP_ID") = CInt(Me.cmbProductGroup.SelectedValue)

                        Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                            mdb.ExecuteReader(sql, param)
                            While mdb.Read
                                wh_ids.Add(CStr(mdb("SALES_ID", -1)))
                            End While
                        End Using

                        If 0 < wh_ids.Count Then
                            whs.Add("SALES_ID IN (" & String.Join(", ", wh_ids.ToArray()) & ")")
                        Else
                            whs.Add("1 = 0")
                        End If
                    End If
                    '顧客データ紐付状態
                    If Me.chkLink.Checked AndAlso Me.chkUnlink.Checked Then
                    ElseIf Not Me.chkLink.Checked AndAlso Not Me.chkUnlink.Checked Then
                    Else
                        If Me.chkLink.Checked Then
                            whs.Add("0 < CUSTOMER_ID")
                        ElseIf Me.chkUnlink.Checked Then
                            whs.Add("CUSTOMER_ID < 0")
                        End If
                    End If

            End Select

            ' "1 = 1" makes sure the joined string is never empty: no conditions give "1 = 1", and
            ' a single condition A gives "A AND 1 = 1".
            whs.Add("1 = 1")
            wheres = String.Join(" AND ", whs.ToArray())

            Me.GetSalesList(wheres, prms)
        End Sub

        ''' <summary>
        ''' 検索条件切替クリックイベント
        ''' </summary>
        Private Sub _rdoSearchType_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
            Handles rdoSearchType1.CheckedChanged, rdoSearchType2.CheckedChanged, rdoSearchType3.CheckedChanged
            ' CheckedChanged fires for the button being unchecked as well as for the one being
            ' checked; returning on the unchecked one makes the rest run once per switch.
            Dim rdo As RadioButton = DirectCast(sender, RadioButton)
            If rdo.Checked = False Then
                Return
            End If

            ' All three panels are disabled first and then only the panel for the checked mode is
            ' enabled, so its inputs are the only ones editable, and the search is run again at
            ' once.
            Me.pnlSearchType1.Enabled = False
            Me.pnlSearchType2.Enabled = False
            Me.gbSearchCondition.Enabled = False
            Select Case True
                Case Me.rdoSearchType1.Checked
                    Me.pnlSearchType1.Enabled = True
                Case Me.rdoSearchType2.Checked
                    Me.pnlSearchType2.Enabled = True
                Case Me.rdoSearchType3.Checked
                    Me.gbSearchCondition.Enabled = True
            End Select

            Me.btnSearch.PerformClick()
        End Sub

        ''' <summary>
        ''' クリアボタンクリックイベント
        ''' </summary>
        Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
            ' Initializing is set True while the search fields are reset and back to False before
            ' the search is run.
            Me.Initializing = True

            '検索条件(日付) クリア
            Me.dttSalesDate1S.Text = ""
            Me.dttSalesDate1E.Text = ""
            Me.cmbTantou1.SelectedIndex = -1

            '検索条件(詳細) クリア
            Me.dttSalesDate2S.Text = ""
            Me.dttSalesDate2E.Text = ""
            Me.cmbTantou2.SelectedIndex = -1
            Me.ltbTotalS.Clear()
            Me.ltbTotalE.Clear()
            Me.ltbProductCountS.Clear()
            Me.ltbProductCountE.Clear()
            Me.txtProductName.Clear()
            Me.cmbGroup.SelectedIndex = -1
            Me.cmbProductGroup.SelectedIndex = -1

            ' Leaving both link boxes checked means the link filter adds no condition.
            Me.chkLink.Checked = True
            Me.chkUnlink.Checked = True

            Me.Initializing = False
            ' Re-runs the search with the cleared conditions.
            Me.btnSearch.PerformClick()
        End Sub

        ''' <summary>
        ''' ツールバークリックイベント
        ''' </summary>
        Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As EventArgs) _
            Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbMove.Click, _
                        tsbExport.Click, tsbPrint.Click, tsbExit.Click

            ' sales_id stays -1 unless exactly one row is selected, and Update and Delete return
            ' early on a negative id.
            Dim frm As Form = Nothing
            Dim customer_id As Long = Me.usc.SelectionCustomerData.CustomerId
            Dim sales_id As Long
            If Me.dgvSales.SelectedRows.Count = 1 Then
                sales_id = CLng(Me.dgvSales.SelectedRows(0).Cells(Me.colSalesId.Index).Value)
            Else
                sales_id = -1
            End If
            Select Case True

                Case sender Is tsbInsert
                    ' A new record is opened for the customer currently chosen in usc.
                    frm = New FormEditSales(EditMode.Insert, -1, customer_id, True)

                Case sender Is tsbUpdate
                    If sales_id < 0 Then Return
                    frm = New FormEditSales(EditMode.Update, sales_id, -1, True)

                Case sender Is tsbDelete
                    If sales_id < 0 Then Return
                    frm = New FormEditSales(EditMode.Delete, sales_id, -1, True)

                Case sender Is tsbMove
                    ' Move reads the customer of the first selected row, opens that customer's
                    ' editor on the Sales tab, adds it to MoveForm.List and closes this form with
                    ' OK without showing the editor here.
                    If dgvSales.SelectedRows.Count <= 0 Then Return
                    Dim customer As Long = CLng(dgvSales.SelectedRows(0).Cells(colCustomerId.Index).Value)
                    Dim ff As New FormEditCustomer(EditMode.Update, customer)
                    ff.SelectedTabIndex = CustomerTabIndex.Sales
                    frm = ff
                    MoveForm.List.Add(frm)
                    DialogResult = System.Windows.Forms.DialogResult.OK
                    Close()
                    Return

                Case sender Is tsbExport
                    ' Export and print return directly, so the list is not re-searched afterwards.
                    exportData(True)
                    Return

                Case sender Is tsbPrint
                    exportData(False)
                    Return

                Case sender Is tsbExit
                    DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Close()
                    Return

            End Select


            ' The edit dialog is disposed when it closes, and the list is refreshed only after an
            ' OK result.
            Using frm
                If frm.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                    Return
                End If
            End Using

            ' The refresh follows the active tab: the customer tab re-queries by customer and the
            ' search tab re-runs the search; on any other tab nothing is refreshed.
            Select Case True
                Case Me.tc.SelectedTab Is Me.tpCustomer
                    Me.SearchSalesDataFromCustomerId()
                Case Me.tc.SelectedTab Is Me.tpSearch
                    Me.btnSearch.PerformClick()
            End Select
        End Sub

        ''' <summary>
        ''' 選択中データのエクスポート処理
        ''' </summary>
        Private Sub exportData(ByVal is_csv As Boolean)
            Dim msg As String
            ' Stops with an information message when no rows are selected.
            If Me.dgvSales.SelectedRows.Count <= 0 Then
                msg = "購買履歴が選択されていません。"
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                Return
            End If

            If is_csv Then
                msg = "選択中の{0:N0}件のデータをCSV形式で出力します。"
            Else
                msg = "選択中の{0:N0}件のデータを印刷します。"
            End If
            ' The selected row count is put into the confirmation text with N0 grouping, and
            ' anything other than OK cancels.
            msg = String.Format(msg, Me.dgvSales.SelectedRows.Count)
            If MsgBox(msg, CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Information, MsgBoxStyle), Me.Text) _
                    <> MsgBoxResult.Ok Then
                Return
            End If

            '選択中の行データを取得
            Dim selected_rows As New List(Of DataGridViewRow)
            ' Walking Rows and keeping the selected ones passes them on in grid order rather than
            ' in the order of SelectedRows.
            For Each dgvr As DataGridViewRow In Me.dgvSales.Rows
                If dgvr.Selected Then
                    selected_rows.Add(dgvr)
                End If
            Next

            If is_csv Then
                '選択中の行データをCSVファイルに出力する
                exportCSV(selected_rows.ToArray())
            Else
                '選択中の行データを印刷する
                printData(selected_rows.ToArray())
            End If
        End Sub

        ''' <summary>
        ''' 引数の行データをCSVファイルに出力する
        ''' </summary>
        Private Sub exportCSV(ByVal row_array As DataGridViewRow())
            Dim results As New List(Of String)
            Dim msg As String
            Dim title As String = "CSVファイルの保存先を選択してください。"
            Dim file_name As String = "購買履歴.csv"
            Try
                ' The wait cursor and the disabled menu are restored in Finally, which also runs
                ' on the early Return when the save dialog is cancelled.
                Me.Cursor = Cursors.WaitCursor
                Me.tsMenu.Enabled = False
                ' When FileIO.SaveFileDialog returns False the export ends without writing
                ' anything.
                If FileIO.SaveFileDialog(Me, title, "CSV形式|*.csv", file_name, "") = False Then
                    Return
                End If

                Me.tslProgress.Text = "CSV出力開始"
                Me.tspbProgress.Value = 0
                ' The progress bar maximum is the number of rows, and it advances by one for each
                ' row written.
                Me.tspbProgress.Maximum = row_array.Length
                Me.tslProgress.Visible = True
                Me.tspbProgress.Visible = True

                Dim columns() As String = Nothing
                Dim s As String = ""
                ' Ten columns, indexes 0 to 9; the header line and every data line reuse the same
                ' array.
                ReDim columns(9)

                '書込み
                Using sw As New System.IO.StreamWriter(file_name, False, MySetting.ShiftJisEncoding)

                    '列名
                    columns(0) = Format.CSVEscape("売上日")
                    columns(1) = Format.CSVEscape("顧客名")
                    columns(2) = Format.CSVEscape("関係者名")
                    columns(3) = Format.CSVEscape("商品名")
                    columns(4) = Format.CSVEscape("小計")
                    columns(5) = Format.CSVEscape("調整額")
                    columns(6) = Format.CSVEscape("合計")
                    columns(7) = Format.CSVEscape("内消費税額")
                    columns(8) = Format.CSVEscape("売上入力")
                    columns(9) = Format.CSVEscape("備考")
                    s = String.Join(",", columns)
                    sw.WriteLine(s)

                    '内容
                    For Each dgvr As DataGridViewRow In row_array
                        ' Each cell goes through CStr and then Format.CSVEscape before the values
                        ' are joined with commas.
                        columns(0) = Format.CSVEscape(CStr(dgvr.Cells(Me.colSalesDate.Index).Value))
                        columns(1) = Format.CSVEscape(CStr(dgvr.Cells(Me.colCustomerName.Index).Value))
                        columns(2) = Format.CSVEscape(CStr(dgvr.Cells(Me.colOfficialName.Index).Value))
                        columns(3) = Format.CSVEscape(CStr(dgvr.Cells(Me.colSalesProduct.Index).Value))
                        columns(4) = Format.CSVEscape(CStr(dgvr.Cells(Me.colSubtotal.Index).Value))
                        columns(5) = Format.CSVEscape(CStr(dgvr.Cells(Me.colAdjust.Index).Value))
                        columns(6) = Format.CSVEscape(CStr(dgvr.Cells(Me.colTotal.Index).Value))
                        columns(7) = Format.CSVEscape(CStr(dgvr.Cells(Me.colTax.Index).Value))
                        ' The 売上入力 column is filled from the colTantou cell.
                        columns(8) = Format.CSVEscape(CStr(dgvr.Cells(Me.colTantou.Index).Value))
                        columns(9) = Format.CSVEscape(CStr(dgvr.Cells(Me.colMemo.Index).Value))
                        s = String.Join(",", columns)
                        sw.WriteLine(s)

                        Me.tspbProgress.Value += 1
                        Me.tslProgress.Text = String.Format("CSV出力中 {0:N0}件 / {1:N0}件中：", _
                                                             Me.tspbProgress.Value, Me.tspbProgress.Maximum)
                        ' Lets the progress label and bar repaint between rows.
                        Application.DoEvents()
                    Next
                End Using

                ' The sound plays only after every row is written; an IOException shows a message
                ' instead, and other exceptions pass to the caller after Finally runs.
                System.Media.SystemSounds.Asterisk.Play()
            Catch ex As System.IO.IOException
                msg = "ファイルにアクセスできません。"
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Finally
                Me.tslProgress.Visible = False
                Me.tspbProgress.Visible = False
                Me.tsMenu.Enabled = True
                Me.Cursor = Cursors.Default
            End Try

        End Sub


        ''' <summary>
        ''' 引数の行データの印刷を行う
        ''' </summary>
        ''' <param name="row_array">行データ配列</param>
        ''' <remarks>印刷処理</remarks>
        Private Sub printData(ByVal row_array As DataGridViewRow())
            Try
                Me.Cursor = Cursors.WaitCursor

                ' Print data is built from the selected rows of dgvSales, walked in grid order.
                Dim print_data_array As New List(Of rptSalesList.PrintData)
                For Each dgvr As DataGridViewRow In Me.dgvSales.Rows
                    If dgvr.Selected = False Then Continue For
                    Dim pd As New rptSalesList.PrintData
                    With pd
                        .SalesDate = CStr(dgvr.Cells(Me.colSalesDate.Index).Value)
                        .CustomerName = CStr(dgvr.Cells(Me.colCustomerName.Index).Value)
                        .OfficialName = CStr(dgvr.Cells(Me.colOfficialName.Index).Value)
                        .ProductName = CStr(dgvr.Cells(Me.colSalesProduct.Index).Value)
                        ' Amounts pass through CDec and then CStr, so a cell of "1,000" is printed
                        ' as 1000, and a cell that CDec cannot convert raises an exception.
                        .Subtotal = CStr(CDec(dgvr.Cells(Me.colSubtotal.Index).Value))
                        .Adjust = CStr(CDec(dgvr.Cells(Me.colAdjust.Index).Value))
                        .Total = CStr(CDec(dgvr.Cells(Me.colTotal.Index).Value))
                        .Tax = CStr(CDec(dgvr.Cells(Me.colTax.Index).Value))
                        .TantouName = CStr(dgvr.Cells(Me.colTantou.Index).Value)
                        .Memo = CStr(dgvr.Cells(Me.colMemo.Index).Value)
                    End With
                    print_data_array.Add(pd)
                Next

                ' The report and the print dialog are both disposed once the modal dialog closes.
                Using rpt As New rptSalesList(print_data_array)
                    Using frm As New DialogPrint(Me.Text, rpt, False)
                        frm.ShowDialog(Me)
                    End Using
                End Using

            Catch ex As Exception
                ' The exception is passed on unchanged, and Finally still restores the cursor.
                Throw
            Finally
                Me.Cursor = Cursors.Default
            End Try

        End Sub

        ''' <summary>
        ''' Double-clicking a customer has the same effect as the Insert button, opening a new
        ''' purchase record for that customer.
        ''' </summary>
        Private Sub _usc_CustomerDoubleClicked(ByVal sender As Object, ByVal e As EventArgs) Handles usc.CustomerDoubleClicked
            Me.tsbInsert.PerformClick()

        End Sub

#End Region

    End Class


End Namespace
