''' <summary>
''' A user control that lists one customer's sales, shows the selected sale's header and line items,
''' and totals both the displayed and the selected sales. It also aggregates the customer's sales
''' over a date range. Initialize must run first to label the aggregate rows, and Reload needs
''' Customer set before it loads the list. Insert, update and delete each open FormEditSales modally
''' and reload the list only when the dialog returns OK, reselecting the edited sale. Changing the
''' selection in dgvSales refreshes the detail panel and the selected total, and clicking the button
''' or leaving either date field recomputes the aggregate.
''' </summary>
Public Class ucCustomerSales
    ''' <summary>呼び出し元のCustomerData</summary>
    Public Property Customer As CustomerData = Nothing
    ''' <summary>呼び出し元フォーム</summary>
    Public Property OwnerForm As Form = Nothing

    ''' <summary>デフォルトコンストラクタ</summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>初期表示</summary>
    Public Sub Initialize()

        ' Clearing and then setting RowCount leaves exactly five blank rows. Labels go in column
        ' 0, and getActualResult later writes the values into column 1 of these same rows.
        dgvActualResult.Rows.Clear()
        dgvActualResult.RowCount = 5
        dgvActualResult.Item(0, 0).Value = "販売回数(a)"
        dgvActualResult.Item(0, 1).Value = "販売商品数(b)"
        dgvActualResult.Item(0, 2).Value = "合計売上金額(c)"
        dgvActualResult.Item(0, 3).Value = "平均売上金額(c/a)"
        dgvActualResult.Item(0, 4).Value = "平均商品売上金額(c/b)"
    End Sub

    ''' <summary>リロード</summary>
    Public Sub Reload()
        ' Without a customer this does nothing, and the dates and list keep their previous
        ' contents.
        If Customer Is Nothing Then
            Exit Sub
        End If

        '実績集計の規定値を設定
        Me.dttBaseDateS.Text = Now.AddYears(-1).ToString("yyyy/MM/dd")
        ' The default aggregate range runs from one year before today up to today, as yyyy/MM/dd
        ' text.
        Me.dttBaseDateE.Text = Now.ToString("yyyy/MM/dd")

        '顧客売上リストの表示

        showCount()
        ' No sale id is passed, so after loading the first row is selected.
        getSalesList()
    End Sub

    'データ編集関連
#Region "DATA EDIT"
    ''' <summary>データ登録</summary>
    Public Sub InsertData()
        ' Insert mode passes -1 as the sale id. Customer must already be set, because CustomerId
        ' is read here without a check.
        Using frmEdit As New CustomerManager.FormEditSales(EditMode.Insert, -1, Customer.CustomerId, False)
            ' Any result other than OK skips the reload, and Using disposes the dialog on both
            ' paths.
            If frmEdit.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        '再読み込み
        ReloadData()
    End Sub

    ''' <summary>データ更新</summary>
    Public Sub UpdateData()
        ' This runs only with exactly one selected row; with none or several selected, nothing
        ' happens.
        If dgvSales.SelectedRows.Count <> 1 Then
            Exit Sub
        End If

        ' The id is read back from the colSalesId cell, which getSalesList filled with a Long.
        Dim sales_id As Long = dgvSales.SelectedRows(0).Cells(colSalesId.Index).Value
        Using frmEdit As New CustomerManager.FormEditSales(EditMode.Update, sales_id, Customer.CustomerId, False)
            If frmEdit.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        '再読み込み
        ReloadData(sales_id)
    End Sub

    ''' <summary>データ削除</summary>
    Public Sub DeleteData()
        If dgvSales.SelectedRows.Count <> 1 Then
            Exit Sub
        End If
        Dim sales_id As Long = dgvSales.SelectedRows(0).Cells(colSalesId.Index).Value
        ' After a delete, the reload cannot find this id, so selection falls back to the first
        ' row.
        Using frmEdit As New CustomerManager.FormEditSales(EditMode.Delete, sales_id, Customer.CustomerId, False)
            If frmEdit.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        '再読み込み
        ReloadData(sales_id)
    End Sub

    ''' <summary>データのリロード</summary>
    Private Sub ReloadData(Optional ByVal sales_id As Long = -1)
        ' The id passed here becomes the row that getSalesList reselects and scrolls to.
        getSalesList(sales_id)
    End Sub
#End Region

    ''' <summary>売上一覧を取得する</summary>
    Private Sub getSalesList(Optional selected_sales_id As Long = -1)
        ' The list, both total boxes and the count are emptied before the query runs.
        dgvSales.Rows.Clear()
        resetSummary()
        showCount()

        ' The LEFT OUTER JOIN keeps sales that have no matching M_TANTOU row. Results are newest
        ' first.
        Dim sql As String = _
            " SELECT" & _
            "   *" & _
            " FROM" & _
            "   T_SALES TS" & _
            "   LEFT OUTER JOIN" & _
            "   M_TANTOU MT" & _
            "   ON TS.TANTOU_ID = MT.TANTOU_ID" & _
            " WHERE" & _
            "   CUSTOMER_ID = @wh_ID" & _
            " ORDER BY" & _
            "   SALES_DATE DESC " & _
            " "

        Dim vals As New Dictionary(Of String, Object)
        vals("@wh_ID") = Customer.CustomerId

        Dim values() As Object = Nothing

        ' Two readers are opened: mdb walks the sales, while mdb_s runs each sale's product-name
        ' lookup as the first reader is still open.
        Using mdb As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReaderOnly), mdb_s As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReaderOnly)
            mdb.ExecuteReader(sql, vals)
            Do While mdb.Read

                ' A fresh array is allocated for every row, sized so that colMemo.Index is its
                ' highest slot.
                ReDim values(colMemo.Index)
                Dim sales_id As Long = mdb("SALES_ID", -1)
                Dim products() As String = DataBase.Data.GetSalesProductNames(mdb_s, sales_id)

                values(colSalesId.Index) = sales_id
                ' Cells hold formatted text, not Date or Decimal values, and the detail panel
                ' later copies this text as it stands.
                values(colSalesDate.Index) = CDate(mdb("SALES_DATE", Now)).ToString("yyyy/MM/dd(ddd) HH:mm")
                values(colCustomerName.Index) = mdb("CUSTOMER_NAME", "")
                values(colOfficialName.Index) = mdb("CUSTOMER_TANTOU_NAME", "")
                values(colSalesProduct.Index) = String.Join(", ", products)
                ' Money is stored as currency text with no decimals, and calculateSummary parses
                ' it back through IsNumeric and CDec.
                values(colSubtotal.Index) = CDec(mdb("SUBTOTAL", "")).ToString("C0")
                values(colAdjust.Index) = CDec(mdb("ADJUST", "")).ToString("C0")
                values(colTotal.Index) = CDec(mdb("TOTAL", "")).ToString("C0")
                values(colTax.Index) = CDec(mdb("TAX", "")).ToString("C0")
                values(colTantou.Index) = mdb("TANTOU_NAME", "")
                values(colMemo.Index) = mdb("MEMO", "")

                ' Rows.Add returns the new row's index. The cell shows products comma-joined,
                ' while the tooltip shows one product per line.
                Dim n As Integer = dgvSales.Rows.Add(values)
                dgvSales.Rows(n).Cells(colSalesProduct.Index).ToolTipText = String.Join(vbCrLf, products)
            Loop
        End Using

        ' Totals are computed only after every row has been added.
        calculateSummary()

        '幅の調整
        colSalesProduct.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' Fill sizes the column to the remaining width, and switching back to NotSet keeps that
        ' width as a fixed value.
        colSalesProduct.Width += 0
        colSalesProduct.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        showCount()

        ' The first row whose id matches is selected and scrolled into view. With the default -1,
        ' the fallback below selects row 0.
        dgvSales.ClearSelection()
        For Each row As DataGridViewRow In dgvSales.Rows
            If row.Cells(colSalesId.Index).Value = selected_sales_id Then
                row.Selected = True
                If Not row.Displayed Then
                    dgvSales.FirstDisplayedScrollingRowIndex = row.Index
                End If
                ' Leaving here skips the first-row fallback.
                Exit Sub
            End If
        Next

        If dgvSales.Rows.Count > 0 Then
            dgvSales.Rows(0).Selected = True
        End If
    End Sub

    ''' <summary>件数を表示する</summary>
    Private Sub showCount()
        ' N0 adds group separators, for example 1234 rows shows as 1,234.
        lblCount.Text = String.Format("表示件数 {0:N0}件", dgvSales.Rows.Count)
    End Sub

    ''' <summary>詳細欄をリセット</summary>
    Private Sub resetSummary()
        txtDisplaySummary.Text = ""
        txtSelectSummary.Text = ""
    End Sub

    ''' <summary>詳細欄を計算する</summary>
    Private Sub calculateSummary()
        ' This also runs on every selection change, so both boxes are rebuilt from scratch each
        ' time.
        resetSummary()
        Dim goukei As Decimal

        '表示されている売上金額の合計に書き換える
        goukei = 0D
        ' The grand total of all listed rows; cells that are not numeric are skipped.
        For Each row As DataGridViewRow In dgvSales.Rows
            Dim v = row.Cells(colTotal.Index).Value
            If IsNumeric(v) Then
                goukei += CDec(v)
            End If
        Next
        txtDisplaySummary.Text = goukei.ToString("C0")

        '現在選択されているIDが持つ売上金額から取得する
        goukei = 0D
        ' For example, selecting two rows worth 1,000 and 2,500 shows 3,500.
        For Each row As DataGridViewRow In dgvSales.SelectedRows
            Dim v = row.Cells(colTotal.Index).Value
            If IsNumeric(v) Then
                goukei += CDec(v)
            End If
        Next
        txtSelectSummary.Text = goukei.ToString("C0")
    End Sub


    'アクションの補助的な処理
#Region "ACTION SUPPLY"

    ''' <summary>実績計算</summary>
    Private Sub _btnCalcActualResult_Click(sender As System.Object, e As System.EventArgs) Handles btnCalcActualResult.Click
        getActualResult()
    End Sub

    ''' <summary>実績集計の再計算</summary>
    Private Sub dttBasicDate_Leave(sender As System.Object, e As System.EventArgs) Handles dttBaseDateS.Leave, dttBaseDateE.Leave
        ' Editing either date and tabbing away recomputes at once.
        getActualResult()
    End Sub

    ''' <summary>実績集計の処理を行う</summary>
    Private Sub getActualResult()

        ' An invalid start falls back to MySetting.MinDate and an invalid end to Date.MaxValue,
        ' leaving that side of the range open.
        Dim wh_SDate As Date = If(dttBaseDateS.IsDate, CDate(dttBaseDateS.Text), Utility.MySetting.MinDate)
        Dim wh_EDate As Date = If(dttBaseDateE.IsDate, CDate(dttBaseDateE.Text), Date.MaxValue)
        ' The subquery sums AMOUNT per sale first, so the join yields one row per sale and SUM/AVG
        ' of TS.TOTAL are not multiplied by line count. With no matching sales, GROUP BY returns
        ' no row.
        Dim sql As String = _
            vbLf & " SELECT" & _
            vbLf & "   COUNT(TS.SALES_ID) AS CNT" & _
            vbLf & "  ,SUM(TSD.AMOUNT) AS DTL_CNT" & _
            vbLf & "  ,SUM(TS.TOTAL) AS TOTAL" & _
            vbLf & "  ,AVG(TS.TOTAL) AS AVERAGE" & _
            vbLf & " FROM" & _
            vbLf & "   T_SALES TS" & _
            vbLf & "   LEFT OUTER JOIN" & _
            vbLf & "   ( SELECT" & _
            vbLf & "       SALES_ID" & _
            vbLf & "      ,SUM(AMOUNT) AS AMOUNT" & _
            vbLf & "     FROM" & _
            vbLf & "       T_SALES_DETAIL" & _
            vbLf & "     GROUP BY" & _
            vbLf & "       SALES_ID" & _
            vbLf & "   ) TSD" & _
            vbLf & "   ON TS.SALES_ID = TSD.SALES_ID" & _
            vbLf & " WHERE" & _
            vbLf & "   TS.CUSTOMER_ID = @wh_ID" & _
            vbLf & "   AND @wh_SDATE <= TS.SALES_DATE" & _
            vbLf & "   AND TS.SALES_DATE <= @wh_EDATE" & _
            vbLf & " GROUP BY" & _
            vbLf & "   TS.CUSTOMER_ID" & _
            vbLf & " " & _
            vbLf & " " & _
            vbLf & " "

        Dim vals As New Dictionary(Of String, Object)
        vals("@wh_ID") = Customer.CustomerId
        vals("@wh_SDATE") = wh_SDate.ToString("yyyy/MM/dd 00:00:00")
        ' The range is sent as text covering whole days, so sales at any time on the end date are
        ' included.
        vals("@wh_EDATE") = wh_EDate.ToString("yyyy/MM/dd 23:59:59")

        '空の結果を表示する
        dgvActualResult.Item(1, 0).Value = "0回"
        ' Zeros are written first because an empty result returns no row and leaves these values
        ' in place.
        dgvActualResult.Item(1, 1).Value = "0点"
        dgvActualResult.Item(1, 2).Value = "0円"
        dgvActualResult.Item(1, 3).Value = "0円"
        dgvActualResult.Item(1, 4).Value = "0円"
        '値をセット
        Using mdb As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReaderOnly)
            mdb.ExecuteReader(sql, vals)

            If mdb.Read Then
                Dim cnt As Integer = mdb("CNT", 0)
                Dim dtl_cnt As Integer = mdb("DTL_CNT", 0)
                Dim total As Long = mdb("TOTAL", 0)
                Dim average As Long = mdb("AVERAGE", 0)

                dgvActualResult.Item(1, 0).Value = String.Format("{0:N0}回", cnt)
                dgvActualResult.Item(1, 1).Value = String.Format("{0:N0}点", dtl_cnt)
                dgvActualResult.Item(1, 2).Value = String.Format("{0:N0}円", total)
                dgvActualResult.Item(1, 3).Value = String.Format("{0:N0}円", average)
                ' c/b is guarded against zero. For example, a total of 10000 over 3 items gives
                ' 3333.33, which shows as 3,333円.
                dgvActualResult.Item(1, 4).Value = String.Format("{0:N0}円", If(dtl_cnt = 0, 0, total / dtl_cnt))
            End If
        End Using
    End Sub

    ''' <summary>セルをクリックして選択したときに売上集計を再計算</summary>
    Private Sub dgvSales_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvSales.SelectionChanged
        ' Clearing the panel first means no selection leaves it blank. The ClearSelection call in
        ' getSalesList also lands here.
        clearPanelSalesDetail()
        calculateSummary()

        If dgvSales.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        ' With several rows selected, only the first selected row drives the panel.
        Dim row As DataGridViewRow = dgvSales.SelectedRows(0)
        Dim sales_id As Long = row.Cells(colSalesId.Index).Value

        '詳細情報を取得
        Dim sql As String = _
            vbLf & " SELECT" & _
            vbLf & "   TSD.*" & _
            vbLf & "  ,MP.PRODUCT_CODE" & _
            vbLf & " FROM" & _
            vbLf & "   T_SALES_DETAIL TSD" & _
            vbLf & "   LEFT OUTER JOIN" & _
            vbLf & "   M_PRODUCT MP" & _
            vbLf & "   ON TSD.PRODUCT_ID = MP.PRODUCT_ID" & _
            vbLf & " WHERE" & _
            vbLf & "   SALES_ID = @wh_ID" & _
            vbLf & " ORDER BY" & _
            vbLf & "   PRODUCT_NO ASC" & _
            vbLf & " " & _
            vbLf & " "

        Dim vals As New Dictionary(Of String, Object)
        vals("@wh_ID") = sales_id

        ' Header fields are copied from the grid's formatted cells rather than queried again.
        txtSalesDate.Text = row.Cells(colSalesDate.Index).Value
        txtTantou.Text = row.Cells(colTantou.Index).Value
        txtCustomerName.Text = row.Cells(colCustomerName.Index).Value
        txtOfficialName.Text = row.Cells(colOfficialName.Index).Value
        lblSubtotal.Text = row.Cells(colSubtotal.Index).Value
        lblAdjust.Text = row.Cells(colAdjust.Index).Value
        lblTotal.Text = row.Cells(colTotal.Index).Value
        lblTax.Text = row.Cells(colTax.Index).Value
        txtMemo.Text = row.Cells(colMemo.Index).Value


        Dim v() As Object = Nothing

        Using mdb As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReaderOnly)
            mdb.ExecuteReader(sql, vals)
            Do While mdb.Read
                ReDim v(dgvSalesProduct.Columns.Count - 1)
                ' Line numbers start at 1 because the product grid was cleared above, and they
                ' count up as rows are added.
                v(0) = dgvSalesProduct.Rows.Count + 1
                v(1) = mdb("PRODUCT_CODE", "")
                v(2) = mdb("PRODUCT_NAME", "")
                v(3) = CDec(mdb("AMOUNT", 0)).ToString("N0")
                v(4) = CDec(mdb("COST", 0)).ToString("C0")
                v(5) = CDec(mdb("PRICE", 0)).ToString("C0")
                dgvSalesProduct.Rows.Add(v)
            Loop
        End Using

        '幅の調整
        colSalesProductName.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' The filled width is clamped to MinimumWidth before it is frozen by NotSet.
        colSalesProductName.Width = If(colSalesProductName.Width < colSalesProductName.MinimumWidth, _
                                   colSalesProductName.MinimumWidth, colSalesProductName.Width)
        colSalesProductName.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    ''' <summary>売上の詳細パネルをクリア</summary>
    Private Sub clearPanelSalesDetail()
        txtSalesDate.Text = ""
        txtTantou.Text = ""
        txtCustomerName.Text = ""
        txtOfficialName.Text = ""
        txtMemo.Text = ""
        lblSubtotal.Text = ""
        lblAdjust.Text = ""
        lblTotal.Text = ""
        lblTax.Text = ""
        ' The product rows are cleared so the next sale's lines do not pile onto these.
        dgvSalesProduct.Rows.Clear()
    End Sub

    ''' <summary>ダブルクリックで売上データを更新</summary>
    Private Sub dgvSales_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSales.CellDoubleClick
        ' A double-click opens the edit dialog only when exactly one row is selected, as
        ' UpdateData requires.
        UpdateData()
    End Sub
#End Region

End Class
