' Shows sales analysis for days and months, reading the T_SALES table through DB.MDBAssist. Radio
' buttons choose a mode: list mode fills dgvDays with one summary row per day (the last 32 days)
' or per month (up to 100), while single-date mode fills dgvList with every sale of that day or
' month and dgvSum with one totals row. The pickers dttSalesDay and dttSalesMonth re-run the
' single-date queries when their value changes. Callers must run Initialize before Start, because
' every loader returns at once while Initializing is True, and Initialize both stamps the preset
' buttons' Tag dates and clears that flag.
Imports Fensavex

''' <summary>
''' Each load rebuilds dgvDays, dgvList and dgvSum from scratch instead of updating existing rows.
''' </summary>
Public Class ucAnalyzeDay
    Private Const DAY_BUTTON_COUNT As Integer = 2

    Public Sub New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Starts True so that any CheckedChanged or ValueChanged event fired before Initialize returns
    ''' without querying; Initialize is the only code here that clears it.
    ''' </summary>
    Private _Initializing As Boolean = True
    Public Property Initializing() As Boolean
        Get
            Return _Initializing
        End Get
        Set(ByVal value As Boolean)
            _Initializing = value
        End Set
    End Property


    Private Sub ucAnalyzeDay_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Stores each preset button's target date in its Tag. Formatting to yyyy/MM/dd and parsing
    ''' back with CDate strips the time, so the day tags are midnight of today and yesterday. The
    ''' month tags keep today's day-of-month in this and the previous month (AddMonths clamps to the
    ''' month's last valid day), and GetMonthSalesData uses only their year and month.
    ''' </summary>
    Private Sub MakeDateButton()
        Dim dtNow As DateTime = CDate(Now().ToString("yyyy/MM/dd"))

        Me.rbDay0.Text = "今日"
        Me.rbDay0.Tag = CDate(Now.AddDays(0).ToString("yyyy/MM/dd"))
        Me.rbDay1.Text = "昨日"
        Me.rbDay1.Tag = CDate(Now.AddDays(-1).ToString("yyyy/MM/dd"))
        Me.rbMonth0.Text = "今月"
        Me.rbMonth0.Tag = CDate(Now.AddMonths(0).ToString("yyyy/MM/dd"))
        Me.rbMonth1.Text = "先月"
        Me.rbMonth1.Tag = CDate(Now.AddMonths(-1).ToString("yyyy/MM/dd"))
    End Sub

    ''' <summary>
    ''' Order matters: the tags and header image are prepared, then the Initializing guard is
    ''' lifted, then the holiday data is reloaded so that GetSalesDayList, run later through Start,
    ''' colours holidays from current data.
    ''' </summary>
    Public Sub Initialize()
        Me.MakeDateButton()
        Me.DrawHeaderLabel()
        Me.Initializing = False
        Utility.Holiday.Reload()
    End Sub

    ''' <summary>
    ''' Paints a vertical white-to-light-gray gradient into a bitmap the size of lblSumRowHeader and
    ''' sets it as the label's image. Using disposes the Graphics and the brush, but the bitmap
    ''' stays alive because the label holds it. A label with zero width or height makes the Bitmap
    ''' constructor throw.
    ''' </summary>
    Private Sub DrawHeaderLabel()
        Dim img As Bitmap = New Bitmap(lblSumRowHeader.Width, lblSumRowHeader.Height)
        Using g As Graphics = Graphics.FromImage(img)
            Using lgBrush As New Drawing2D.LinearGradientBrush( _
                                             g.VisibleClipBounds, Color.White, Color.LightGray, Drawing2D.LinearGradientMode.Vertical)
                g.FillRectangle(lgBrush, g.VisibleClipBounds)
            End Using
        End Using
        lblSumRowHeader.Image = img
    End Sub

    ''' <summary>
    ''' Unchecking and then checking rbDayList guarantees a CheckedChanged with Checked = True even
    ''' if the button was already selected, so the day list always loads. The handler's early return
    ''' ignores the unchecking event.
    ''' </summary>
    Public Sub Start()

        Me.rbDayList.Checked = False
        Me.rbDayList.Checked = True

    End Sub

    ''' <summary>
    ''' Shared handler for the four day-mode buttons. Both pickers are disabled first, and then one
    ''' branch re-enables only the picker it needs: the list button shows dgvDays with the 32-day
    ''' summary, rbDay99 enables dttSalesDay for a free date starting at today, and the preset
    ''' buttons load the date in their Tag.
    ''' </summary>
    Private Sub rbDay_CheckedChanged(sender As Object, e As EventArgs) Handles rbDayList.CheckedChanged, rbDay0.CheckedChanged, rbDay1.CheckedChanged, rbDay99.CheckedChanged
        Dim rBut As RadioButton = DirectCast(sender, RadioButton)

        ' Each switch raises CheckedChanged on both the old and the new button, and only the newly
        ' checked one goes past this line.
        If rBut.Checked = False Then Return

        Me.dttSalesDay.Enabled = False
        Me.dttSalesMonth.Enabled = False

        If rBut Is Me.rbDayList Then
            Me.dgvDays.Visible = True
            Me.dttSalesDay.Text = "" '表示用クリア
            Me.GetSalesDayList()
            Me.dgvDays.Columns(colDaysDate.Index).HeaderText = "年月日"
        ElseIf rBut Is Me.rbDay99 Then
            Me.dgvDays.Visible = False
            Me.dttSalesDay.Enabled = True
            Me.dttSalesDay.Text = Now.ToString("yyyy年MM月dd日")
            ' Now carries a time, but GetDaySalesData uses only its date part to build the query
            ' range.
            GetDaySalesData(Now)
        Else
            Me.dgvDays.Visible = False
            Me.dttSalesDay.Text = ""
            ' The buttons that reach this branch, rbDay0 and rbDay1, always carry a Date Tag set
            ' by MakeDateButton.
            Dim dt As Date = CType(rBut.Tag, Date)
            GetDaySalesData(dt)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors rbDay_CheckedChanged for months: list mode loads up to 100 monthly summaries into
    ''' dgvDays, rbMonth99 enables dttSalesMonth starting at the current month, and the presets pass
    ''' their Tag date.
    ''' </summary>
    Private Sub rbMonth_CheckedChanged(sender As Object, e As EventArgs) Handles rbMonthList.CheckedChanged, rbMonth0.CheckedChanged, rbMonth1.CheckedChanged, rbMonth99.CheckedChanged
        Dim rBut As RadioButton = DirectCast(sender, RadioButton)

        If rBut.Checked = False Then Return

        Me.dttSalesDay.Enabled = False
        Me.dttSalesMonth.Enabled = False

        If rBut Is Me.rbMonthList Then
            Me.dgvDays.Visible = True
            Me.dttSalesDay.Text = "" '表示用クリア
            Me.GetSalesMonthList()
            Me.dgvDays.Columns(colDaysDate.Index).HeaderText = "年月"
        ElseIf rBut Is Me.rbMonth99 Then
            Me.dgvDays.Visible = False
            Me.dttSalesMonth.Enabled = True
            Me.dttSalesMonth.Text = Now.ToString("yyyy年MM月")
            GetMonthSalesData(Now)
        Else
            Me.dgvDays.Visible = False
            Me.dttSalesMonth.Text = ""
            ' Only rbMonth0 and rbMonth1 reach this branch, and both get a Date Tag in
            ' MakeDateButton.
            Dim dt As Date = CType(rBut.Tag, Date)
            GetMonthSalesData(dt)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the day view only when the picker holds a parseable date, so partial or invalid
    ''' input is ignored until it becomes a date.
    ''' </summary>
    Private Sub dttDate_ValueChanged(sender As Object, e As EventArgs) Handles dttSalesDay.ValueChanged
        If Me.dttSalesDay.IsDate Then
            Dim dt As Date = CDate(Me.dttSalesDay.Text)
            GetDaySalesData(dt)
        End If
    End Sub

    ''' <summary>
    ''' Any day inside the parsed month gives the same result, because GetMonthSalesData widens the
    ''' range to the whole month.
    ''' </summary>
    Private Sub dttSalesMonth_ValueChanged(sender As Object, e As EventArgs) Handles dttSalesMonth.ValueChanged
        If Me.dttSalesMonth.IsDate Then
            Dim dt As Date = CDate(Me.dttSalesMonth.Text)
            GetMonthSalesData(dt)
        End If
    End Sub

    Private Sub rbListType_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Lists every sale of dt from 00:00:00 to 23:59:59 into dgvList in time order, then rebuilds
    ''' the single dgvSum row. Two MDBAssist instances are needed because ma keeps its reader open
    ''' while _ma looks up the product names for each sale. Customers are counted as distinct
    ''' non-negative CUSTOMER_ID values. A row with a negative id (-1 is the default when the value
    ''' is missing) is added every time, so each such row counts as its own customer.
    ''' </summary>
    Private Sub GetDaySalesData(ByVal dt As Date)
        If Initializing = True Then Return

        Try
            Dim targetCustomers As New List(Of Long)
            Dim products_sum As Long = 0
            Dim SELECT_SQL As String = _
     " SELECT " & _
     "   * " & _
     " FROM " & _
     "   T_SALES " & _
     " WHERE " & _
     "   @wh_SALES_DATE_S <= SALES_DATE " & _
     "   AND SALES_DATE <= @wh_SALES_DATE_E " & _
     " ORDER BY " & _
     "   SALES_DATE ASC "
            Dim args As New Dictionary(Of String, Object)
            args.Add("@wh_SALES_DATE_S", dt.ToString("yyyy/MM/dd 00:00:00"))
            args.Add("@wh_SALES_DATE_E", dt.ToString("yyyy/MM/dd 23:59:59"))
            ' Setting RowCount to 0 and then 1 discards the old summary row and leaves exactly one
            ' fresh row for CalculateSumValues to fill.
            Me.dgvSum.RowCount = 0
            Me.dgvSum.RowCount = 1
            Me.dgvList.Rows.Clear()

            Using ma As New DB.MDBAssist(DB.MDBAssist.OpenMode.NO_TRANSACTION)
                Using _ma As New DB.MDBAssist(DB.MDBAssist.OpenMode.NO_TRANSACTION)

                    ma.ExecuteReader(SELECT_SQL, args)
                    Dim data() As Object = Nothing
                    Dim customer_id As Long
                    While ma.Read
                        Dim salesId As Long = CType(ma("SALES_ID", -1), Long)
                        Dim sdate As String = CType(ma("SALES_DATE", ""), String)
                        Dim data_count As Integer = CType(ma("DETAIL_CNT", 0), Integer)
                        Dim productNames() As String = DataBase.Data.GetSalesProductNames(_ma, salesId)
                        ' Only text that parses as a date is reformatted; anything else is shown
                        ' as read.
                        If IsDate(sdate) Then sdate = CDate(sdate).ToString("yyyy/MM/dd(ddd) HH:mm")

                        ' DETAIL_CNT is summed here because the summary loop in CalculateSumValues
                        ' does not count products.
                        products_sum += data_count

                        ' The nine values follow the dgvList column order. The no-tax cell at
                        ' index 6 is filled once Total and Tax are known.
                        data = New Object(8) {}
                        data(0) = salesId
                        data(1) = sdate
                        data(2) = ma("CUSTOMER_NAME", "")
                        data(3) = ma("CUSTOMER_TANTOU_NAME", "")
                        data(4) = String.Join(",", productNames)
                        data(5) = CDec(ma("TOTAL", 0)).ToString("C0")
                        data(6) = "" 'NOTAX
                        data(7) = CDec(ma("TAX", 0)).ToString("C0")
                        data(8) = ma("MEMO", "")

                        '元のデータ踏まえて計算
                        data(colListNoTax.Index) = (CDec(data(colListTotal.Index)) - CDec(data(colListTax.Index))).ToString("C0")
                        ' By this point the no-tax cell holds Total minus Tax, both parsed back
                        ' from their currency text. For example, a total of 1,100 with tax 100
                        ' gives 1,000.
                        Dim newRowIndex As Integer = Me.dgvList.Rows.Add(data)
                        ' The cell shows the names joined by commas, and its tooltip lists one
                        ' name per line.
                        Me.dgvList.Rows(newRowIndex).Cells(Me.colListProductName.Index).ToolTipText = _
                            String.Join(vbLf, productNames)
                        customer_id = CType(ma("CUSTOMER_ID", -1), Long)
                        If (customer_id < 0) OrElse (targetCustomers.Contains(customer_id) = False) Then
                            targetCustomers.Add(customer_id)
                        End If
                    End While


                    Me.dgvList.ClearSelection()
                End Using

            End Using
            ' Runs after both connections are disposed, since it reads only the grid and not the
            ' database.
            Me.CalculateSumValues(targetCustomers.Count, products_sum)
        Catch ex As Exception
            ' Every caught exception is rethrown unchanged, so query and conversion errors reach
            ' the caller.
            If ex Is Nothing Then
            Else
                Throw
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds row 0 of dgvSum from dgvList. The customer and product counts come from the caller.
    ''' The sale count, total and tax are summed over every list row, and the no-tax amount is total
    ''' minus tax. Example: two sales with totals 1,100 and 2,200 and taxes 100 and 200 give a count
    ''' of 2, a total of 3,300, tax of 300 and no-tax of 3,000. dgvSum must already have exactly one
    ''' row.
    ''' </summary>
    Private Sub CalculateSumValues(ByVal customer_count As Long, ByVal products_count As Long)
        '--------------------------------------------------
        'もう一度集計しなおし
        '--------------------------------------------------
        Dim row As DataGridViewRow = Me.dgvSum.Rows(0)
        'サマリーの初期化
        For Each cell As DataGridViewCell In row.Cells
            ' Zeroing every cell gives the += additions below a numeric starting value.
            cell.Value = 0
        Next
        row.Cells(colSumCustomerCount.Index).Value = customer_count.ToString("N0")
        row.Cells(colSumProductCount.Index).Value = products_count.ToString("N0")
        '各売上伝票を加算. ただし、商品件数を除く
        Dim readrow As DataGridViewRow
        Dim idx As Integer
        Dim idxTax As Integer
        Dim idxSumTax As Integer
        Dim tax As Decimal
        Dim total As Decimal
        For Each readrow In Me.dgvList.Rows
            row.Cells(colSumSalesCount.Index).Value += 1
            idx = Me.colSumTotal.Index
            idxTax = Me.colListTax.Index
            idxSumTax = Me.colSumTax.Index
            tax = CType(readrow.Cells(idxTax).Value, Decimal)
            row.Cells(idxSumTax).Value += tax
            ' idxTax is reused here to hold the Total column index.
            idxTax = Me.colListTotal.Index
            total = CType(readrow.Cells(idxTax).Value, Decimal)
            row.Cells(idx).Value += total
        Next
        Dim total_sum As Decimal = CDec(row.Cells(colSumTotal.Index).Value)
        Dim tax_sum As Decimal = CDec(row.Cells(colSumTax.Index).Value)

        row.Cells(Me.colSumNoTax.Index).Value = total_sum - tax_sum
        ' Every cell is parsed back and reformatted last, counts with N0 and money with C0, so the
        ' row holds display text only after all sums are done.
        row.Cells(colSumSalesCount.Index).Value = CDec(row.Cells(colSumSalesCount.Index).Value).ToString("N0")
        row.Cells(colSumCustomerCount.Index).Value = CDec(row.Cells(colSumCustomerCount.Index).Value).ToString("N0")
        row.Cells(colSumProductCount.Index).Value = CDec(row.Cells(colSumProductCount.Index).Value).ToString("N0")
        row.Cells(colSumTotal.Index).Value = CDec(row.Cells(colSumTotal.Index).Value).ToString("C0")
        row.Cells(colSumNoTax.Index).Value = CDec(row.Cells(colSumNoTax.Index).Value).ToString("C0")
        row.Cells(colSumTax.Index).Value = CDec(row.Cells(colSumTax.Index).Value).ToString("C0")


    End Sub

    ''' <summary>
    ''' Builds dgvDays with one row for each of the last 32 days, today included, whether or not the
    ''' day had sales. The grouped query supplies the count, products, total and tax for each day,
    ''' and GetDayDetail then adds the distinct-customer and product counts and highlights days with
    ''' sales. The rows end sorted by date ascending and scrolled to the most recent one.
    ''' </summary>
    Private Sub GetSalesDayList()
        If Me.Initializing = True Then Return
        Const SELECT_SQL As String = _
     " SELECT " & _
     "   MIN(SALES_DATE) AS SALES_DATE " & _
     "  ,COUNT(*) AS CNT " & _
     "  ,SUM(TS.TOTAL) AS TOTAL " & _
     "  ,SUM(TS.DETAIL_CNT) AS DETAIL_CNT " & _
     "  ,SUM(TS.TAX) AS TAX" & _
     " FROM " & _
     "   (SELECT *, FORMAT(SALES_DATE, 'YYYYMMDD') AS YMD FROM T_SALES) TS " & _
     " WHERE " & _
     "   @wh_SALES_DATE <= SALES_DATE " & _
     " GROUP BY " & _
     "   YMD " & _
     " ORDER BY " & _
     "   YMD DESC "
        Dim args As New Dictionary(Of String, Object)
        ' The cutoff is midnight 31 days back, which matches the oldest seeded row (i = 31).
        args.Add("@wh_SALES_DATE", Now.AddDays(-31).ToString("yyyy/MM/dd 00:00:00"))
        Dim vals As Object()
        Dim dtmp As DateTime
        Me.dgvDays.Rows.Clear()
        Dim rows As New Dictionary(Of String, Object())

        ' Seeding 32 rows keyed by yyyy/MM/dd keeps days without sales in the list with blank
        ' figure cells. The seeds and the query results use the same key format, so each result
        ' lands on its own day.
        For i As Integer = 0 To 31
            vals = New Object(7) {}
            Dim key As String = Now.AddDays(-i).ToString("yyyy/MM/dd")
            vals(0) = Now.AddDays(-i)
            vals(1) = Now.AddDays(-i).ToString("yyyy/MM/dd (ddd)")
            For ii As Integer = 2 To 7
                vals(ii) = ""
            Next
            rows(key) = vals
        Next
        Dim ma As DB.MDBAssist = New DB.MDBAssist(DB.MDBAssist.OpenMode.NO_TRANSACTION)

        Try
            ma.ExecuteReader(SELECT_SQL, args)
            Dim key As String
            While ma.Read
                ' SALES_DATE here is MIN(SALES_DATE) of the day group, which is the earliest sale
                ' time that day; only its date part forms the key.
                dtmp = CType(ma("SALES_DATE", ""), DateTime)
                key = dtmp.ToString("yyyy/MM/dd")
                ' Groups with no seeded row are dropped, so only the 32 seeded days appear.
                If rows.ContainsKey(key) = True Then
                    vals = rows(key)
                    vals(0) = dtmp
                    vals(1) = dtmp.ToString("yyyy/MM/dd (ddd)")
                    vals(2) = CType(ma("CNT", 0), Long).ToString("N0")
                    vals(3) = CType(ma("DETAIL_CNT", 0), Decimal).ToString("N0")
                    vals(4) = ""
                    vals(5) = CType(ma("TOTAL", 0), Decimal).ToString("C0")
                    vals(6) = 0
                    vals(7) = CType(ma("TAX", 0), Decimal).ToString("C0")
                    ' The no-tax cell is computed from the two currency strings just written to
                    ' vals(5) and vals(7).
                    vals(6) = (CDec(vals(5)) - CDec(vals(7))).ToString("C0")
                    rows(key) = vals
                End If
            End While
            ' Rows are added in the dictionary's enumeration order, and the final Sort puts them
            ' in date order.
            For Each vals In rows.Values
                Dim newRowIndex As Integer = Me.dgvDays.Rows.Add(vals)
                Dim row As DataGridViewRow = Me.dgvDays.Rows(newRowIndex)

                '日付計算
                If IsDate(row.Cells(Me.colRawSalesDate.Index).Value) Then
                    Dim d As DateTime = CType(row.Cells(Me.colRawSalesDate.Index).Value, Date)
                    ' Select Case True takes the first matching case, so a holiday that falls on a
                    ' weekend gets the holiday colour and a tooltip with its name instead of the
                    ' weekend colour.
                    Select Case True
                        Case Utility.Holiday.IsHoliday(d)
                            row.Cells(Me.colDaysDate.Index).Style.BackColor = ComConst.MyColor.Holiday
                            row.Cells(Me.colDaysDate.Index).Style.SelectionBackColor = ComConst.MyColor.Holiday
                            row.Cells(Me.colDaysDate.Index).ToolTipText = Utility.Holiday.Names(d)
                        Case d.DayOfWeek = DayOfWeek.Sunday
                            row.Cells(Me.colDaysDate.Index).Style.BackColor = ComConst.MyColor.Sunday
                            row.Cells(Me.colDaysDate.Index).Style.SelectionBackColor = ComConst.MyColor.Sunday
                        Case d.DayOfWeek = DayOfWeek.Saturday
                            row.Cells(Me.colDaysDate.Index).Style.BackColor = ComConst.MyColor.Saturday
                            row.Cells(Me.colDaysDate.Index).Style.SelectionBackColor = ComConst.MyColor.Saturday
                    End Select
                End If
                ' GetDayDetail reuses ma after the grouped reader has been read to the end.
                Me.GetDayDetail(ma, row)
            Next
        Finally
            ' Disposing in Finally releases the connection even if a conversion or a detail query
            ' throws.
            If ma IsNot Nothing Then ma.Dispose()
        End Try
        Me.dgvDays.ClearSelection()
        Me.dgvDays.Sort(Me.colDaysDate, System.ComponentModel.ListSortDirection.Ascending)
        ' Scrolls so the newest day, which is last after the ascending sort, is in view. This is
        ' skipped on an empty grid.
        If 0 < Me.dgvDays.Rows.Count Then _
            Me.dgvDays.FirstDisplayedScrollingRowIndex = Me.dgvDays.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Re-reads every sale on the row's date to count distinct customers and sum DETAIL_CNT, using
    ''' the same customer rule as GetDaySalesData. The counts and the light-yellow highlight are
    ''' written only when the sales-count cell is non-empty, which after GetSalesDayList means the
    ''' day had sales, so seeded empty days keep blank cells.
    ''' </summary>
    Private Sub GetDayDetail(ByVal ma As DB.MDBAssist, row As DataGridViewRow)
        Const SELECT_DETAIL_SQL As String = _
     " SELECT " & _
     "   * " & _
     " FROM " & _
     "   T_SALES " & _
     " WHERE " & _
     "   @wh_SALES_DATE_S <= SALES_DATE " & _
     "   AND SALES_DATE <= @wh_SALES_DATE_E " & _
     " ORDER BY " & _
     "   SALES_DATE DESC "
        Dim dtDay As Date = CType(row.Cells(colRawSalesDate.Index).Value, Date)
        Dim args As New Dictionary(Of String, Object)
        args.Add("@wh_SALES_DATE_S", dtDay.ToString("yyyy/MM/dd 00:00:00"))
        args.Add("@wh_SALES_DATE_E", dtDay.ToString("yyyy/MM/dd 23:59:59"))
        Dim customer_list_data As New List(Of Long)
        Dim customer_id As Long
        Dim product_count As Long = 0

        ma.ExecuteReader(SELECT_DETAIL_SQL, args)
        While ma.Read
            customer_id = CType(ma("CUSTOMER_ID", -1), Long)
            product_count += ma("DETAIL_CNT", 0)
            If (customer_id < 0) OrElse (customer_list_data.Contains(customer_id) = False) Then
                customer_list_data.Add(customer_id)
            End If
        End While

        If String.IsNullOrEmpty(CType(row.Cells(colDaysSalesCount.Index).Value, String)) = False Then
            row.Cells(colDaysCustomerCount.Index).Value = _
                customer_list_data.Count.ToString("N0")
            row.Cells(colDaysProductCount.Index).Value = _
                product_count.ToString("N0")
            ' Colours the columns by index from colDaysSalesCount through colDaysTax, so this
            ' relies on those columns being contiguous and in that order.
            For ii As Integer = colDaysSalesCount.Index To colDaysTax.Index
                row.Cells(ii).Style.BackColor = Color.LightYellow
                row.Cells(ii).Style.SelectionBackColor = Color.LightYellow
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists every sale in dt's calendar month into dgvList and rebuilds dgvSum. The range runs
    ''' from day 01 at 00:00:00 to the month's last day at 23:59:59. The last day is the first of
    ''' the next month minus one day, so a 30-day month ends on day 30 and February follows leap
    ''' years. Customers and products are counted by the same rules as in GetDaySalesData.
    ''' </summary>
    Private Sub GetMonthSalesData(ByVal dt As Date)
        If Me.Initializing = True Then Return

        Const SELECT_SQL As String = _
     " SELECT " & _
     "   * " & _
     " FROM " & _
     "   T_SALES " & _
     " WHERE " & _
     "   @wh_SALES_DATE_S <= SALES_DATE " & _
     "   AND SALES_DATE <= @wh_SALES_DATE_E " & _
     " ORDER BY " & _
     "   SALES_DATE ASC "
        Dim args As New Dictionary(Of String, Object)
        Dim firstday As Date = dt
        Dim firstDayMonth As Date = CDate(dt.ToString("yyyy/MM/01"))
        Dim lastday As Date = firstDayMonth.AddMonths(1).AddDays(-1)
        ' firstday is dt itself, but the format string forces day 01.
        args.Add("@wh_SALES_DATE_S", firstday.ToString("yyyy/MM/01 00:00:00"))
        args.Add("@wh_SALES_DATE_E", lastday.ToString("yyyy/MM/dd 23:59:59"))
        Dim customer_list As New List(Of Long)
        Dim salesId As Long
        Dim customer_id As Long
        '件数付きメニュー登録工程
        '得意先番号をチェックする必要がある. それにより得意先件数をあげる
        Me.dgvList.Rows.Clear()
        Dim total_products As Long = 0

        Using ma As New DB.MDBAssist(DB.MDBAssist.OpenMode.NO_TRANSACTION)
            Using _ma As New DB.MDBAssist(DB.MDBAssist.OpenMode.NO_TRANSACTION)
                ma.ExecuteReader(SELECT_SQL, args)
                Dim data() As Object
                Dim sdate As String
                Dim idx As Integer
                While ma.Read
                    data = New Object(8) {}
                    salesId = CType(ma("SALES_ID", -1), Long)
                    '商品名表示収集
                    Dim productNames() As String = DataBase.Data.GetSalesProductNames(_ma, salesId)

                    sdate = CStr(ma("SALES_DATE", ""))
                    If IsDate(sdate) Then
                        Dim [cdate] As DateTime
                        [cdate] = CDate(sdate)
                        sdate = [cdate].ToString("yyyy/MM/dd (ddd) HH:mm")
                    End If
                    data(0) = salesId
                    data(1) = sdate
                    data(2) = ma("CUSTOMER_NAME", "")
                    data(3) = ma("CUSTOMER_TANTOU_NAME")
                    ' Names are joined with " , " here, where the day view uses ",".
                    data(4) = CType(String.Join(" , ", productNames), String)
                    data(5) = CType(ma("TOTAL", 0), Decimal).ToString("C0")
                    data(7) = CType(ma("TAX", 0), Decimal).ToString("C0")
                    data(6) = (CDec(data(5)) - CDec(data(7))).ToString("C0")
                    data(8) = ma("MEMO", "")
                    idx = Me.dgvList.Rows.Add(data)
                    Me.dgvList.Rows(idx).Cells(Me.colListProductName.Index).ToolTipText = _
                        String.Join(vbCrLf, productNames)
                    total_products += ma("DETAIL_CNT", 0)
                    customer_id = CType(ma("CUSTOMER_ID", -1), Long)
                    If (customer_id < 0) OrElse (customer_list.Contains(customer_id) = False) Then
                        customer_list.Add(customer_id)
                    End If
                End While

            End Using
        End Using
        Me.dgvList.ClearSelection()

        ' Resets dgvSum to one zeroed row, doing inline what the day view leaves to
        ' CalculateSumValues.
        Me.dgvSum.RowCount = 0
        Me.dgvSum.RowCount = 1
        For Each cell As DataGridViewCell In Me.dgvSum.Rows(0).Cells
            cell.Value = 0
        Next
        Dim row As DataGridViewRow = Me.dgvSum.Rows(0)
        ' The customer count goes to column index 1 by position, not through a named column.
        row.Cells(1).Value = customer_list.Count
        row.Cells(Me.colSumProductCount.Index).Value = total_products.ToString("N0")
        Dim sdatacell As DataGridViewCell

        '各売上伝票を加算. ただし、商品件数を除く
        For Each sdatarow As DataGridViewRow In Me.dgvList.Rows
            row.Cells(Me.colSumSalesCount.Index).Value += 1
            row.Cells(Me.colSumTotal.Index).Value += CDec(sdatarow.Cells(Me.colListTotal.Index).Value)
            row.Cells(Me.colSumTax.Index).Value += CDec(sdatarow.Cells(Me.colListTax.Index).Value)
        Next
        Dim w_total_sum As Decimal = CDec(row.Cells(Me.colSumTotal.Index).Value)
        Dim w_tax_sum As Decimal = CDec(row.Cells(Me.colSumTax.Index).Value)

        row.Cells(Me.colSumNoTax.Index).Value = w_total_sum - w_tax_sum

        ' Final formatting pass: numeric cells left of colSumTotal are shown as counts (N0), and
        ' those from colSumTotal onward as currency (C0). Cells that hold non-numeric text are
        ' left as they are.
        For Each sdatacell In Me.dgvSum.Rows(0).Cells
            If IsNumeric(sdatacell.Value) Then
                If sdatacell.ColumnIndex < Me.colSumTotal.Index Then
                    sdatacell.Value = CDec(sdatacell.Value).ToString("N0")
                Else
                    sdatacell.Value = CDec(sdatacell.Value).ToString("C0")
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills dgvDays with one summary row per sales month, keeping the 100 newest months through
    ''' TOP 100 over the descending order. GetMonthDetail then adds the customer and product counts
    ''' to every row, and the grid is sorted ascending and scrolled to the newest month, as in
    ''' GetSalesDayList.
    ''' </summary>
    Private Sub GetSalesMonthList()
        If Me.Initializing = True Then Return
        Const SELECT_SQL As String = _
     " SELECT TOP 100 " & _
     "   FORMAT(SALES_DATE,'YYYYMM') AS SALES_MONTH " & _
     "  ,COUNT(*) AS CNT " & _
     "  ,SUM(TS.TOTAL) AS TOTAL " & _
     "  ,SUM(TS.DETAIL_CNT) AS DETAIL_CNT " & _
     "  ,SUM(TS.TAX) AS TAX" & _
     " FROM " & _
     "   T_SALES TS" & _
     " GROUP BY " & _
     "   FORMAT(SALES_DATE,'YYYYMM')" & _
     " ORDER BY" & _
     "   FORMAT(SALES_DATE,'YYYYMM') DESC "
        Dim customer_list As New List(Of Long)
        Dim total_product_count As Long = 0
        Me.dgvDays.Rows.Clear()

        Using ma As New DB.MDBAssist(DB.MDBAssist.OpenMode.NO_TRANSACTION)
            ma.ExecuteReader(SELECT_SQL)
            Dim smonth As String
            While ma.Read
                smonth = CStr(ma("SALES_MONTH", ""))
                Dim data As Object() = New Object(7) {}
                ' A slash is inserted after the four-character year of the year-month text and /01
                ' is appended, which gives a first-of-month date string that GetMonthDetail can
                ' parse with CDate.
                data(0) = smonth.Insert(4, "/") & "/01"
                data(1) = smonth.Insert(4, "年") & "月"
                data(2) = CLng(ma("CNT", 0)).ToString("N0")
                data(3) = CLng(ma("DETAIL_CNT", 0)).ToString("N0")
                ' This placeholder customer count is overwritten by GetMonthDetail.
                data(4) = 0
                data(5) = CDec(ma("TOTAL", 0)).ToString("C0")
                data(6) = 0
                data(7) = CDec(ma("TAX", 0)).ToString("C0")
                data(6) = (CDec(data(5)) - CDec(data(7))).ToString("C0")
                Me.dgvDays.Rows.Add(data)
            End While
            ' Runs after the grouped reader is exhausted, so ma can be reused for each month's
            ' detail query.
            For Each row As DataGridViewRow In Me.dgvDays.Rows
                Me.GetMonthDetail(ma, row)
            Next
        End Using
        Me.dgvDays.ClearSelection()

        Me.dgvDays.Sort(Me.colDaysDate, System.ComponentModel.ListSortDirection.Ascending)
        If 0 < Me.dgvDays.Rows.Count Then _
            Me.dgvDays.FirstDisplayedScrollingRowIndex = Me.dgvDays.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Counts distinct customers and sums DETAIL_CNT for the row's month by matching
    ''' FORMAT(SALES_DATE,'YYYYMM') in the query against the row date formatted as yyyyMM. Unlike
    ''' GetDayDetail, it writes the counts on every row, because each month row comes from actual
    ''' sales.
    ''' </summary>
    Private Sub GetMonthDetail(ByVal ma As DB.MDBAssist, row As DataGridViewRow)
        Const SELECT_DETAIL_SQL As String = _
     " SELECT " & _
     "   * " & _
     " FROM " & _
     "   T_SALES " & _
     " WHERE " & _
     "   FORMAT(SALES_DATE,'YYYYMM') = @wh_SALES_MONTH " & _
     " ORDER BY " & _
     "   FORMAT(SALES_DATE,'YYYYMM') ASC "
        Dim dtMonth As Date = CDate(row.Cells(colRawSalesDate.Index).Value)
        Dim args As New Dictionary(Of String, Object)
        args.Add("@wh_SALES_MONTH", dtMonth.ToString("yyyyMM"))
        Dim customer_list_data As New List(Of Long)
        Dim customer_id As Long
        Dim product_count As Long = 0

        ma.ExecuteReader(SELECT_DETAIL_SQL, args)
        While ma.Read
            customer_id = CType(ma("CUSTOMER_ID", -1), Long)
            product_count += ma("DETAIL_CNT", 0)
            If (customer_id < 0) OrElse (customer_list_data.Contains(customer_id) = False) Then
                customer_list_data.Add(customer_id)
            End If
        End While

        row.Cells(Me.colDaysCustomerCount.Index).Value = customer_list_data.Count.ToString("N0")
        row.Cells(Me.colDaysProductCount.Index).Value = product_count.ToString("N0")
    End Sub

End Class
