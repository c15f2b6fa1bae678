' A product search dialog that fills a grid from the product master and lets the user pick one or
' more rows. Load fills the product group combo box and moves the form to its owner's corner.
' Shown then runs the first search and focuses the grid. The search button builds a parameterized
' WHERE text through GetWhere, counts every match, and loads the first 100 rows (or all rows when
' cbAll is checked). Row selection is handled by hand in CellMouseDown, using Shift/Control flags
' that KeyDown sets and KeyUp clears. Callers read the picks through SelectedRows and reach the
' add button through AddButton.
Namespace CustomerManager
Public Class DialogSearchProduct
    Inherits BaseForm


#Region "定数"
    ''' <summary>
    ''' These values are positions in the object array passed to dgv.Rows.Add, so their order must
    ''' match the grid's column order: Id is slot 0 and Price is slot 6.
    ''' </summary>
    Enum Columns
        Id
        No
        Code
        Name
        Kana
        GroupName
        Price
    End Enum
#End Region

#Region "フィールド"
    ''' <summary>
    ''' Set in KeyDown and cleared together on any KeyUp in the grid; CellMouseDown reads them to
    ''' choose between range, toggle and single selection.
    ''' </summary>
    Private ShiftKey As Boolean = False
    Private ControlKey As Boolean = False
    Private LastClickIndex As Integer = 0
#End Region

#Region "プロパティ"
    Public ReadOnly Property AddButton() As System.Windows.Forms.Button
        Get
            Return btnAdd
        End Get
    End Property
    Public ReadOnly Property SelectedRows() As DataGridViewSelectedRowCollection
        Get
            Return dgv.SelectedRows
        End Get
    End Property
#End Region

    Public Sub New()
        MyBase.New()
        'Windowsフォーム デザイナ サポートに必須です。
        InitializeComponent()
    End Sub

    Private Sub DialogSearchProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '商品グループのコンボボックスの設定
        DataBase.Master.InitProductGroupComboBox(cmbProductGroup, "")
        ' Owner is Nothing when the dialog is shown without an owner, and then the default
        ' position is kept.
        If Me.Owner IsNot Nothing Then
            Me.Left = Me.Owner.Left
            Me.Top = Me.Owner.Top
        End If
    End Sub

    Private Sub DialogSearchProduct_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        '検索する
        Call btnSearch.PerformClick()
        'GO TO 「検索結果」
        'フォーカスを検索結果のグリッドへ
        Call dgv.Focus()
        Call dgv.Select()
    End Sub

    'リセットボタンクリック
    Private Sub _btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        '入力項目を初期化する
        txtCode.Text = ""
        txtName.Text = ""
        txtKana.Text = ""
        ltbPrice1.Text = ""
        ltbPrice2.Text = ""
        ' GetWhere adds a group filter only when SelectedIndex is above 0, so this reset leaves no
        ' group condition.
        cmbProductGroup.SelectedValue = -1
    End Sub

    '追加ボタンクリック
    Private Sub _btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click


    End Sub

    'キャンセルボタンクリック
    Private Sub _btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#Region "検索結果グリッドの複数選択"

    Private Sub _dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.Shift Then
            ShiftKey = True
        End If
        If e.Control Then
            ControlKey = True
        End If
        ' Enter clicks add and then close, and close sets DialogResult to Cancel before closing.
        If e.KeyCode = Keys.Return Then
            '追加ボタン実行
            btnAdd.PerformClick()
            '閉じる実行
            btnClose.PerformClick()
        End If
    End Sub

    Private Sub _dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ShiftKey = False
        ControlKey = False
    End Sub

    Private Sub _dgv_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDown
        ' Header clicks give RowIndex -1, which would fail as an index into Rows.
        If e.RowIndex < 0 Then Return '行ヘッダーが押された場合

        dgv.SuspendLayout()

        If ShiftKey Then
            '範囲選択
        ElseIf ControlKey Then
            '単独反転
            dgv.Rows(e.RowIndex).Selected = Not dgv.Rows(e.RowIndex).Selected
        Else
            '単独選択
            If Not dgv.Rows(e.RowIndex).Selected Then
                'クリックした行が選択されていない場合
                'すべての行の選択を解除する
                Dim r As DataGridViewRow
                ' This runs only when the clicked row is not selected; clicking a row that is
                ' already selected, with no modifier, keeps the whole current selection.
                For Each r In dgv.Rows
                    r.Selected = False
                Next r
            End If
            'クリックした行を選択する
            dgv.Rows(e.RowIndex).Selected = True
        End If

        dgv.ResumeLayout()
        LastClickIndex = e.RowIndex

        ComFunction.ProductsDataGridView_CellMouseDown(sender, e)

        ' In Control mode the row is inverted both before and after the shared call, so the first
        ' toggle is undone unless that call changes the row's selection itself.
        If ShiftKey Then
            '範囲選択
        ElseIf ControlKey Then
            '単独反転
            dgv.Rows(e.RowIndex).Selected = Not dgv.Rows(e.RowIndex).Selected
        End If
    End Sub

#End Region

    'ダブルクリック。追加して終了します。
    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' A double click on a header (RowIndex -1) does not trigger add.
        If e.RowIndex < 0 Then
            Return
        End If
        Call btnAdd.PerformClick()
    End Sub


    '検索ボタンクリック
    Private Sub _btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Clearing first restarts numbering, because the No column is taken from dgv.Rows.Count +
        ' 1.
        dgv.Rows.Clear()
        ' The count query shares the WHERE text and parameters with the row query, so the label
        ' compares the same criteria.
        Dim sql_count As String = <![CDATA[
 SELECT
   COUNT(*) AS CNT
 FROM
   M_PRODUCT MP
   LEFT OUTER JOIN
   M_PRODUCT_GROUP MPG
   ON MP.PRODUCT_GROUP_ID = MPG.GROUP_ID
 WHERE
   {0}
 ]]>.Value

        ' Numeric codes are sorted by value and text codes after them, so "2" comes before "10".
        Dim sql As String = <![CDATA[
 SELECT
   *
 FROM
   M_PRODUCT MP
   LEFT OUTER JOIN
   M_PRODUCT_GROUP MPG
   ON MP.PRODUCT_GROUP_ID = MPG.GROUP_ID
 WHERE
   {0}
 ORDER BY
   IsNumeric(PRODUCT_CODE) ASC
  ,VAL(PRODUCT_CODE) ASC
  ,PRODUCT_CODE ASC
 ]]>.Value
        If cbAll.Checked = False Then
            ' Without cbAll only the first 100 rows are read, while sql_count still counts every
            ' match.
            sql = sql.Replace("SELECT", "SELECT TOP 100")
        End If

        '検索条件
        Dim param As New Dictionary(Of String, Object)
        ' GetWhere fills param as it builds the text, and the same dictionary serves both queries.
        Dim where As String = GetWhere(param)
        sql_count = String.Format(sql_count, where)
        sql = String.Format(sql, where)
        Dim CountAll As Integer = 0
        Dim param_gdp() As Object = Nothing
        Using cn As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.[ReadOnly])
            CountAll = CInt(cn.ExecuteScalar(sql_count, param, 0)) '検索条件に該当するすべての件数
            cn.ExecuteReader(sql, param)
            Do While cn.Read
                ' An upper bound of 6 gives seven slots, one for each Columns value.
                ReDim param_gdp(6)
                param_gdp(CInt(Columns.Id)) = cn.Item("PRODUCT_ID", -1)
                param_gdp(CInt(Columns.No)) = dgv.Rows.Count + 1
                param_gdp(CInt(Columns.Code)) = cn.Item("PRODUCT_CODE", "")
                param_gdp(CInt(Columns.Name)) = cn.Item("PRODUCT_NAME", "")
                param_gdp(CInt(Columns.Kana)) = cn.Item("PRODUCT_KANA", "")
                param_gdp(CInt(Columns.GroupName)) = cn.Item("GROUP_NAME", "")
                ' The price is stored as formatted text built with SalesConfig.PriceFormat, not as
                ' a number.
                param_gdp(CInt(Columns.Price)) = CDec(cn.Item("PRICE", 0)).ToString(SalesConfig.PriceFormat)
                dgv.Rows.Add(param_gdp)
            Loop
        End Using

        colNo.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colCode.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colName.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colKana.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colGroup.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colPrice.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        lblCount.Text = String.Format("表示件数　{0:N0}件({1:N0}件中)", dgv.Rows.Count, CountAll)
        lblHint.Visible = CountAll <> dgv.Rows.Count
    End Sub

    'where句の作成
    Private Function GetWhere(ByVal param As Dictionary(Of String, Object)) As String
        Dim result As String = ""

        Dim wheres As New List(Of String)
        ' "1 = 1" and the ENABLED test make sure the joined text is never empty, so the WHERE
        ' placeholder always gets a valid condition.
        wheres.Add("1 = 1")
        wheres.Add("MP.ENABLED = " & (1).ToString)

        ' The trimmed values are written back, so the boxes show exactly what was searched.
        txtCode.Text = txtCode.Text.Trim
        txtName.Text = txtName.Text.Trim
        txtKana.Text = txtKana.Text.Trim
        ltbPrice1.Text = ltbPrice1.Text.Trim
        ltbPrice2.Text = ltbPrice2.Text.Trim

        If String.IsNullOrEmpty(txtCode.Text) = False Then
            wheres.Add("MP.PRODUCT_CODE LIKE @wh_PRODUCT_CODE")
            ' Wrapping the text in % gives a contains match; the text is passed as a parameter,
            ' not spliced into the SQL.
            param("@wh_PRODUCT_CODE") = "%" & txtCode.Text & "%"
        End If
        If String.IsNullOrEmpty(txtName.Text) = False Then
            wheres.Add("MP.PRODUCT_NAME LIKE @wh_PRODUCT_NAME")
            param("@wh_PRODUCT_NAME") = "%" & txtName.Text & "%"
        End If
        If String.IsNullOrEmpty(txtKana.Text) = False Then
            wheres.Add("MP.PRODUCT_KANA LIKE @wh_PRODUCT_KANA")
            param("@wh_PRODUCT_KANA") = "%" & txtKana.Text & "%"
        End If
        If 0 < Me.cmbProductGroup.SelectedIndex Then
            wheres.Add("MP.PRODUCT_GROUP_ID = @wh_PRODUCT_GROUP_ID")
            param("@wh_PRODUCT_GROUP_ID") = Me.cmbProductGroup.SelectedValue
        End If
        ' Price text that is blank or not numeric is skipped without a message; both bounds are
        ' inclusive, so 100 and 500 keep prices from 100 to 500.
        If String.IsNullOrEmpty(ltbPrice1.Text) = False AndAlso IsNumeric(ltbPrice1.Text) Then
            wheres.Add("@wh_PRICE1 <= MP.PRICE")
            param("@wh_PRICE1") = CDec(ltbPrice1.Text)
        End If
        If String.IsNullOrEmpty(ltbPrice2.Text) = False AndAlso IsNumeric(ltbPrice2.Text) Then
            wheres.Add("MP.PRICE <= @wh_PRICE2")
            param("@wh_PRICE2") = CDec(ltbPrice2.Text)
        End If

        ' A code entry alone gives "1 = 1", then "AND MP.ENABLED = 1", then "AND MP.PRODUCT_CODE
        ' LIKE @wh_PRODUCT_CODE", each on its own line.
        result = String.Join(vbLf & " AND ", wheres.ToArray())
        Return result
    End Function

End Class
End Namespace
