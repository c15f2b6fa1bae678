' Shows sales totals per product or per product group for a chosen period, in a list grid
' (dgvList) and a one-row summary grid (dgvSum). Initialize must run first: it stores the period
' start dates in the radio buttons' Tag, records the group column width and clears the
' Initializing flag. Start, a checked radio button, or leaving a date box then runs ChangeUI,
' which relabels the grids, and SearchAnalyze, which turns the button into a start and end date
' and calls GetProductSales or GetGroupSales. Each of those reads aggregated rows through one
' MDBAssist and looks up master data for every row through a second one, then refills both grids.
' While Initializing is True, both query methods return without touching the grids.
Imports Dsr.DB

Public Class ucAnalyzeProduct

#Region "定数"
    Private Const SUM_HEADER1_TEXT1 As String = "売上商品件数"
    Private Const SUM_HEADER1_TEXT2 As String = "売上商品グループ件数"

    Private Const SUM_HEADER2_TEXT1 As String = "販売数量"
    Private Const SUM_HEADER2_TEXT2 As String = "売上件数"

    Private Const LIST_HEADER1_TEXT1 As String = "商品コード"
    Private Const LIST_HEADER1_TEXT2 As String = "商品ｸﾞﾙｰﾌﾟｺｰﾄﾞ"
#End Region

#Region "構造体"
    ''' <summary>
    ''' One product's master data as read by GetProductInfo. When no master row is found, the
    ''' defaults remain: Id -1 and empty Code and GroupName.
    ''' </summary>
    Private Class ProductInfo
        Private _id As Long = -1
        Private _code As String = ""
        Private _groupName As String = ""

        Public Property Id() As Long
            Get
                Return _id
            End Get
            Set(ByVal Value As Long)
                _id = Value
            End Set
        End Property

        Public Property Code() As String
            Get
                Return _code
            End Get
            Set(ByVal Value As String)
                _code = Value
            End Set
        End Property

        Public Property GroupName() As String
            Get
                Return _groupName
            End Get
            Set(ByVal Value As String)
                _groupName = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One product group's master data as read by GetProductGroupInfo, which overwrites Code and
    ''' Name with "---" before its lookup.
    ''' </summary>
    Private Class ProductGroupInfo
        Private _id As Long = -1
        Private _code As String = ""
        Private _name As String = ""

        Public Property Id() As Long
            Get
                Return _id
            End Get
            Set(ByVal Value As Long)
                _id = Value
            End Set
        End Property

        Public Property Code() As String
            Get
                Return _code
            End Get
            Set(ByVal Value As String)
                _code = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
            End Set
        End Property
    End Class
#End Region

#Region "メンバ変数"
    ''' <summary>
    ''' Width of colListProductGroup captured in Initialize, so ChangeUI can restore it after group
    ''' mode widened the column; it stays 0 until Initialize runs.
    ''' </summary>
    Private ColumnWidth As Integer = 0
    ''' <summary>
    ''' Starts True so no query runs before Initialize; SearchAnalyze also sets it True while it
    ''' resets the date boxes.
    ''' </summary>
    Private _Initializing As Boolean = True
#End Region

#Region "プロパティ"
    Public Property Initializing() As Boolean
        Get
            Return _Initializing
        End Get
        Set(ByVal value As Boolean)
            _Initializing = value
        End Set
    End Property
#End Region

#Region "初期化（終了）処理"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    Private Sub ucAnalyzeProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' コントロールを初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initControls()
        ' Formatting to a date-only string and parsing it back drops the time part, so Tag
        ' comparisons and ranges begin at midnight.
        Dim today As Date = CDate(Now.ToString("yyyy/MM/dd"))
        ' Day 1 of the current month; the month buttons store this, and SearchAnalyze extends it
        ' to the month's last day.
        Dim firstMonth As Date = CDate(Now.ToString("yyyy/MM/01"))

        '今日/昨日/今月/先月の期間を作成し、Tag プロパティに保持する。
        '商品別
        rbProductDay0.Tag = today
        ' Yesterday. Tags hold only the start date; SearchAnalyze derives the end from the
        ' button's name.
        rbProductDay1.Tag = today.AddDays(-1)
        rbProductMonth0.Tag = firstMonth
        rbProductMonth1.Tag = firstMonth.AddMonths(-1)
        '商品グループ別
        rbGroupDay0.Tag = today
        rbGroupDay1.Tag = today.AddDays(-1)
        rbGroupMonth0.Tag = firstMonth
        rbGroupMonth1.Tag = firstMonth.AddMonths(-1)
    End Sub

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Initialize()
        ' Must be captured before any ChangeUI call widens the column, or the stored width would
        ' include the hidden name column.
        ColumnWidth = colListProductGroup.Width
        initControls()
        ' Cleared before any query runs, so the first Start call actually loads data.
        Initializing = False
        DrawHeaderLabel()
    End Sub

    ''' <summary>
    ''' グラデーション色のラベル背景を書く。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DrawHeaderLabel()
        ' The bitmap takes the label's size at this moment; a later resize of the label does not
        ' redraw it.
        Dim bitmap As Bitmap = New Bitmap(lblSumRowHeader.Width, lblSumRowHeader.Height)

        Using gra As Graphics = Graphics.FromImage(bitmap)
            ' Vertical mode runs the gradient from white at the top to light gray at the bottom
            ' across the whole bitmap.
            Using brush As New Drawing2D.LinearGradientBrush(gra.VisibleClipBounds, Color.White, Color.LightGray, Drawing2D.LinearGradientMode.Vertical)
                gra.FillRectangle(brush, gra.VisibleClipBounds)
            End Using
        End Using

        lblSumRowHeader.Image = bitmap
    End Sub

    ''' <summary>
    ''' 分析処理開始
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Start()
        ' Unchecking first guarantees that a CheckedChanged with Checked = True fires even if the
        ' button was already checked, so Start always re-queries.
        rbProductDay0.Checked = False
        rbProductDay0.Checked = True
    End Sub
#End Region

#Region "対象期間ラジオボタン処理"
    ''' <summary>
    ''' 期間ラジオボタンが変更されたら集計処理を実行する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rbRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbProductDay0.CheckedChanged, rbProductDay1.CheckedChanged, rbProductMonth0.CheckedChanged, rbProductMonth1.CheckedChanged, rbGroupDay0.CheckedChanged, rbGroupDay1.CheckedChanged, rbGroupMonth0.CheckedChanged, rbGroupMonth1.CheckedChanged, rbProductDayX.CheckedChanged, rbGroupDayX.CheckedChanged

        ' Every button in the Handles list passes through here, so the cast always succeeds.
        Dim rb As RadioButton = CType(sender, RadioButton)
        ' Both the old and the new button in a group raise CheckedChanged; only the newly checked
        ' one goes on, so each switch queries once.
        If rb.Checked = False Then
            Return
        End If
        '画面の制御
        ChangeUI(rb)
        '集計処理
        SearchAnalyze(rb)
    End Sub

    Private Sub dttRange_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dttProductDayS.Leave, dttProductDayE.Leave, dttGroupDayS.Leave, dttGroupDayE.Leave
        Dim start_date As Date
        Dim end_date As Date
        If rbProductDayX.Checked = True Then
            ' A blank or invalid start falls back to the MinDate setting, leaving the range open
            ' at the bottom.
            start_date = If(dttProductDayS.IsDate, CDate(dttProductDayS.Text), TelreLin.Utility.MySetting.MinDate)
            ' A blank or invalid end becomes Date.MaxValue, so the query runs to the latest sale.
            end_date = If(dttProductDayE.IsDate, CDate(dttProductDayE.Text), Date.MaxValue)

            ' This path calls the query directly, skipping SearchAnalyze, so the typed dates are
            ' kept rather than reset to the last seven days.
            GetProductSales(start_date, end_date)

        ElseIf rbGroupDayX.Checked = True Then
            start_date = If(dttGroupDayS.IsDate, CDate(dttGroupDayS.Text), TelreLin.Utility.MySetting.MinDate)
            end_date = If(dttGroupDayE.IsDate, CDate(dttGroupDayE.Text), Date.MaxValue)

            GetGroupSales(start_date, end_date)
        End If
    End Sub

    ''' <summary>
    ''' 商品別/商品グループ別の変更に伴い、表示項目を制御する
    ''' </summary>
    ''' <param name="rb"></param>
    ''' <remarks></remarks>
    Private Sub ChangeUI(ByVal rb As RadioButton)
        ' The mode comes from the control name only: "Product" names select product columns and
        ' "Group" names select group columns; a name with neither changes nothing.
        If rb.Name.Contains("Product") Then
            '商品別
            colSumDetailCount.HeaderText = SUM_HEADER1_TEXT1
            colSumSalesCount.HeaderText = SUM_HEADER2_TEXT1
            colListSalesCount.HeaderText = SUM_HEADER2_TEXT1

            colListProductCode.HeaderText = LIST_HEADER1_TEXT1
            colListProductName.Visible = True
            ' Restores the width saved in Initialize, undoing the widening done in group mode.
            colListProductGroup.Width = ColumnWidth

        ElseIf rb.Name.Contains("Group") Then
            '商品グループ別
            colSumDetailCount.HeaderText = SUM_HEADER1_TEXT2
            colSumSalesCount.HeaderText = SUM_HEADER2_TEXT2
            colListSalesCount.HeaderText = SUM_HEADER2_TEXT2

            colListProductCode.HeaderText = LIST_HEADER1_TEXT2
            colListProductName.Visible = False
            ' The product name column is hidden in group mode, so the group column takes its width
            ' as well and the grid's total width stays the same.
            colListProductGroup.Width = ColumnWidth + colListProductName.Width

        End If
    End Sub

    ''' <summary>
    ''' 選択された期間を取得し、集計処理を行う。
    ''' </summary>
    ''' <param name="rb"></param>
    ''' <remarks></remarks>
    Private Sub SearchAnalyze(ByVal rb As RadioButton)
        ' All four date boxes are disabled and cleared first; only the pair for a custom-range
        ' button is re-enabled below.
        dttProductDayS.Enabled = False
        dttProductDayE.Enabled = False
        dttGroupDayS.Enabled = False
        dttGroupDayE.Enabled = False
        ' Raised while the boxes are being reset, so any query that runs before it is lowered to
        ' False returns without work.
        Initializing = True
        dttProductDayS.Text = ""
        dttProductDayE.Text = ""
        dttGroupDayS.Text = ""
        dttGroupDayE.Text = ""


        Dim end_date As Date
        Dim start_date As Date
        Dim itemProduct As Boolean = True

        If rb Is rbProductDayX Then
            dttProductDayS.Enabled = True
            ' The custom range defaults to seven days ending today: Now minus 6 days through Now.
            dttProductDayS.Text = Now.AddDays(-6).ToString("yyyy/MM/dd")
            dttProductDayE.Enabled = True
            dttProductDayE.Text = Now.ToString("yyyy/MM/dd")
            ' Parsing the text just written keeps the dates in step with what the boxes show, with
            ' the time of day dropped.
            start_date = CDate(dttProductDayS.Text)
            end_date = CDate(dttProductDayE.Text)
        ElseIf rb Is rbGroupDayX Then
            dttGroupDayS.Enabled = True
            dttGroupDayS.Text = Now.AddDays(-6).ToString("yyyy/MM/dd")
            dttGroupDayE.Enabled = True
            dttGroupDayE.Text = Now.ToString("yyyy/MM/dd")
            start_date = CDate(dttGroupDayS.Text)
            end_date = CDate(dttGroupDayE.Text)
            itemProduct = False
        Else
            ' Only the fixed-period buttons reach here; their Tags were set in initControls.
            Dim criteria As Date = CDate(rb.Tag)
            If rb.Name.Contains("Day") Then
                '昨日/今日の場合、所定の日付を取得する
                start_date = criteria
                ' Start and end are the same day; the query parameters still cover that whole day,
                ' from 00:00:00 to 23:59:59.
                end_date = criteria
            Else
                '今月/先月の場合、所定の月の初日から末日までを範囲としてとる
                start_date = criteria
                ' Example: a Tag on day 1 of a 31-day month gives AddMonths(1), which is day 1 of
                ' the next month, then AddDays(-1), which is day 31.
                end_date = criteria.AddMonths(1).AddDays(-1)
            End If

            '商品別／商品グループ別
            itemProduct = rb.Name.Contains("Product")
        End If

        ' Lowered just before the query so the call below is not skipped by the guard in the query
        ' methods.
        Initializing = False

        '集計処理
        If itemProduct Then
            GetProductSales(start_date, end_date)
        Else
            GetGroupSales(start_date, end_date)
        End If
    End Sub
#End Region

#Region "売上データ取得処理"
    ''' <summary>
    ''' 商品別売上データを集計する
    ''' </summary>
    ''' <param name="sdate"></param>
    ''' <param name="edate"></param>
    ''' <remarks></remarks>
    Private Sub GetProductSales(ByVal sdate As Date, ByVal edate As Date)
        ' Skipped during start-up and while SearchAnalyze resets the controls.
        If Initializing Then Return

        ' One row per product sold in the range. The LEFT JOIN keeps a sale with no detail rows,
        ' so it ends up in a group whose PRODUCT_ID is null. CNT is selected but not shown here.
        Dim sql As String = _
            " SELECT " + _
            "  COUNT(*) AS CNT " + _
            " ,TSD.PRODUCT_ID " + _
            " ,TSD.PRODUCT_NAME " + _
            " ,SUM(TSD.AMOUNT) AS AMOUNT " + _
            " ,SUM(TSD.PRICE) AS PRICE" + _
            " FROM " + _
            "  T_SALES TS " + _
            "  LEFT OUTER JOIN " + _
            "  T_SALES_DETAIL TSD " + _
            "  ON TS.SALES_ID = TSD.SALES_ID" + _
            " WHERE " + _
            "  @wh_SDATE <= TS.SALES_DATE " + _
            "  AND TS.SALES_DATE <= @wh_EDATE " + _
            " GROUP BY " + _
            "  TSD.PRODUCT_ID " + _
            " ,TSD.PRODUCT_NAME  "


        Dim parameters As New Dictionary(Of String, Object)
        ' The start is formatted as midnight and the end as 23:59:59, so both end dates are
        ' inclusive whole days.
        parameters("@wh_SDATE") = sdate.ToString("yyyy/MM/dd 00:00:00")
        parameters("@wh_EDATE") = edate.ToString("yyyy/MM/dd 23:59:59")


        Dim sum_salesCount As Long = 0
        Dim sum_total As Decimal = 0

        Const FORMAT As String = "N0"
        Const FORMAT_CURRENCY As String = "C0"

        Dim values() As Object = Nothing
        ' Emptied before reading, so an empty result leaves an empty list and a summary row of
        ' zeros.
        dgvList.Rows.Clear()

        ' A second MDBAssist handles the per-row master lookup, so the outer reader being looped
        ' over is not reused mid-loop.
        Using ma As New MDBAssist(), ma_product_info As New MDBAssist()
            ma.ExecuteReader(sql, parameters)

            Do While ma.Read()
                '商品の情報を取得する。
                Dim product_id As Long = CLng(ma("PRODUCT_ID", -1))
                Dim product_info As ProductInfo = GetProductInfo(ma_product_info, product_id)

                Dim product_name As String = CStr(ma("PRODUCT_NAME", ""))
                ' AMOUNT, the summed quantity, fills the sales count column, matching the "販売数量"
                ' header set by ChangeUI in product mode.
                Dim sales_count As Long = CLng(ma("AMOUNT", 0))
                Dim total As Long = CLng(ma("PRICE", 0))

                ' A fresh six-element array for each row. The order must match dgvList's columns:
                ' id, code, product name, group name, count, total.
                ReDim values(5)
                values(0) = product_id
                values(1) = product_info.Code
                values(2) = product_name
                values(3) = product_info.GroupName
                values(4) = sales_count.ToString(FORMAT)
                values(5) = total.ToString(FORMAT_CURRENCY)

                sum_salesCount += sales_count
                sum_total += total
                dgvList.Rows.Add(values)
            Loop
        End Using

        ' Sorting by code goes through dgvList_SortCompare, which orders numeric codes by value.
        dgvList.Sort(colListProductCode, System.ComponentModel.ListSortDirection.Ascending)
        dgvList.ClearSelection()

        ' Setting the count to 0 and then 1 throws away the old summary cells and leaves one empty
        ' row to fill.
        dgvSum.RowCount = 0
        dgvSum.RowCount = 1

        Dim row As DataGridViewRow = dgvSum.Rows(0)
        ' The first summary cell is the number of list rows, which is the count of distinct
        ' products or groups, not of sales.
        row.Cells(colSumDetailCount.Index).Value = dgvList.Rows.Count.ToString(FORMAT)
        row.Cells(colSumSalesCount.Index).Value = sum_salesCount.ToString(FORMAT)
        row.Cells(colSumTotal.Index).Value = sum_total.ToString(FORMAT_CURRENCY)
    End Sub

    ''' <summary>
    ''' 商品の情報を取得する。
    ''' </summary>
    ''' <param name="ma"></param>
    ''' <param name="product_id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetProductInfo(ByVal ma As MDBAssist, ByVal product_id As Long) As ProductInfo
        ' If no master row matches, the result keeps its defaults: Id -1 and an empty code.
        Dim result As New ProductInfo

        Dim sql As String = _
            " SELECT " + _
            "  MP.PRODUCT_ID " + _
            " ,MP.PRODUCT_CODE " + _
            " ,MPG.GROUP_NAME " + _
            " ,MP.ENABLED" + _
            " FROM " + _
            "  M_PRODUCT MP " + _
            "  LEFT OUTER JOIN " + _
            "  M_PRODUCT_GROUP MPG " + _
            "  ON MP.PRODUCT_GROUP_ID = MPG.GROUP_ID" + _
            " WHERE " + _
            "  MP.PRODUCT_ID = @wh_ID  "

        Dim parameters As New Dictionary(Of String, Object)
        parameters("@wh_ID") = product_id

        ma.ExecuteReader(sql, parameters)

        ' PRODUCT_ID comes from the WHERE clause, so at most one master row is expected; only the
        ' first row is read.
        If ma.Read() Then
            Dim enabled As Integer = CInt(ma("ENABLED", 0))

            result.Id = CLng(ma("PRODUCT_ID", -1))
            ' A product whose ENABLED is not 1 shows "---" as its code, while its sales still
            ' count toward the totals.
            If enabled = 1 Then
                result.Code = CStr(ma("PRODUCT_CODE", ""))
            Else
                result.Code = "---"
            End If
            ' "---" is passed as the fallback for GROUP_NAME, which the LEFT JOIN leaves null when
            ' the product has no group.
            result.GroupName = CStr(ma("GROUP_NAME", "---"))
        End If

        Return result
    End Function

    ''' <summary>
    ''' 商品グループ別売上データを集計する。
    ''' </summary>
    ''' <param name="sdate"></param>
    ''' <param name="edate"></param>
    ''' <remarks></remarks>
    Private Sub GetGroupSales(ByVal sdate As Date, ByVal edate As Date)
        ' Same guard as GetProductSales.
        If Initializing Then Return

        ' The outer query groups the per-product subquery by each product's group. Products
        ' missing from M_PRODUCT join to a null group id and so share one output row.
        Dim sql As String = _
            " SELECT " + _
            "  TP.PRODUCT_GROUP_ID " + _
            " ,SUM(TBL.CNT) AS CNT " + _
            " ,SUM(TBL.PRICE) AS PRICE" + _
            " FROM " + _
            "  ({0}) TBL " + _
            "  LEFT OUTER JOIN " + _
            "  M_PRODUCT TP " + _
            "  ON TBL.PRODUCT_ID = TP.PRODUCT_ID" + _
            " GROUP BY " + _
            "  TP.PRODUCT_GROUP_ID  "

        ' The same per-product aggregate as GetProductSales, but without PRODUCT_NAME, so each
        ' product yields exactly one row before the regrouping.
        Dim child_sql As String = _
            " SELECT " + _
            "  COUNT(*) AS CNT " + _
            " ,TSD.PRODUCT_ID " + _
            " ,SUM(TSD.AMOUNT) AS AMOUNT " + _
            " ,SUM(TSD.PRICE) AS PRICE" + _
            " FROM " + _
            "  T_SALES TS " + _
            "  LEFT OUTER JOIN " + _
            "  T_SALES_DETAIL TSD " + _
            "  ON TS.SALES_ID = TSD.SALES_ID" + _
            " WHERE " + _
            "  @wh_SDATE <= SALES_DATE " + _
            "  AND SALES_DATE <= @wh_EDATE " + _
            " GROUP BY " + _
            "  PRODUCT_ID  "

        ' Puts the subquery in place of {0}; the date parameters inside it are still bound through
        ' the dictionary below.
        sql = String.Format(sql, child_sql)

        Dim parameters As New Dictionary(Of String, Object)
        parameters("@wh_SDATE") = sdate.ToString("yyyy/MM/dd 00:00:00")
        parameters("@wh_EDATE") = edate.ToString("yyyy/MM/dd 23:59:59")


        Dim sum_salesCount As Long = 0
        Dim sum_total As Decimal = 0

        Const FORMAT As String = "N0"
        Const FORMAT_CURRENCY As String = "C0"

        Dim values() As Object = Nothing
        dgvList.Rows.Clear()

        Using ma As New MDBAssist(), ma_product_group_info As New MDBAssist()
            ma.ExecuteReader(sql, parameters)

            Do While ma.Read()
                Dim product_group_id As Long = CLng(ma("PRODUCT_GROUP_ID", -1))
                Dim product_group_info As ProductGroupInfo = GetProductGroupInfo(ma_product_group_info, product_group_id)

                ' In group mode the count is the summed number of detail rows (CNT), not the
                ' quantity, matching the "売上件数" header set by ChangeUI.
                Dim sales_count As Long = CLng(ma("CNT", 0))
                Dim total As Long = CLng(ma("PRICE", 0))

                ReDim values(5)
                values(0) = product_group_id
                values(1) = product_group_info.Code
                ' The product name column is hidden in group mode, but the array still needs six
                ' entries to line up with the columns.
                values(2) = ""
                values(3) = product_group_info.Name
                values(4) = sales_count.ToString(FORMAT)
                values(5) = total.ToString(FORMAT_CURRENCY)

                sum_salesCount += sales_count
                sum_total += total
                dgvList.Rows.Add(values)
            Loop
        End Using

        dgvList.Sort(colListProductCode, System.ComponentModel.ListSortDirection.Ascending)
        dgvList.ClearSelection()

        dgvSum.RowCount = 0
        dgvSum.RowCount = 1

        Dim row As DataGridViewRow = dgvSum.Rows(0)
        row.Cells(colSumDetailCount.Index).Value = dgvList.Rows.Count.ToString(FORMAT)
        row.Cells(colSumSalesCount.Index).Value = sum_salesCount.ToString(FORMAT)
        row.Cells(colSumTotal.Index).Value = sum_total.ToString(FORMAT_CURRENCY)
    End Sub

    ''' <summary>
    ''' 商品グループの情報を取得する。
    ''' </summary>
    ''' <param name="ma"></param>
    ''' <param name="product_group_id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetProductGroupInfo(ByVal ma As MDBAssist, ByVal product_group_id As Long) As ProductGroupInfo
        Dim result As New ProductGroupInfo

        Dim sql As String = _
            " SELECT " + _
            "  GROUP_ID " + _
            " ,GROUP_CODE " + _
            " ,GROUP_NAME " + _
            " ,ENABLED" + _
            " FROM " + _
            "  M_PRODUCT_GROUP" + _
            " WHERE " + _
            "  GROUP_ID = @wh_ID  "

        Dim parameters As New Dictionary(Of String, Object)
        parameters("@wh_ID") = product_group_id

        ma.ExecuteReader(sql, parameters)

        ' Preset so that a group id with no master row, such as the fallback -1, shows "---" for
        ' both code and name.
        result.Code = "---"
        result.Name = "---"

        If ma.Read() Then
            Dim enabled As Integer = CInt(ma("ENABLED", 0))

            result.Id = CLng(ma("GROUP_ID", -1))
            ' A disabled group keeps its name but shows "---" as its code.
            If enabled = 1 Then
                result.Code = CStr(ma("GROUP_CODE", "---"))
            Else
                result.Code = "---"
            End If
            result.Name = CStr(ma("GROUP_NAME", "---"))
        End If

        Return result
    End Function

#End Region

    ''' <summary>
    ''' Only the code column is handled here; for any other column e.Handled stays False and the
    ''' grid sorts as usual.
    ''' </summary>
    Private Sub dgvList_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvList.SortCompare

        '商品コードカラムの場合、数値のみだとサイズによるソート、数値以外だとテキストによるソートを行う。
        If e.Column Is colListProductCode Then
            ' Example: "9" and "10" compare as 9 < 10, so "9" comes first, whereas a text sort
            ' would put "10" first.
            If IsNumeric(e.CellValue1) AndAlso IsNumeric(e.CellValue2) Then
                'compare numerically
                If CDec(e.CellValue1) < CDec(e.CellValue2) Then
                    e.SortResult = -1
                ElseIf CDec(e.CellValue1) > CDec(e.CellValue2) Then
                    e.SortResult = 1
                ElseIf CDec(e.CellValue1) = CDec(e.CellValue2) Then
                    e.SortResult = 0
                End If
                e.Handled = True
            ElseIf Not IsNumeric(e.CellValue1) AndAlso Not IsNumeric(e.CellValue2) Then
                'do not compare numerically
            ElseIf IsNumeric(e.CellValue1) Then
                ' A numeric code sorts before a non-numeric one, so "---" codes fall to the end
                ' when sorting ascending.
                e.SortResult = -1
                e.Handled = True
            ElseIf IsNumeric(e.CellValue2) Then
                e.SortResult = 1
                e.Handled = True
            End If
        End If
    End Sub
End Class
