''' <summary>
''' Shows, for each sales person ID found in T_SALES, the sale count and summed TOTAL over a chosen
''' date range, with a one-row grand total grid below. The radio buttons carry their start dates in
''' Tag, set by initControls. Checking a radio button goes through SearchAnalyze, which works out
''' the range and then calls GetTantouSales. Leaving either range date box calls GetTantouSales
''' directly. The Initializing flag blocks queries until Initialize has run and while SearchAnalyze
''' rewrites the date boxes, so callers should call Initialize before Start.
''' </summary>
Public Class ucAnalyzeTantou
#Region "View model"
    ''' <summary>
    ''' Holds the display code and name looked up from M_TANTOU for one grid row.
    ''' </summary>
    Private Class TantouInfo
        Private _id As Long = -1
        Private _code As String = ""
        Private _name As String = ""
        Public Property Id() As Long
            Get
                Return Me._id
            End Get
            Set(ByVal value As Long)
                Me._id = value
            End Set
        End Property
        Public Property Name() As String
            Get
                Return Me._name
            End Get
            Set(ByVal value As String)
                Me._name = value
            End Set
        End Property
        Public Property Code() As String
            Get
                Return Me._code
            End Get
            Set(ByVal value As String)
                Me._code = value
            End Set
        End Property
    End Class
#End Region

#Region "Constructor and control events"
    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub ucAnalyzeTantou_Load( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
    Handles MyBase.Load

    End Sub

#End Region

#Region "Initialize"
    Private Sub initControls()

        ' Formatting and parsing again drops the time of day, so today is midnight of the current
        ' day and tMonth is midnight on day 1 of the current month.
        Dim today As Date = CDate(Now.ToString("yyyy/MM/dd"))
        Dim tMonth As Date = CDate(Now.ToString("yyyy/MM/01"))

        ' SearchAnalyze reads each Tag as the start of its range. rbDayX gets no Tag because its
        ' range is built from the date boxes instead.
        With rbDay0
            .Tag = today
        End With

        With rbDay1
            .Tag = today.AddDays(-1)
        End With

        With rbMonth0
            .Tag = tMonth
        End With

        With rbMonth1
            .Tag = tMonth.AddMonths(-1)
        End With
    End Sub

    ' 初期化：コントロール
    Public Sub Initialize()
        Me.initControls()

        Me.DrawHeaderLabel()

        ' Cleared last, so GetTantouSales can only query once the Tags exist.
        Me.Initializing = False

    End Sub

    Public Sub Start()
        ' Setting False first makes CheckedChanged fire even if rbDay0 is already checked, which
        ' forces the first query.
        Me.rbDay0.Checked = False
        Me.rbDay0.Checked = True

    End Sub

    ''' <summary>
    ''' While True, GetTantouSales returns without querying. It starts True so nothing runs before
    ''' Initialize.
    ''' </summary>
    Private Initializing As Boolean = True

    Private Sub DrawHeaderLabel()
        'ユーザーコントロールのヘッダーがグラデーションで描画されていたので、Labelのimageプロパティを利用して書いてしまう
        Dim bmp As Bitmap = New Bitmap(Me.lblSumRowHeader.Width, Me.lblSumRowHeader.Height)
        ' The bitmap is sized to the label as it is at this moment, so a later resize of the label
        ' does not redraw the gradient.
        Using g As Graphics = Graphics.FromImage(bmp)
            Using brush As System.Drawing.Drawing2D.LinearGradientBrush = _
                New System.Drawing.Drawing2D.LinearGradientBrush( _
                            g.VisibleClipBounds, _
                            Color.White, _
                            Color.LightGray, _
                            Drawing2D.LinearGradientMode.Vertical)

                g.FillRectangle(brush, g.VisibleClipBounds)

            End Using
        End Using

        Me.lblSumRowHeader.Image = bmp

    End Sub
#End Region

    Private Sub rbDay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDay0.CheckedChanged, rbDay1.CheckedChanged, rbMonth0.CheckedChanged, rbMonth1.CheckedChanged, rbDayX.CheckedChanged
        ' One handler serves all five buttons. The event from the button being unchecked is
        ' ignored, so each switch in selection runs one query.
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked = False Then
            Exit Sub
        End If

        SearchAnalyze(rb)
    End Sub

    Private Sub dttRange_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dttTantouDayS.Leave, dttTantouDayE.Leave
        Dim dtS As Date
        Dim dtE As Date

        ' A blank or invalid start falls back to Utility.MySetting.MinDate, and an invalid end
        ' falls back to Date.MaxValue, which leaves that side of the range open.
        dtS = If(dttTantouDayS.IsDate, CDate(dttTantouDayS.Text), Utility.MySetting.MinDate)
        dtE = If(dttTantouDayE.IsDate, CDate(dttTantouDayE.Text), Date.MaxValue)

        GetTantouSales(dtS, dtE)

    End Sub

    ''' <summary>指定日付期間内に売上のあった売上入力者の一覧とその売上を表示する</summary>
    ''' <remarks></remarks>
    Private Sub SearchAnalyze(ByVal rb As RadioButton)
        Me.dttTantouDayS.Enabled = False
        Me.dttTantouDayE.Enabled = False    '日付範囲入力は無効（範囲指定時のみON）

        '日付範囲入力で無ければ入力クリア
        Me.Initializing = True
        Me.dttTantouDayS.Text = ""
        Me.dttTantouDayE.Text = ""

        Dim eDate As Date
        Dim rb_flag As Boolean = True
        Dim sDate As Date

        If rb Is rbDayX Then
            Me.dttTantouDayS.Enabled = True
            ' Covers seven days including today: from Now minus 6 days through Now.
            Me.dttTantouDayS.Text = Now.AddDays(-6).ToString("yyyy/MM/dd")
            Me.dttTantouDayE.Enabled = True
            Me.dttTantouDayE.Text = Now.ToString("yyyy/MM/dd")

            sDate = CDate(Me.dttTantouDayS.Text)
            eDate = CDate(Me.dttTantouDayE.Text)

        Else
            Dim d As Date = CDate(rb.Tag)
            ' A name containing "Day" gives a single-day range. Otherwise the range is a whole
            ' month: a Tag of day 1 gives 1 + 1 month − 1 day, which is the last day of that
            ' month.
            If rb.Name.Contains("Day") Then
                sDate = d
                eDate = d
            Else
                sDate = d
                eDate = d.AddMonths(1).AddDays(-1)
            End If
            rb_flag = rb.Name.Contains("Customer") '顧客に対する解析である。と言う意味。
        End If

        Me.Initializing = False

        Call Me.GetTantouSales(sDate, eDate)

    End Sub

    Private Sub GetTantouSales( _
                ByVal sdate As Date, _
                ByVal edate As Date _
                )

        ' Skips the query while Initializing is True, which is the case before Initialize and
        ' during the date box rewrite in SearchAnalyze.
        If Me.Initializing = True Then Exit Sub
        '
        ' 集計対象の選択時に呼ばれる
        '

        Dim sql As String
        ' Grouped by TANTOU_ID, so only people with at least one sale in the range get a row.
        sql = " SELECT " _
            & "  COUNT(*) AS CNT" _
            & "  ,TANTOU_ID" _
            & "  ,SUM(TOTAL) AS TOTAL" _
            & " FROM " _
            & "  T_SALES" _
            & " WHERE " _
            & "  @wh_SDATE <= SALES_DATE " _
            & "  AND SALES_DATE <= @wh_EDATE" _
            & " GROUP BY " _
            & "  TANTOU_ID " _
            & ""

        Dim param As New Dictionary(Of String, Object)

        ' The bounds cover whole days, from 00:00:00 on the start day to 23:59:59 on the end day,
        ' so a single-day range matches every time on that day.
        param("@wh_SDATE") = sdate.ToString("yyyy/MM/dd 00:00:00")
        param("@wh_EDATE") = edate.ToString("yyyy/MM/dd 23:59:59")

        Dim n_cnt As Long = 0
        Dim n_total As Decimal = 0
        Dim flist() As Object = Nothing

        Me.dgvList.Rows.Clear()

        ' A second MDBAssist, mas, is handed to GetTantouInfo for the per-row lookups, so the
        ' aggregate query stays on ma alone.
        Using ma As Fensavex.DB.MDBAssist = New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)
            Using mas As Fensavex.DB.MDBAssist = New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnly)
                '
                ' 指定期間の売上データよりﾕｰｻﾞｰIDごと
                ' そのユーザの売上件数/売上金額取得
                '
                ma.ExecuteReader(sql, param)

                Do While ma.Read()
                    '
                    ' T_SALESから該当のMTANTOUレコード取得
                    '
                    ' ID指定
                    Dim tantou_id As Long = ma("TANTOU_ID", -1)
                    '
                    '上記を用いて、相手の情報を取得する
                    Dim tantou As TantouInfo = Me.GetTantouInfo(mas, tantou_id)
                    '
                    ' 総数用
                    Dim n_ids As Integer
                    Dim n_total_typed As Long

                    ' 件数は数値
                    n_ids = ma("CNT", 0)
                    ' 売上データ内のトータルは小数点無
                    n_total_typed = ma("TOTAL", 0)

                    ' Six cells match the grid columns. The last two are left empty.
                    flist = New Object(5) { _
                            tantou.Code, _
                            tantou.Name, _
                            n_ids.ToString("N0"), _
                            n_total_typed.ToString("C0"), _
                            Nothing, _
                            Nothing _
                            }

                    ' Running totals feed the summary row after the loop.
                    n_cnt += n_ids
                    n_total += n_total_typed

                    Me.dgvList.Rows.Add(flist)

                Loop
            End Using
        End Using

        ' Sorting by code raises dgvList_SortCompare, which orders numeric codes by value.
        Me.dgvList.Sort(Me.colListTantouCode, System.ComponentModel.ListSortDirection.Ascending)
        Me.dgvList.ClearSelection()

        'テーブルに総額行も追加
        Me.dgvSum.RowCount = 0
        ' Setting the row count to 0 and then 1 leaves exactly one summary row.
        Me.dgvSum.RowCount = 1
        With Me.dgvSum.Rows(0)
            ' The detail count is the number of person rows, not the number of sales.
            .Cells(Me.colSumDetailCount.Index).Value = Me.dgvList.Rows.Count.ToString("N0")
            .Cells(Me.colSumSalesCount.Index).Value = n_cnt.ToString("N0")
            .Cells(Me.colSumTotal.Index).Value = n_total.ToString("C0")
        End With

    End Sub

    ''' <summary>テーブルのID列値から替わりにテーブルの値を返す</summary>
    Private Function GetTantouInfo( _
                    ByVal ma As Fensavex.DB.MDBAssist, _
                    ByVal id As Long _
                    ) As TantouInfo

        Dim sql As String
        Dim info As New TantouInfo

        ' The ID is a Long, so only digits (and a sign) end up in the SQL text.
        sql = " SELECT " _
            & "  *" _
            & " FROM " _
            & "  M_TANTOU" _
            & " WHERE " _
            & "  TANTOU_ID = " & id.ToString _
            & "  "

        ma.ExecuteReader(sql)

        ' Only the first matching row is used. An ID with no master row shows "---" for both code
        ' and name.
        If ma.Read Then
            info.Code = ma("TANTOU_CODE", "")
            info.Name = ma("TANTOU_NAME", "")
        Else
            info.Code = "---"
            info.Name = "---"
        End If

        Return info

    End Function

    ''' <summary>コード列の数値ソートに対応</summary>
    Private Sub dgvList_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvList.SortCompare
        If e.Column Is Me.colListTantouCode Then
            ' Both numeric: they are compared as decimals, so "9" sorts before "10", whereas as
            ' text "10" would come first.
            If IsNumeric(e.CellValue1) AndAlso IsNumeric(e.CellValue2) Then
                If CDec(e.CellValue1) < CDec(e.CellValue2) Then
                    e.SortResult = -1
                ElseIf CDec(e.CellValue1) > CDec(e.CellValue2) Then
                    e.SortResult = 1
                ElseIf CDec(e.CellValue1) = CDec(e.CellValue2) Then
                    e.SortResult = 0
                End If
                e.Handled = True
            ElseIf IsNumeric(e.CellValue1) OrElse IsNumeric(e.CellValue2) Then
                If IsNumeric(e.CellValue1) Then
                    e.SortResult = -1
                    e.Handled = True
                ElseIf IsNumeric(e.CellValue2) Then
                    e.SortResult = 1
                    e.Handled = True
                End If
            End If
        End If
    End Sub

End Class
