' Drives the sales list part of the sales form. The constructor may call Lock, which removes the
' search and analysis tabs and sets locked. Load fills the combo boxes and sets up the analysis
' controls. Shown clears Initializing and then opens either the customer tab for a given customer
' or the search tab with a fresh search. Tab events clear the grid, move the shared sales panel
' and toolbar between tabs, and start a search or analysis. GetSalesList refills dgvSales from a
' caller-supplied WHERE clause, but returns early while Initializing is true.
Option Explicit On

Imports Fensavex.DB

Namespace CustomerManager
Partial Public Class FormSales
    Inherits BaseForm

#Region " 宣言 "

    '初期化中の場合 True
    Private Initializing As Boolean = True

    ''' <summary>売上検索・分析タブがロックされている場合 true</summary>
    Private locked As Boolean = False

    '顧客リストより遷移した場合にセットされる顧客ID
    Public Property TargetCustomerId() As Long = -1

#End Region

#Region " フォーム制御 "

    ''' <summary>
    ''' フォーム生成
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        '最後に入力モード開始パスワードの入力に成功していればロックする
        If DialogConfirmSalesPassword.LastSalesPermission = DialogConfirmSalesPassword.SalesPermission.User Then
            ' Lock runs before Load and Shown, so the tabs are already gone when Shown picks the
            ' first tab, and locked makes Shown skip the search-tab path.
            Lock()
        End If

        Me.EscapeButton = tsbExit

    End Sub

    ''' <summary>
    ''' 売上検索・分析タブを外してロックする
    ''' </summary>
    Public Sub Lock()
        tc.TabPages.Remove(tpSearch)
        tc.TabPages.Remove(tpAnalyzeDay)
        tc.TabPages.Remove(tpAnalyzeProduct)
        tc.TabPages.Remove(tpAnalyzeCustomer)
        tc.TabPages.Remove(tpAnalyzeTantou)
        locked = True
    End Sub

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub FormSales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The customer name column starts hidden, and tc_Selecting shows it only on tab index 1,
        ' where rows from many customers are listed together.
        colCustomerName.Visible = False
        txtDisplaySummary.Text = ""
        txtSelectSummary.Text = ""

        '担当者コンボボックス初期化
        DataBase.Master.InitTantouComboBox(cmbTantou1, "")
        DataBase.Master.InitTantouComboBox(cmbTantou2, "")

        '顧客グループコンボボックス初期化
        DataBase.Master.InitGroupComboBox(cmbGroup, "")

        '商品グループコンボボックス初期化
        DataBase.Master.InitProductGroupComboBox(cmbProductGroup, "")

        '内容分析タブ初期化
        uad.Initialize()
        uap.Initialize()
        uac.Initialize()
        uat.Initialize()

        '特殊項目再読み込み
        SpecialItem.Reload()
        ' Reload runs first so the label shows the current master name, followed by a full-width
        ' colon.
        lblSpecialMaster1.Text = SpecialItem.Master1 & "："

    End Sub

    ''' <summary>
    ''' フォーム表示
    ''' </summary>
    ''' <remarks>
    ''' 初期化中処理を未処理のイベントをすべて実行してから実行すると
    ''' 一部処理が行われないため、独立したイベントとする
    ''' </remarks>
    Private Sub FormSales_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The flag is cleared here rather than in Load because GetSalesList only clears the grid
        ' while Initializing is true, so searches fired during loading return no rows. DoEvents
        ' then runs the queued events with the flag already false.
        Me.Initializing = False
        System.Windows.Forms.Application.DoEvents()
        '顧客リストからの遷移をチェック
        If Me.TargetCustomerId > 0 Then
            tc.SelectedTab = tpCustomer
            ' TargetCustomerId is a Long, so the condition text holds only digits. It is used only
            ' when greater than zero, and the default of -1 falls through to the normal path.
            usc.GetCustomerList("MC.CUSTOMER_ID = " & Me.TargetCustomerId.ToString)
        ElseIf locked = False Then
            '通常遷移
            tc.SelectedTab = tpSearch
            ' Clearing first resets the search conditions, so the following search lists sales
            ' under default criteria.
            btnClear.PerformClick()
            btnSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' タブの選択変更
    ''' </summary>
    Private Sub tc_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tc.Selecting
        'タブの選択後にクエリを行うと全件取得後に選択範囲抽出を行っている感じのラグが発生
        'するため、作られる抽出条件をシンプルにするためタブ選択前にグリッドをクリアする
        ClearSalesDataGridView()
        ' The grid is cleared before the new tab shows. A single pnlSales is reparented between
        ' the customer and search panels, so both tabs share one sales grid.
        Select Case e.TabPageIndex
            Case 0
                '顧客絞込タブ選択時、売上入力パネルを移動
                pnlSales.Parent = pnlCustomer
                colCustomerName.Visible = False
            Case 1
                '売上検索タブ選択時、売上入力パネルを移動し再検索
                pnlSales.Parent = pnlSearch
                colCustomerName.Visible = True
                btnSearch.PerformClick()
        End Select

        'メニュー活性チェック
        Dim sales As Boolean = e.TabPageIndex <= 1
        tsbInsert.Visible = sales
        tsbUpdate.Visible = sales
        tsbDelete.Visible = sales
        tsbMove.Visible = sales
        tsbExport.Visible = sales
        tsbPrint.Visible = sales
        tss.Visible = sales

    End Sub

    ''' <summary>
    ''' タブ選択済
    ''' </summary>
    Private Sub tcSales_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tc.Selected

    End Sub

    ''' <summary>
    ''' タブの選択変更
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        Dim tab As TabPage = tc.SelectedTab
        ' The first case whose page matches the selected tab runs. The customer tab case is empty,
        ' so its list is not reloaded here.
        Select Case True
            Case tab Is tpCustomer
            Case tab Is tpSearch
                btnSearch.PerformClick()
            Case tab Is tpAnalyzeDay
                uad.Start()
            Case tab Is tpAnalyzeProduct
                uap.Start()
            Case tab Is tpAnalyzeCustomer
                uac.Start()
            Case tab Is tpAnalyzeTantou
                uat.Start()
        End Select
    End Sub

#End Region

#Region " 売上一覧 "

    ''' <summary>
    ''' 売上情報データグリッド再表示
    ''' </summary>
    Private Sub GetSalesList(ByVal where As String, ByVal param As Dictionary(Of String, Object))
        ' The selected sales ID is saved so the same sale can be reselected after the reload. It
        ' stays -1 when no row or several rows are selected.
        Dim selectedId As Long = -1
        If dgvSales.SelectedRows.Count = 1 Then
            selectedId = CLng(dgvSales.SelectedRows(0).Cells(colSalesId.Index).Value)
        End If
        dgvSales.Rows.Clear()
        Me.ResetSummary()
        ' The count label is reset to 0 before the Initializing check, so during loading the list
        ' shows as empty with a count of zero.
        Utility.Format.SetLabelCount(lblCount, Me.dgvSales.Rows.Count)
        If Me.Initializing Then
            Return
        End If
        Dim sq As String = _
            "" & vbLf & _
            " SELECT" & vbLf & _
            "   *" & vbLf & _
            " FROM" & vbLf & _
            "   T_SALES TS" & vbLf & _
            "   LEFT OUTER JOIN" & vbLf & _
            "   M_TANTOU MT" & vbLf & _
            "   ON TS.TANTOU_ID = MT.TANTOU_ID" & vbLf & _
            " WHERE" & vbLf & _
            "   {0}" & vbLf & _
            " ORDER BY" & vbLf & _
            "   SALES_DATE DESC" & vbLf & _
            "  ,SALES_ID DESC" & vbLf & _
            " " & vbLf & _
            " "
        ' The caller's condition replaces {0} after the literal WHERE, so it must be a complete
        ' expression, and param carries the values for its placeholders.
        sq = String.Format(sq, where)
        '件数制限
        If chkLimit.Checked Then
            ' Replace changes every occurrence of "SELECT" in the query text, so only the newest
            ' 500 rows are returned under the ORDER BY.
            sq = sq.Replace("SELECT", "SELECT TOP 500 ")
        End If

        Dim cells() As Object = Nothing
        ' db2 is a second read-only connection, used for the product-name lookup on each row while
        ' db's reader is still open.
        Using db As New MDBAssist(MDBAssist.OpenMode.[ReadOnly]), db2 As New MDBAssist(MDBAssist.OpenMode.[ReadOnly])
            db.ExecuteReader(sq, param)
            While db.Read()
                ' This builds 12 cells, indexes 0 to 11, in the grid's column order.
                cells = New Object(11) {}
                '売上情報
                Dim salesId As Long = CLng(db("SALES_ID", -1))
                Dim salesProductNames() As String = DataBase.Data.GetSalesProductNames(db2, salesId)

                cells(0) = salesId                                                               'SALES_ID
                cells(1) = db("CUSTOMER_ID", -1)                                                   'CUSTOMER_ID
                cells(2) = CDate(db("SALES_DATE", Now)).ToString("yyyy/MM/dd(ddd) HH:mm")      '売上日
                cells(3) = db("CUSTOMER_NAME", "")                                                 '顧客名
                cells(4) = db("CUSTOMER_TANTOU_NAME", "")                                          '顧客担当者
                cells(5) = String.Join(", ", salesProductNames)                                   '商品リスト
                ' The C0 format shows the amount in the current culture's currency with no decimal
                ' places.
                cells(6) = CDec(db("SUBTOTAL", "")).ToString("C0")                                'SUBTOTAL
                cells(7) = CDec(db("ADJUST", "")).ToString("C0")                               'ADJUST
                cells(8) = CDec(db("TOTAL", "")).ToString("C0")                                   'TOTAL
                cells(9) = CDec(db("TAX", "")).ToString("C0")                                         'TAX
                cells(10) = db("TANTOU_NAME", "")                                           '売上担当者名
                cells(11) = db("MEMO", "")                                                  'MEMO
                Dim cellIndex As Integer = Me.dgvSales.Rows.Add(cells)
                ' The cell joins the product names with commas, while the tooltip lists each name
                ' on its own line.
                Me.dgvSales.Rows.Item(cellIndex).Cells(colSalesProduct.Index).ToolTipText = String.Join(vbCrLf, salesProductNames)
            End While
        End Using

        '前回選択行を再選択
        dgvSales.Sort(Me.colSalesDate, System.ComponentModel.ListSortDirection.Descending)
        Me.dgvSales.ClearSelection()
        For Each row As DataGridViewRow In Me.dgvSales.Rows
            ' The first row with the saved ID is selected and scrolled into view, and the loop
            ' stops there.
            If row.Cells(colSalesId.Index).Value = selectedId Then
                row.Selected = True
                dgvSales.FirstDisplayedScrollingRowIndex = row.Index
                Exit For
            End If
        Next row

        ' The summary is recalculated after the rows and the selection are final.
        CalculateSummary()

        With colSalesProduct
            ' The product column fills the remaining grid width once, then NotSet keeps that width
            ' and lets the user resize it.
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Width += 0
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            Utility.Format.SetLabelCount(lblCount, Me.dgvSales.Rows.Count)
        End With
    End Sub

    ''' <summary>
    ''' 売上一覧をクリア
    ''' </summary>
    Private Sub ClearSalesDataGridView()
        ' The customer list is cleared along with the sales grid, so every tab change starts both
        ' lists empty.
        usc.Clear()
        dgvSales.Rows.Clear()
        txtDisplaySummary.Text = ""
        txtSelectSummary.Text = ""
    End Sub

    ''' <summary>
    ''' 売上一覧セルをダブルクリック
    ''' </summary>
    Private Sub dgvSales_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSales.CellDoubleClick
        ' Header double-clicks have a negative RowIndex and are ignored. A row double-click opens
        ' the edit action.
        If 0 > e.RowIndex Then
            Return
        End If
        tsbUpdate.PerformClick()
    End Sub

    ''' <summary>
    ''' 集計値を空白にする
    ''' </summary>
    Private Sub ResetSummary()
        ' Clears only the summary boxes and leaves the grid rows, unlike ClearSalesDataGridView.
        Me.txtDisplaySummary.Text = ""
        Me.txtSelectSummary.Text = ""
    End Sub

#End Region

End Class
End Namespace
