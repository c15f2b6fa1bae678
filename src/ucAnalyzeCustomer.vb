''' <summary>
''' A user control that totals sales over a chosen period, either per customer or per group (named
''' by SpecialItem.Master1), and shows the totals in dgvList with a one-row grand total in dgvSum.
''' Initialize must run before Start: it saves the group column width, stores each range button's
''' start date in its Tag, draws the summary header, and clears Initializing so that queries can
''' run. Checking a range button calls ChangeUI and then SearchAnalyze, which works out the date
''' range and calls GetCustomerSales or GetGroupSales. Those methods query T_SALES, look up code and
''' name details row by row, fill and sort the list, and write the totals. Leaving a date box reruns
''' the query with the typed range while a custom-range button is checked.
''' </summary>
Public Class ucAnalyzeCustomer
#Region "プロパティ"
    ''' <summary>
    ''' Starts True, so GetCustomerSales and GetGroupSales return without querying until Initialize
    ''' clears it. SearchAnalyze also holds it True while it resets the date boxes.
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
    ''' <summary>
    ''' Holds the designer width of colListGroupName, saved by Initialize. ChangeUI restores this
    ''' width in customer mode and adds the name column's width to it in group mode.
    ''' </summary>
    Private ColumnWidth As Integer = 0
    Private _propertyName As String = "顧客"
    ''' <summary>
    ''' Setting this relabels the customer-wording label and columns straight away. For example,
    ''' "取引先" gives Label1 "取引先別：" and colSumDetailCount "取引先数". SUM_HEADER1_TEXT1 and
    ''' LIST_HEADER1_TEXT1 read this value on the next ChangeUI.
    ''' </summary>
    Public Property PropertyName() As String
        Get
            Return _propertyName
        End Get
        Set(ByVal value As String)
            Me._propertyName = value
            Me.Label1.Text = value & "別："
            Me.lblSpecialMaster1.Text = value & SpecialItem.Master1 & "別："
            Me.colSumDetailCount.HeaderText = value & "数"
            Me.colListCustomerCode.HeaderText = value & "コード"
            Me.colListCustomerName.HeaderText = value & "名"
        End Set
    End Property
#End Region

#Region "初期化"
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

#End Region

#Region "ロード"

    ''' <summary>
    ''' SpecialItem.Reload runs before Master1 is read, so the group label and the group column
    ''' header use the reloaded value.
    ''' </summary>
    Private Sub ucAnalyzeCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode Then
            Return
        End If

        SpecialItem.Reload()

        Me.lblSpecialMaster1.Text = SpecialItem.Master1 & "別："
        Me.colListGroupName.HeaderText = SpecialItem.Master1 & ""
    End Sub

#End Region

#Region "初期化"
    Private Sub initControls()
        ' Formatting Now to a string and converting it back to Date drops the time of day. At
        ' 10:30 on the 15th, today is the 15th at midnight and firstDayOfMonth is the 1st of the
        ' same month.
        Dim today As Date = Now.ToString("yyyy/MM/dd")
        ' 今月の始まり
        Dim firstDayOfMonth As Date = Now.ToString("yyyy/MM/01")

        ' These Tags are the start dates that SearchAnalyze reads: Day buttons use the Tag as a
        ' single day, Month buttons as the first day of a whole month. The DayX buttons get no Tag
        ' because their range comes from the date boxes.
        Me.rbCustomerDay0.Tag = today
        Me.rbCustomerDay1.Tag = today.AddDays(-1)
        Me.rbCustomerMonth0.Tag = firstDayOfMonth
        Me.rbCustomerMonth1.Tag = firstDayOfMonth.AddMonths(-1)

        Me.rbGroupDay0.Tag = today
        Me.rbGroupDay1.Tag = today.AddDays(-1)
        Me.rbGroupMonth0.Tag = firstDayOfMonth
        Me.rbGroupMonth1.Tag = firstDayOfMonth.AddMonths(-1)
    End Sub
#End Region

    ''' <summary>
    ''' The width must be saved before any ChangeUI call widens the column. Clearing Initializing
    ''' last means no query runs until everything is set up.
    ''' </summary>
    Public Sub Initialize()
        Me.ColumnWidth = Me.colListGroupName.Width
        initControls()
        DrawHeaderLabel()
        Me.Initializing = False
    End Sub

#Region "ヘッダーラベルの描画"
    ''' <summary>
    ''' The bitmap is sized to lblSumRowHeader and filled top to bottom from white to light gray. It
    ''' is not inside a Using block because the label keeps showing it after this method returns.
    ''' </summary>
    Private Sub DrawHeaderLabel()
        ' 白→銀　といった、ビットマップの描画方法がわからないので
        ' とりあえずビットマップを作って描画→そのビットマップを各ラベルコントロールに設定することにする
        Dim bmp As New Bitmap(Me.lblSumRowHeader.Width, Me.lblSumRowHeader.Height)
        ' On a new bitmap, VisibleClipBounds is the whole image, so the gradient covers every
        ' pixel.
        Using g As Graphics = Graphics.FromImage(bmp)
            Using linBrush As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                    g.VisibleClipBounds, Color.White, Color.LightGray, System.Drawing.Drawing2D.LinearGradientMode.Vertical)

                g.FillRectangle(linBrush, g.VisibleClipBounds)
            End Using
        End Using
        Me.lblSumRowHeader.Image = bmp

    End Sub
#End Region

    ''' <summary>
    ''' Setting Checked to False and then True makes CheckedChanged end on a checked state even when
    ''' rbCustomerDay0 was already checked. That runs the first search, for customers and today.
    ''' </summary>
    Public Sub Start()
        Me.rbCustomerDay0.Checked = False
        Me.rbCustomerDay0.Checked = True
    End Sub

#Region "範囲指定radiobutton、外枠の活性非活性、日付を空にする"

    ''' <summary>
    ''' One handler serves all ten range buttons. Switching buttons also raises CheckedChanged on
    ''' the button being unchecked, so the early return lets only the newly checked button redraw
    ''' and search.
    ''' </summary>
    Private Sub rbRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCustomerDay0.CheckedChanged, rbCustomerDay1.CheckedChanged, rbCustomerDayX.CheckedChanged, rbCustomerMonth0.CheckedChanged, rbCustomerMonth1.CheckedChanged, rbGroupDay0.CheckedChanged, rbGroupDay1.CheckedChanged, rbGroupDayX.CheckedChanged, rbGroupMonth0.CheckedChanged, rbGroupMonth1.CheckedChanged
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked = False Then
            Return
        End If

        ' UI整形
        ChangeUI(rb)

        ' 検索
        SearchAnalyze(rb)
    End Sub

#End Region

#Region "日付欄のフォーカス喪失 => 検索"
    ''' <summary>
    ''' The dttProduct boxes belong to the customer range and the dttGroup boxes to the group range.
    ''' A blank or invalid start falls back to Utility.MySetting.MinDate, and an invalid end to
    ''' DateTime.MaxValue, so that bound is left open.
    ''' </summary>
    Private Sub dttRange_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dttProductDayE.Leave, dttProductDayS.Leave, dttGroupDayE.Leave, dttGroupDayS.Leave
        Dim start As DateTime
        Dim last As Date

        If Me.rbCustomerDayX.Checked Then
            ' 顧客ごとの範囲日付指定で何か変更

            start = If(Me.dttProductDayS.IsDate(), CDate(Me.dttProductDayS.Text), Utility.MySetting.MinDate)
            last = If(Me.dttProductDayE.IsDate(), CDate(Me.dttProductDayE.Text), DateTime.MaxValue)

            ' 検索
            GetCustomerSales(start, last)
        ElseIf Me.rbGroupDayX.Checked Then
            ' マスターごとの範囲日付指定で何か変更

            start = If(Me.dttGroupDayS.IsDate(), CDate(Me.dttGroupDayS.Text), Utility.MySetting.MinDate)
            last = If(Me.dttGroupDayE.IsDate(), CDate(Me.dttGroupDayE.Text), DateTime.MaxValue)

            ' 検索
            GetGroupSales(start, last)
        End If
    End Sub
#End Region

#Region "文字類整形、表示列設定"
    ''' <summary>
    ''' The TEXT1 headers are for customer mode and the TEXT2 headers for group mode. They are
    ''' computed on each read, so later changes to PropertyName or Master1 show up.
    ''' </summary>
    Private ReadOnly Property SUM_HEADER1_TEXT1() As String
        Get
            Return Me.PropertyName & "数"
        End Get
    End Property

    Private Const SUM_HEADER2_TEXT1 As String = "売上件数"

    Private ReadOnly Property SUM_HEADER1_TEXT2() As String
        Get
            Return SpecialItem.Master1 & "数"
        End Get
    End Property

    Private Const SUM_HEADER2_TEXT2 As String = "売上件数"

    Private ReadOnly Property LIST_HEADER1_TEXT1() As String
        Get
            Return Me.PropertyName & "コード"
        End Get
    End Property

    Private ReadOnly Property LIST_HEADER1_TEXT2() As String
        Get
            Return SpecialItem.Master1 & "コード"
        End Get
    End Property

    ''' <summary>
    ''' データグリッドの見出しを変更
    ''' </summary>
    ''' <param name="rb"></param>
    ''' <remarks></remarks>
    Private Sub ChangeUI(ByVal rb As RadioButton)
        ' The mode is chosen by a substring of the button's name. In group mode the name column is
        ' hidden and its width is added to the group column: a saved width of 120 and a name width
        ' of 150 give 270, so the grid keeps its total width.
        If rb.Name.Contains("Customer") Then
            Me.colSumDetailCount.HeaderText = Me.SUM_HEADER1_TEXT1
            Me.colSumSalesCount.HeaderText = Me.SUM_HEADER2_TEXT1
            Me.colListSalesCount.HeaderText = Me.SUM_HEADER2_TEXT1

            Me.colListCustomerCode.HeaderText = Me.LIST_HEADER1_TEXT1
            Me.colListCustomerName.Visible = True

            Me.colListGroupName.Width = Me.ColumnWidth

        ElseIf rb.Name.Contains("Group") Then

            Me.colSumDetailCount.HeaderText = Me.SUM_HEADER1_TEXT2
            Me.colSumSalesCount.HeaderText = Me.SUM_HEADER2_TEXT2
            Me.colListSalesCount.HeaderText = Me.SUM_HEADER2_TEXT2

            Me.colListCustomerCode.HeaderText = Me.LIST_HEADER1_TEXT2
            Me.colListCustomerName.Visible = False

            Me.colListGroupName.Width = Me.ColumnWidth + Me.colListCustomerName.Width

        End If
    End Sub
#End Region

#Region "データの準備"
    ''' <summary>
    ''' All four date boxes are disabled and cleared first; only the pair for a custom-range button
    ''' is turned back on. Initializing is cleared just before the query call at the end.
    ''' </summary>
    Private Sub SearchAnalyze(ByVal rb As RadioButton)

        ' 入力欄の資格を無効化
        Me.dttProductDayS.Enabled = False
        Me.dttProductDayE.Enabled = False
        Me.dttGroupDayS.Enabled = False
        Me.dttGroupDayE.Enabled = False
        Me.Initializing = True

        Me.dttProductDayS.Text = ""
        Me.dttProductDayE.Text = ""
        Me.dttGroupDayS.Text = ""
        Me.dttGroupDayE.Text = ""

        Dim edate As Date
        Dim iscustomer As Boolean = True
        Dim sdate As Date
        ' The custom range defaults to seven days, counting both ends: six days before today
        ' through today. Converting the box text to Date gives midnight for both ends, and the SQL
        ' adds the times of day.
        If rb Is Me.rbCustomerDayX Then
            ' 顧客でユーザー範囲指定
            Me.dttProductDayS.Enabled = True
            Me.dttProductDayS.Text = Now.AddDays(-6).ToString("yyyy/MM/dd")
            Me.dttProductDayE.Enabled = True
            Me.dttProductDayE.Text = Now.ToString("yyyy/MM/dd")
            sdate = Me.dttProductDayS.Text
            edate = Me.dttProductDayE.Text
        ElseIf rb Is Me.rbGroupDayX Then
            ' マスタでユーザー範囲指定
            Me.dttGroupDayS.Enabled = True
            Me.dttGroupDayS.Text = Now.AddDays(-6).ToString("yyyy/MM/dd")
            Me.dttGroupDayE.Enabled = True
            Me.dttGroupDayE.Text = Now.ToString("yyyy/MM/dd")
            sdate = Me.dttGroupDayS.Text
            edate = Me.dttGroupDayE.Text

            iscustomer = False
        Else
            ' RadioボタンTagから値取得
            Dim tagDate As Date = rb.Tag
            If rb.Name.Contains("Day") Then
                sdate = tagDate
                edate = tagDate
            Else
                sdate = tagDate
                edate = tagDate.AddMonths(1).AddDays(-1)
            End If

            ' Fixed-range buttons choose customer or group mode by their names, as ChangeUI does.
            iscustomer = rb.Name.Contains("Customer")
        End If
        Me.Initializing = False
        If iscustomer Then
            GetCustomerSales(sdate, edate)
        Else
            GetGroupSales(sdate, edate)
        End If

    End Sub
#End Region

#Region "売上 => グリッド"

#Region "顧客ごと"
    ''' <summary>
    ''' Holds one row's details from GetCustomerInfo. The defaults are -1 and empty strings until a
    ''' lookup fills them.
    ''' </summary>
    Private Class CustomerInfo
        Public Sub New()

        End Sub
        Private _id As Int64 = -1
        Public Property Id() As Int64
            Get
                Return Me._id
            End Get
            Set(ByVal value As Int64)
                Me._id = value
            End Set
        End Property
        Private _code As String = ""
        Public Property Code() As String
            Get
                Return Me._code
            End Get
            Set(ByVal value As String)
                Me._code = value
            End Set
        End Property
        Private _name As String = ""
        Public Property Name() As String
            Get
                Return Me._name
            End Get
            Set(ByVal value As String)
                Me._name = value
            End Set
        End Property
        Private _groupName As String = ""
        Public Property GroupName() As String
            Get
                Return Me._groupName
            End Get
            Set(ByVal value As String)
                Me._groupName = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Groups T_SALES by customer over whole days, from 00:00:00 on sdate to 23:59:59 on edate. The
    ''' dates go into the SQL as #-delimited date literals. This method does nothing while
    ''' Initializing is True.
    ''' </summary>
    Private Sub GetCustomerSales(ByVal sdate As Date, ByVal edate As Date)
        If Me.Initializing Then
            Return
        End If

        Dim sql As String = _
        " SELECT " & _
        "  COUNT(*) AS CNT " & _
        " ,CUSTOMER_ID " & _
        " ,CUSTOMER_NAME " & _
        " ,SUM(TOTAL) AS TOTAL " & _
        "FROM " & _
        "  T_SALES " & _
        "WHERE " & _
        "  #{0:yyyy/MM/dd} 00:00:00# <= SALES_DATE " & _
        "  AND SALES_DATE <= #{1:yyyy/MM/dd} 23:59:59# " & _
        "GROUP BY " & _
        "  CUSTOMER_ID " & _
        " ,CUSTOMER_NAME "

        sql = String.Format(sql, sdate, edate)
        Dim totalSumCount As Long = 0
        Dim totalSum As Decimal = 0
        Dim row As Object() = Nothing
        ' The list is emptied before it is filled, so switching modes or ranges never mixes rows.
        Me.dgvList.Rows.Clear()
        Using ma As New Dsr.DB.MDBAssist(CType(32, Dsr.DB.MDBAssist.OpenMode))
            Using ma2 As New Dsr.DB.MDBAssist(CType(32, Dsr.DB.MDBAssist.OpenMode))
                ma.ExecuteReader(sql)

                Do While ma.Read
                    ' GetCustomerInfo runs its own ExecuteReader on ma2 for each row, leaving the
                    ' outer query on ma to keep reading.
                    Dim id As Int64 = ma("CUSTOMER_ID", -1)

                    Dim cus As CustomerInfo = GetCustomerInfo(ma2, id)

                    'id, cusCode, cusName, groupName, cnt, total

                    Dim CustomerName As String = ma("CUSTOMER_NAME", "")

                    Dim cnt As Integer = ma("CNT", 0)
                    Dim total As Int64 = CType(ma("TOTAL", 0), Int64)

                    ' The order of values must match dgvList's column order. Counts are formatted
                    ' N0 and totals C0 (whole currency units in the current culture), so the cells
                    ' hold strings.
                    row = New Object() {id, cus.Code, CustomerName, cus.GroupName, cnt.ToString("N0"), total.ToString("C0")}

                    totalSumCount += cnt
                    totalSum += total

                    Me.dgvList.Rows.Add(row)
                Loop
            End Using
        End Using

        ' Because the code cells are strings, dgvList_SortCompare supplies the numeric ordering
        ' for this sort.
        Me.dgvList.Sort(Me.colListCustomerCode, System.ComponentModel.ListSortDirection.Ascending)
        Me.dgvList.ClearSelection()

        ' 合計を書き込む
        Me.dgvSum.RowCount = 0
        Me.dgvSum.RowCount = 1
        Dim sumRow As DataGridViewRow = Me.dgvSum.Rows(0)
        sumRow.Cells(Me.colSumDetailCount.Index).Value = Me.dgvList.Rows.Count.ToString("N0")
        sumRow.Cells(Me.colSumSalesCount.Index).Value = totalSumCount.ToString("N0")
        sumRow.Cells(Me.colSumTotal.Index).Value = totalSum.ToString("C0")
    End Sub
    ''' <summary>
    ''' The LEFT OUTER JOIN still returns the customer when it has no matching group, and only the
    ''' first row is read. An id with no M_CUSTOMER row gets "---" in every text field.
    ''' </summary>
    Private Function GetCustomerInfo(ByVal ma As Dsr.DB.MDBAssist, ByVal id As Int64) As CustomerInfo
        Dim r As New CustomerInfo
        Dim sql As String = _
        " SELECT " & _
        "  CUSTOMER_CODE " & _
        " ,CUSTOMER_NAME " & _
        " ,GROUP_NAME " & _
        "FROM " & _
        "  M_CUSTOMER MC " & _
        "  LEFT OUTER JOIN " & _
        "  M_GROUP MG " & _
        "  ON MC.GROUP_ID = MG.GROUP_ID " & _
        "WHERE " & _
        "  CUSTOMER_ID = " & id.ToString & "  "

        ma.ExecuteReader(sql)

        If ma.Read Then
            r.Id = id
            r.Code = ma("CUSTOMER_CODE", "")
            r.Name = ma("CUSTOMER_NAME", "")
            r.GroupName = ma("GROUP_NAME", "")
        Else
            r.Id = id
            r.Code = "---"
            r.Name = "---"
            r.GroupName = "---"
        End If

        Return r
    End Function
#End Region

#Region "マスター別集計"

    ''' <summary>
    ''' Holds the code and name of one group row, filled by GetGroupInfo.
    ''' </summary>
    Private Class GroupInfo
        Public Sub New()

        End Sub

        Private _code As String = ""
        Public Property Code() As String
            Get
                Return Me._code
            End Get
            Set(ByVal value As String)
                Me._code = value
            End Set
        End Property
        Private _name As String = ""
        Public Property Name() As String
            Get
                Return Me._name
            End Get
            Set(ByVal value As String)
                Me._name = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Sales are totalled by their customer's GROUP_ID over the same whole-day range as the
    ''' customer query. The LEFT OUTER JOIN keeps sales in the count even when no M_CUSTOMER row
    ''' matches.
    ''' </summary>
    Private Sub GetGroupSales(ByVal sdate As Date, ByVal edate As Date)
        If Me.Initializing Then
            Return
        End If

        Dim sql As String = _
        " SELECT " & _
        "  COUNT(*) AS CNT " & _
        " ,MC.GROUP_ID " & _
        " ,SUM(TS.TOTAL) AS TOTAL " & _
        "FROM " & _
        "  T_SALES TS " & _
        "  LEFT OUTER JOIN " & _
        "  M_CUSTOMER MC " & _
        "  ON TS.CUSTOMER_ID = MC.CUSTOMER_ID " & _
        "WHERE " & _
        "  #{0:yyyy/MM/dd} 00:00:00# <= TS.SALES_DATE " & _
        "  AND TS.SALES_DATE <= #{1:yyyy/MM/dd} 23:59:59# " & _
        "GROUP BY " & _
        "  GROUP_ID "

        sql = String.Format(sql, sdate, edate)

        Dim totalSumCount As Long = 0
        Dim totalSum As Decimal = 0
        Dim row As Object() = Nothing
        Me.dgvList.Rows.Clear()
        Using ma As New Dsr.DB.MDBAssist(CType(32, Dsr.DB.MDBAssist.OpenMode))
            Using ma2 As New Dsr.DB.MDBAssist(CType(32, Dsr.DB.MDBAssist.OpenMode))
                ma.ExecuteReader(sql)

                Do While ma.Read
                    Dim cnt As Integer = ma("CNT", 0)
                    Dim id As Int64 = ma("GROUP_ID", -1)
                    Dim cus As GroupInfo = GetGroupInfo(ma2, id)
                    Dim total As Int64 = CType(ma("TOTAL", 0), Int64)

                    ' The name column stays empty because ChangeUI hides it in group mode. The
                    ' group code goes in the code column, so the sort below orders rows by group
                    ' code.
                    row = New Object() {id, cus.Code, "", cus.Name, cnt.ToString("N0"), total.ToString("C0")}

                    totalSumCount += cnt
                    totalSum += total

                    Me.dgvList.Rows.Add(row)
                Loop
            End Using
        End Using

        Me.dgvList.Sort(Me.colListCustomerCode, System.ComponentModel.ListSortDirection.Ascending)
        Me.dgvList.ClearSelection()

        ' 合計を書き込む
        Me.dgvSum.RowCount = 0
        Me.dgvSum.RowCount = 1
        Dim sumRow As DataGridViewRow = Me.dgvSum.Rows(0)
        sumRow.Cells(Me.colSumDetailCount.Index).Value = Me.dgvList.Rows.Count.ToString("N0")
        sumRow.Cells(Me.colSumSalesCount.Index).Value = totalSumCount.ToString("N0")
        sumRow.Cells(Me.colSumTotal.Index).Value = totalSum.ToString("C0")
    End Sub
    ''' <summary>
    ''' An id with no M_GROUP row shows "---" as its code and Master1 plus "未設定" as its name.
    ''' </summary>
    Private Function GetGroupInfo(ByVal ma As Dsr.DB.MDBAssist, ByVal id As Int64) As GroupInfo
        Dim r As New GroupInfo
        Dim sql As String = _
        " SELECT " & _
        "  * " & _
        "FROM " & _
        "  M_GROUP " & _
        "WHERE " & _
        "  GROUP_ID = " & id.ToString & "  "

        ma.ExecuteReader(sql)

        If ma.Read Then
            r.Code = ma("GROUP_CODE", "")
            r.Name = ma("GROUP_NAME", "")
        Else
            r.Code = "---"
            r.Name = SpecialItem.Master1 & "未設定"
        End If

        Return r
    End Function

#End Region

#End Region

#Region "リストは数同士なら数で比較して並び替える"
    ''' <summary>
    ''' Applies only to the code column. Two numeric codes compare as numbers, so "9" comes before
    ''' "10". A numeric code always sorts before a non-numeric one, so "5" comes before "A1" and
    ''' "---". When neither is numeric, e.Handled stays False and the grid's default comparison is
    ''' used.
    ''' </summary>
    Private Sub dgvList_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvList.SortCompare
        ' コード列だけ 
        If e.Column Is Me.colListCustomerCode Then
            ' どちらも数列なら数で比較
            If IsNumeric(e.CellValue1) AndAlso IsNumeric(e.CellValue2) Then
                ' Both values are converted to Decimal, so codes with leading zeros or decimals
                ' compare by value.
                If CDec(e.CellValue1) < CDec(e.CellValue2) Then
                    e.SortResult = -1
                ElseIf CDec(e.CellValue1) > CDec(e.CellValue2) Then
                    e.SortResult = 1
                ElseIf CDec(e.CellValue1) = CDec(e.CellValue2) Then
                    e.SortResult = 0
                End If
                e.Handled = True
                Return
            ElseIf IsNumeric(e.CellValue1) = False AndAlso IsNumeric(e.CellValue2) = False Then
                ' どちらも数字ではない字なら普通の比較
            Else
                ' どちらかが数列なら数列が小さい
                If IsNumeric(e.CellValue1) Then
                    e.SortResult = -1
                    e.Handled = True
                    Return
                ElseIf IsNumeric(e.CellValue2) Then
                    e.SortResult = 1
                    e.Handled = True
                    Return
                End If
            End If

        End If

    End Sub


#End Region

End Class
