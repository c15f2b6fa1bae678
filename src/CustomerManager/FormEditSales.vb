' Edits one sales record, made of a header (customer, date and time, staff, memo, adjustment and
' totals) and an ordered grid of product lines, in the insert, update or delete mode passed to the
' constructor. For update and delete, Load fills the form through GetSalesData. Cell edits,
' drag-drop and the modeless product search add or change grid rows, and each change calls
' CalculationTotal to recompute the subtotal, total and tax labels. A row's Tag is True for a
' usable row and False after a failed code lookup; validation, drops and cell navigation all read
' it. Saving validates the input, may create a customer, then updates the header, deletes every
' detail line and re-inserts the grid rows on one write connection before committing.
Imports TelreLin.Utility
Imports System.Drawing.Drawing2D
Imports System.Media
Imports Fensavex.DB

Namespace CustomerManager
Public Class FormEditSales
    Inherits BaseForm

    ''' <summary>
    ''' Code cell value captured in dgv_CellBeginEdit, for the code column only. dgv_CellEndEdit
    ''' compares against it so the product lookup is skipped when the code did not change.
    ''' </summary>
    Private prevValue As Object = Nothing
    ''' <summary>
    ''' Non-Nothing only while the modeless search dialog is open. btnSearch_Click will not open a
    ''' second one, and DialogProductSearch_FormClosed resets it to Nothing.
    ''' </summary>
    Private dlgProductSearch As DialogSearchProduct = Nothing
    ''' <summary>
    ''' Fixed at construction. It decides how Load fills and locks the form and whether the shared
    ''' toolbar handler saves or deletes.
    ''' </summary>
    Private ThisEditMode As EditMode = EditMode.Insert
    ''' <summary>
    ''' -1 until GetSalesData loads a record or SaveData in insert mode assigns a new id. It is the
    ''' key for every read, update and delete.
    ''' </summary>
    Private SalesId As Long = -1L
    ''' <summary>
    ''' A positive value makes Load lock the name box. A negative value makes SaveData ask whether
    ''' to create or link a customer. GetSalesData overwrites it from the stored header.
    ''' </summary>
    Private CustomerId As Long = -1L

    ''' <summary>
    ''' Stores the mode and ids for Load, which runs later. can_change_customer only enables or
    ''' disables the customer button, and Load may still hide it in delete mode.
    ''' </summary>
    Public Sub New(ByVal mode As EditMode, ByVal sales_id As Long, ByVal customer_id As Long, Optional ByVal can_change_customer As Boolean = True)
        InitializeComponent()
        Me.dgv.MovableColumns.Add(colCode.Index)
        Me.dgv.MovableColumns.Add(colName.Index)
        Me.dgv.MovableColumns.Add(colAmount.Index)
        Me.dgv.MovableColumns.Add(colCost.Index)
        Me.lblSubtotal.Text = "\0"
        Me.ltbAdjust.Text = "\0"
        Me.lblTotal.Text = "\0"
        Me.lblTax.Text = "\0"
        ' Written again in insert mode by Load. Update and delete replace it with the stored sales
        ' date.
        Me.dttSalesDate.Text = Now.ToString("yyyy年MM月dd日")

        Me.ThisEditMode = mode
        Me.SalesId = sales_id
        Me.CustomerId = customer_id
        Me.btnSelectCustomer.Enabled = can_change_customer
        Me.EscapeButton = tsbExit
    End Sub
    ''' <summary>
    ''' Order matters here. The staff combo is filled before GetSalesData so the stored TANTOU_ID
    ''' can be selected. The official combo is filled afterwards because GetSalesData can change
    ''' CustomerId.
    ''' </summary>
    Private Sub DialogSales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Switching row adding off and back on removes and recreates the placeholder row, which
        ' raises RowsAdded so dgv_RowsAdded sets up its cells.
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToAddRows = True
        Dim optionText As String = ""

        DataBase.Master.InitTantouComboBox(Me.cmbTantou, "")
        ' Non-admin users start with themselves as staff. Admins keep the combo's first selection,
        ' and update and delete overwrite either choice from the header.
        If False = User.Current.IsAdmin Then Me.cmbTantou.SelectedValue = User.Current.Id

        Select Case Me.ThisEditMode
            Case EditMode.Insert
                ' In insert mode only the name of the customer id given to the constructor is
                ' shown, read on a short-lived read connection.
                Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
                    Me.txtCustomerName.Text = Me.GetCustomerName(ma)
                End Using
                optionText = "新規登録"
                Me.dttSalesDate.Text = Now.ToString("yyyy年MM月dd日")
                Me.cmbHour.Text = Now.Hour
                Me.cmbMinute.Text = Now.Minute
            Case EditMode.Update
                Me.GetSalesData()
                optionText = "修正"
            ' Delete mode shows the record read-only. Both toolbar buttons go to _btnSave_Click,
            ' which branches on ThisEditMode, so only the visible button changes here.
            Case EditMode.Delete
                Me.GetSalesData()
                Me.dttSalesDate.ReadOnly = True
                Me.txtCustomerName.ReadOnly = True
                Me.cmbOfficial.Enabled = False
                Me.cmbTantou.Enabled = False
                Me.dgv.AllowUserToAddRows = False
                Me.dgv.ReadOnly = True
                Me.txtMemo.ReadOnly = True
                Me.ltbAdjust.ReadOnly = True
                optionText = "削除"
                Me.btnSelectCustomer.Visible = False

                Me.tsbSave.Visible = False
                Me.tsbDelete.Visible = True
        End Select

        ' Windowsのタイトルバー設定
        Me.Text = String.Format(Me.Text, optionText)

        ' ■===========================================================================
        ' ■ここから顧客に関する処理
        If 0 < Me.CustomerId Then
            ' CustomerId may already come from the loaded header, so the lock and the button
            ' caption follow the record rather than only the constructor argument.
            Me.txtCustomerName.ReadOnly = True
            Me.btnSelectCustomer.Text = "クリア"
        Else
            Me.txtCustomerName.ReadOnly = False
            Me.btnSelectCustomer.Text = "顧客選択"
        End If
        ' The official name is saved and written back so the value loaded from the header is kept
        ' after InitOfficialComboBox reloads the combo for this customer.
        Dim currentMemberName As String = Me.cmbOfficial.Text
        CustomerData.InitOfficialComboBox(Me.cmbOfficial, Me.CustomerId, "")
        Me.cmbOfficial.Text = currentMemberName
        ' ■ここまで顧客に関する処理
        ' ■===========================================================================

        AddHandler Me.dgv.DragEnter, AddressOf ComFunction.ProductsDataGridView_DragEnter
    End Sub

    ''' <summary>
    ''' Runs after Load, so the values set during construction and loading are not counted as user
    ''' edits.
    ''' </summary>
    Private Sub DialogSales_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.IsChanged = False
    End Sub

    Private Sub GetSalesData()
        Dim sql() As String = Me.GetSQLArray()
        Dim data As New Dictionary(Of String, Object)
        Dim cells() As String = Nothing
        Dim index As Integer = 0
        Dim r As DataGridViewRow = Nothing
        Dim sqlHeader As String = sql(0)
        Dim sqlDetail As String = sql(1)

        'SQL設定
        data("@wh_ID") = Me.SalesId

        'ヘッダー部分の取得
        Me.dgv.AllowUserToAddRows = False
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ma.ExecuteReader(sqlHeader, data)
            While ma.Read
                ' Replaces the constructor's customer_id, so in update and delete mode the stored
                ' customer always wins.
                Me.CustomerId = CType(ma("CUSTOMER_ID", -1), Long)
                Dim salesDate As Date = ma("SALES_DATE", Now())
                Me.dttSalesDate.Text = salesDate.ToString("yyyy年MM月dd日")
                Me.cmbHour.Text = salesDate.Hour
                Me.cmbMinute.Text = salesDate.Minute
                Me.txtCustomerName.Text = CType(ma("CUSTOMER_NAME", ""), String)
                Me.cmbOfficial.Text = CType(ma("CUSTOMER_TANTOU_NAME", ""), String)
                Me.cmbTantou.SelectedValue = CType(ma("TANTOU_ID", -1), Integer)
                Me.txtMemo.Text = ma("MEMO", "")
                Me.lblSubtotal.Text = CType(ma("SUBTOTAL", 0), Decimal).ToString("C0")
                Me.ltbAdjust.Text = CType(ma("ADJUST", 0), Decimal).ToString("C0")
                Me.lblTotal.Text = CType(ma("TOTAL", 0), Decimal).ToString("C0")
                Me.lblTax.Text = CType(ma("TAX", 0), Decimal).ToString("C0")
                ' If() puts -1 in place of a SelectedValue that reads back as Nothing, for example
                ' when the stored staff id is not in the combo.
                Me.cmbTantou.SelectedValue = If(Me.cmbTantou.SelectedValue, -1)
            End While

            '詳細取得
            ma.ExecuteReader(sqlDetail, data)
            While ma.Read
                ' The eight values fill columns 0 to 7 by position: product id, line number, code,
                ' name, kana, amount, cost and price. The up, down and delete columns stay empty,
                ' so the designer's column order must match this layout.
                cells = New String(7) {}
                cells(0) = CType(ma("PRODUCT_ID", -1), String)
                ' With the placeholder row switched off, Rows.Count is the number of lines already
                ' loaded, so the first detail gets 1, the second 2, and so on.
                cells(1) = (Me.dgv.Rows.Count + 1).ToString
                cells(2) = CType(ma("PRODUCT_CODE", ""), String)
                cells(3) = CType(ma("PRODUCT_NAME", ""), String)
                cells(4) = CType(ma("PRODUCT_KANA", ""), String)
                cells(5) = CType(ma("AMOUNT", 1), Integer).ToString("N0")
                cells(6) = CType(ma("COST", 0), Decimal).ToString("C0")
                cells(7) = CType(ma("PRICE", 0), Decimal).ToString("C0")
                ' Rows.Add raises RowsAdded, which tags the row True and numbers the last row.
                index = Me.dgv.Rows.Add(cells)

                r = Me.dgv.Rows(index)
                r.Cells(Me.colCode.Index).ReadOnly = False
                r.Cells(Me.colName.Index).ReadOnly = False
                r.Cells(Me.colAmount.Index).ReadOnly = False
                r.Cells(Me.colCost.Index).ReadOnly = False
                ' Price stays read-only because dgv_CellEndEdit derives it from amount and cost.
                r.Cells(Me.colPrice.Index).ReadOnly = True
                r.Cells(Me.colUp.Index).ReadOnly = False
                r.Cells(Me.colDown.Index).ReadOnly = False
                r.Cells(Me.colDelete.Index).ReadOnly = False
            End While
        End Using
        Me.dgv.AllowUserToAddRows = True

    End Sub
    ''' <summary>
    ''' Returns the header query first and the detail query second, and GetSalesData reads them in
    ''' that order. The LEFT JOIN keeps detail lines whose product is no longer in M_PRODUCT. Name
    ''' and kana come from the stored detail, and only the code comes from the master.
    ''' </summary>
    Private Function GetSQLArray() As String()
        ' SQL文の雛形
        Dim sqlHeader As String = _
 "
 SELECT
   *
 FROM
   T_SALES
 WHERE
   SALES_ID = @wh_ID
 
 "
        Dim sqlDetail As String = _
 "
 SELECT
   TSD.PRODUCT_ID
  ,MT.PRODUCT_CODE
  ,TSD.PRODUCT_NAME
  ,TSD.PRODUCT_KANA
  ,TSD.AMOUNT
  ,TSD.COST
  ,TSD.PRICE
 FROM
   T_SALES_DETAIL TSD
   LEFT OUTER JOIN
   M_PRODUCT MT
   ON TSD.PRODUCT_ID = MT.PRODUCT_ID
 WHERE
   SALES_ID = @wh_ID
 ORDER BY
   PRODUCT_NO ASC
 
 "
        Dim sqlArray() As String = {sqlHeader, sqlDetail}
        Return sqlArray
    End Function

    ''' <summary>
    ''' Leaving the adjustment box recomputes the totals and also rewrites the box in currency
    ''' format.
    ''' </summary>
    Private Sub ltbAdjust_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ltbAdjust.Leave
        Me.CalculationTotal()
    End Sub
    Private Sub lblAdjust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAdjust.Click
        Me.ltbAdjust.Focus()
        Me.ltbAdjust.SelectAll()
    End Sub
    ''' <summary>
    ''' Form-level key preview is off while the memo has focus and back on when it loses focus.
    ''' dgv_Enter and dgv_Leave do the same for the grid.
    ''' </summary>
    Private Sub txtMemo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMemo.Enter
        Me.KeyPreview = False
    End Sub
    Private Sub txtMemo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMemo.Leave
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' In the up, down and delete columns, a read-only cell (the placeholder row, or a row whose
    ''' lookup failed) gets only its background painted, keeping the selection colour. e.Handled
    ''' suppresses the button drawing.
    ''' </summary>
    Private Sub dgv_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgv.CellPainting

        '固定行の場合
        If e.RowIndex < 0 Then Exit Sub

        Dim selected As Boolean = False
        Select Case e.ColumnIndex
            Case Me.colUp.Index, Me.colDown.Index, Me.colDelete.Index
                If Me.dgv(e.ColumnIndex, e.RowIndex).ReadOnly Then
                    selected = (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected
                    e.PaintBackground(e.CellBounds, selected)
                    e.Handled = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Placeholder row: tagged True, product id -1, numbered, and every column after the code
    ''' locked, so only a code can be typed. The loop needs the columns from code to delete to be
    ''' contiguous. Other rows: the last row is numbered with Rows.Count, which is right only when
    ''' rows are appended while the placeholder is off, as GetSalesData and SetDropItems do.
    ''' </summary>
    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        Dim r As DataGridViewRow = Me.dgv.Rows(e.RowIndex)
        If r.IsNewRow Then
            r.Tag = True
            r.Cells(Me.colProductId.Index).Value = -1
            r.Cells(Me.colNo.Index).Value = e.RowIndex + 1
            For i As Integer = Me.colCode.Index + 1 To Me.colDelete.Index
                r.Cells(i).ReadOnly = True
            Next
        Else
            r.Tag = True
            Me.dgv.Rows(Me.dgv.Rows.Count - 1).Cells(Me.colNo.Index).Value = Me.dgv.Rows.Count
        End If
    End Sub
    ''' <summary>
    ''' Numeric columns disable the IME and the name column switches it to Hiragana. On a row tagged
    ''' False (failed lookup), entering a cell left of the up column sends Tab or Shift+Tab until
    ''' the caret lands on the code cell, the only editable cell there. Rows tagged True or untagged
    ''' are left alone.
    ''' </summary>
    Private Sub dgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEnter

        '固定行の場合
        If e.RowIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case Me.colCode.Index, Me.colAmount.Index, Me.colCost.Index, Me.colPrice.Index
                Me.dgv.ImeMode = Windows.Forms.ImeMode.Disable
            Case Me.colName.Index
                Me.dgv.ImeMode = Windows.Forms.ImeMode.Hiragana
        End Select

        '↑は，ENTERで下まで来た時に，一番上に戻ってしまう部分を操作
        '手動で，一番上に戻した場合は，自動で右に移動するようにする処理
        If Not Me.dgv.Rows(e.RowIndex).Tag Is Nothing Then
            If dgv.Rows(e.RowIndex).Tag = True Then Exit Sub
            If Me.colUp.Index > e.ColumnIndex Then
                If e.ColumnIndex < Me.colCode.Index Then
                    SendKeys.Send("{TAB}")
                ElseIf e.ColumnIndex > Me.colCode.Index Then
                    SendKeys.Send("+{TAB}")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' On entering the grid, the code cell of the first selected row, or of row 0 when nothing is
    ''' selected, becomes selected. An empty grid is skipped.
    ''' </summary>
    Private Sub dgv_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Enter
        Me.KeyPreview = False
        If 0 = Me.dgv.Rows.Count Then Exit Sub
        Dim selectedRow As DataGridViewRow = Nothing
        If 0 >= Me.dgv.SelectedRows.Count Then
            selectedRow = Me.dgv.Rows(0)
        Else
            selectedRow = Me.dgv.SelectedRows(0)
        End If
        selectedRow.Selected = True
        selectedRow.Cells(Me.colCode.Index).Selected = True
    End Sub
    Private Sub dgv_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Leave
        Me.KeyPreview = True
    End Sub

    Private Sub dgv_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgv.CellBeginEdit
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case Me.colCode.Index
                Me.prevValue = Me.dgv(e.ColumnIndex, e.RowIndex).Value
                ' A Nothing value becomes "" so the Equals call in dgv_CellEndEdit always has an
                ' object to call on.
                If Me.prevValue Is Nothing Then
                    Me.prevValue = ""
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A value of Nothing is stored as "" first. For the code column, an empty or unchanged code
    ''' returns early and anything else triggers a lookup. For amount or cost, non-numeric text
    ''' counts as 0, cost is rounded with SalesConfig.PriceDigit, and price = cost × amount rounded
    ''' to 0 digits; for example amount 3 and cost 120 give 360. The totals are then recomputed.
    ''' </summary>
    Private Sub dgv_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEndEdit
        If e.RowIndex < 0 Then Exit Sub
        If Me.dgv(e.ColumnIndex, e.RowIndex).Value Is Nothing Then Me.dgv(e.ColumnIndex, e.RowIndex).Value = ""
        Dim value As Object = Me.dgv(e.ColumnIndex, e.RowIndex).Value
        Select Case e.ColumnIndex
            Case Me.colCode.Index
                If String.IsNullOrEmpty(value) Then
                    Me.dgv(e.ColumnIndex, e.RowIndex).Value = ""
                    Exit Sub
                End If
                If Me.prevValue.Equals(value) Then
                    Exit Sub
                End If
                Me.GetProductInformation(e.RowIndex)
            Case Me.colAmount.Index, Me.colCost.Index
                Dim r As DataGridViewRow = Me.dgv.Rows(e.RowIndex)
                Dim amount As Decimal = 0
                Dim cost As Decimal = 0
                Dim price As Decimal = 0
                ' IsChanged is put back to its value on entry so the reformatting and total
                ' updates written here do not change it.
                Dim backup As Boolean = Me.IsChanged
                If IsNumeric(r.Cells(Me.colAmount.Index).Value) Then amount = CType(r.Cells(Me.colAmount.Index).Value, Decimal)
                If IsNumeric(r.Cells(Me.colCost.Index).Value) Then cost = CType(r.Cells(Me.colCost.Index).Value, Decimal)
                r.Cells(Me.colAmount.Index).Value = amount.ToString("N0")
                cost = SalesConfig.AdjustPrice(cost, SalesConfig.PriceDigit)
                r.Cells(Me.colCost.Index).Value = cost.ToString(SalesConfig.PriceFormat)
                price = cost * amount
                price = SalesConfig.AdjustPrice(price, 0)
                r.Cells(Me.colPrice.Index).Value = price.ToString("C0")
                Me.CalculationTotal()
                Me.IsChanged = backup
        End Select
    End Sub
    ''' <summary>
    ''' Sums the price cells as Long, treating non-numeric cells (empty or placeholder rows) as 0.
    ''' It loads SalesConfig for the sales date, falling back to the default when the date is
    ''' invalid, then sets total = subtotal + adjust and tax = total / ReverseTax passed through
    ''' AdjustTax. For example, with ReverseTax 11, a total of 1,100 gives 100 before AdjustTax.
    ''' This relies on IsNumeric and CType parsing the currency text written by the other methods.
    ''' </summary>
    Private Sub CalculationTotal()
        Dim adjust As Decimal = 0
        Dim subtotal As Decimal = 0
        Dim total As Decimal = 0
        Dim tax As Decimal = 0
        Dim price As Object = Nothing

        For Each row As DataGridViewRow In Me.dgv.Rows
            price = row.Cells(colPrice.Index).Value
            If IsNumeric(price) Then subtotal += CType(price, Long)
        Next

        ' Because SalesConfig is loaded here, PriceDigit and PriceFormat used elsewhere come from
        ' the date seen by the most recent call.
        If Me.dttSalesDate.IsDate Then
            SalesConfig.Load(CDate(Me.dttSalesDate.Text))
        Else
            SalesConfig.Load()
        End If

        If IsNumeric(Me.ltbAdjust.Text) Then adjust = CType(Me.ltbAdjust.Text, Decimal)
        total = subtotal + adjust
        tax = total / SalesConfig.ReverseTax
        tax = SalesConfig.AdjustTax(tax)

        Me.lblSubtotal.Text = subtotal.ToString("C0")
        Me.ltbAdjust.Text = adjust.ToString("C0")
        Me.lblTotal.Text = total.ToString("C0")
        Me.lblTax.Text = tax.ToString("C0")

    End Sub
    ''' <summary>
    ''' Looks up the trimmed code among products with ENABLED = 1 and uses the first match. On a
    ''' match, the row is tagged True, the amount is reset to 1, cost and price are set from the
    ''' master PRICE, and the cells are unlocked. With no match, the row is tagged False, the typed
    ''' code is kept, the other cells are cleared and locked, and dgv_CellEnter then steers the
    ''' caret back to the code. Both paths renumber the row, recompute totals and unlock the row
    ''' buttons.
    ''' </summary>
    Private Sub GetProductInformation(ByVal index As Integer)
        Dim r As DataGridViewRow = Me.dgv.Rows(index)

        Dim sql As String = _
"
 SELECT
   *
 FROM
   M_PRODUCT
 WHERE
   PRODUCT_CODE = @wh_PRODUCT_CODE
   AND ENABLED = " & (1).ToString() & "
 
 "
        Dim data As New Dictionary(Of String, Object)
        ' If() turns a Nothing cell into "" before ToString and Trim.
        Dim code As String = (If(r.Cells(colCode.Index).Value, "")).ToString().Trim()
        Dim price As Decimal
        data("@wh_PRODUCT_CODE") = code

        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ma.ExecuteReader(sql, data)
            If ma.Read Then
                r.Tag = True
                price = CType(ma("PRICE", 0), Decimal)
                r.Cells(Me.colProductId.Index).Value = ma("PRODUCT_ID", -1)
                r.Cells(Me.colNo.Index).Value = index + 1
                r.Cells(Me.colCode.Index).Value = ma("PRODUCT_CODE", "")
                r.Cells(Me.colName.Index).Value = ma("PRODUCT_NAME", "")
                r.Cells(Me.colKana.Index).Value = ma("PRODUCT_KANA", "")
                r.Cells(Me.colAmount.Index).Value = 1
                r.Cells(Me.colCost.Index).Value = price.ToString(SalesConfig.PriceFormat)
                r.Cells(Me.colPrice.Index).Value = price.ToString("C0")
                r.Cells(Me.colUp.Index).Value = ""
                r.Cells(Me.colDown.Index).Value = ""
                r.Cells(Me.colDelete.Index).Value = ""
                r.Cells(Me.colCode.Index).ReadOnly = False
                r.Cells(Me.colName.Index).ReadOnly = False
                r.Cells(Me.colAmount.Index).ReadOnly = False
                r.Cells(Me.colCost.Index).ReadOnly = False
                r.Cells(Me.colPrice.Index).ReadOnly = True
            Else
                r.Tag = False
                r.Cells(Me.colProductId.Index).Value = -1
                r.Cells(Me.colNo.Index).Value = index + 1
                r.Cells(Me.colName.Index).Value = ""
                r.Cells(Me.colKana.Index).Value = ""
                r.Cells(Me.colAmount.Index).Value = ""
                r.Cells(Me.colCost.Index).Value = ""
                r.Cells(Me.colPrice.Index).Value = ""
                r.Cells(Me.colUp.Index).Value = ""
                r.Cells(Me.colDown.Index).Value = ""
                r.Cells(Me.colDelete.Index).Value = ""
                r.Cells(Me.colName.Index).ReadOnly = True
                r.Cells(Me.colAmount.Index).ReadOnly = True
                r.Cells(Me.colCost.Index).ReadOnly = True
                r.Cells(Me.colPrice.Index).ReadOnly = True
                r.Cells(Me.colPrice.Index).ReadOnly = True
            End If
        End Using
        Me.CalculationTotal()
        r.Cells(Me.colUp.Index).ReadOnly = False
        r.Cells(Me.colDown.Index).ReadOnly = False
        r.Cells(Me.colDelete.Index).ReadOnly = False
    End Sub

    ''' <summary>
    ''' Enter on an empty code cell opens the product search. A non-empty code is left to
    ''' dgv_CellEndEdit.
    ''' </summary>
    Private Sub dgv_EnterKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.EnterKeyDown
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case Me.colCode.Index
                If String.IsNullOrEmpty(Me.dgv(e.ColumnIndex, e.RowIndex).Value) = False Then Exit Sub
                Me.dgv.CurrentCell.Value = ""
                Me.tsbSearchProduct.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Clicks on the last row are ignored because it is the placeholder. Up and down move a row by
    ''' removing it and inserting it one place away, then renumber only the two rows involved. For
    ''' example, up on index 3 moves that row to index 2 with No 3, and the displaced row becomes
    ''' index 3 with No 4.
    ''' </summary>
    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' 空行のコントロール移動はできないようにする
        ' Button列の場合のみ イベント処理を実行
        If e.RowIndex = Me.dgv.Rows.Count - 1 Then
            Exit Sub
        End If
        Dim targetRow As DataGridViewRow = Nothing
        Select Case e.ColumnIndex
            Case Me.colDelete.Index
                DeleteRow(e.RowIndex)
                Exit Sub
            Case Me.colUp.Index
                ' The first row has nothing above it.
                If e.RowIndex < 1 Then Exit Sub
                targetRow = Me.dgv.Rows(e.RowIndex)
                Dim n As Integer = e.RowIndex - 1
                Me.dgv.Rows.Remove(targetRow)
                Me.dgv.ClearSelection()
                Me.dgv.Rows.Insert(n, targetRow)
                Me.dgv.Item(Me.colNo.Index, n).Value = e.RowIndex
                Me.dgv.Item(Me.colNo.Index, n + 1).Value = e.RowIndex + 1
                Me.dgv.Rows(n).Selected = True
            Case Me.colDown.Index
                If Me.dgv.Rows.Count - 1 <= e.RowIndex Then Exit Sub
                ' Stops a real row from moving below the placeholder row.
                If Me.dgv.Rows(e.RowIndex + 1).IsNewRow Then Exit Sub
                targetRow = Me.dgv.Rows(e.RowIndex)
                Dim n As Integer = e.RowIndex + 1
                Me.dgv.Rows.Remove(targetRow)
                Me.dgv.ClearSelection()
                Me.dgv.Rows.Insert(n, targetRow)
                Me.dgv.Item(Me.colNo.Index, n - 1).Value = e.RowIndex + 1
                Me.dgv.Item(Me.colNo.Index, n).Value = e.RowIndex + 2
                Me.dgv.Rows(n).Selected = True
        End Select
    End Sub
    ''' <summary>
    ''' Renumbers from the removed index to the end, including the placeholder row, so the numbers
    ''' stay 1-based and contiguous. The totals are then recomputed.
    ''' </summary>
    Private Sub DeleteRow(ByVal index As Integer)
        Dim targetRow As DataGridViewRow = Nothing
        targetRow = Me.dgv.Rows(index)
        Me.dgv.Rows.Remove(targetRow)
        targetRow.Dispose()
        targetRow = Nothing

        For i As Integer = index To Me.dgv.Rows.Count - 1
            Me.dgv.Item(Me.colNo.Index, i).Value = i + 1
        Next

        Me.CalculationTotal()
    End Sub

    ''' <summary>
    ''' The rows taken from the drop data are appended through SetDropItems, like the search
    ''' dialog's Add button.
    ''' </summary>
    Private Sub dgv_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv.DragDrop
        Dim rows As DataGridViewSelectedRowCollection = ComFunction.ProductsDataGridView_DragDrop(e)
        Me.SetDropItems(rows)
    End Sub
    Private Sub btnProductMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProductMaster.Click
        Using d As New FormMasterProduct()
            d.ShowDialog(Me)
        End Using

        ' After the product master is edited, each real row is looked up again. Rows that match
        ' are reset to amount 1 and the master price, and rows whose code no longer matches become
        ' tagged False.
        For Each r As DataGridViewRow In Me.dgv.Rows
            If r.IsNewRow Then Continue For
            Me.GetProductInformation(r.Index)
        Next

    End Sub
    ''' <summary>
    ''' The dialog is modeless and only one instance is allowed. The handlers attached here are
    ''' removed in DialogProductSearch_FormClosed.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchProduct.Click
        If Not Me.dlgProductSearch Is Nothing Then
            Exit Sub
        End If

        Me.dlgProductSearch = New DialogSearchProduct()
        AddHandler Me.dlgProductSearch.FormClosed, AddressOf DialogProductSearch_FormClosed
        AddHandler Me.dlgProductSearch.AddButton.Click, AddressOf DialogProductSearch_AddButton_Click

        'ダイアログを表示する
        Me.dlgProductSearch.Show(Me)
    End Sub

    Private Sub btnClearList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClear.Click
        Dim m As String = _
    "商品の一覧をクリアーします。

よろしいですか？"
        If MsgBox(m, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Me.dgv.Rows.Clear()
        ' Clearing rows also removes the placeholder, and switching row adding off and on
        ' recreates it through dgv_RowsAdded.
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToAddRows = True
    End Sub

    ''' <summary>
    ''' Detaches both handlers, disposes the dialog and resets the field so the next search click
    ''' can create a new one.
    ''' </summary>
    Private Sub DialogProductSearch_FormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.dlgProductSearch Is Nothing Then
            Exit Sub
        End If
        RemoveHandler Me.dlgProductSearch.FormClosed, AddressOf DialogProductSearch_FormClosed
        RemoveHandler Me.dlgProductSearch.AddButton.Click, AddressOf DialogProductSearch_AddButton_Click
        Me.dlgProductSearch.Dispose()
        Me.dlgProductSearch = Nothing
    End Sub

    ''' <summary>
    ''' Appends the dialog's selected rows while the dialog stays open, so Add can be pressed
    ''' several times.
    ''' </summary>
    Private Sub DialogProductSearch_AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.dlgProductSearch Is Nothing Then
            Exit Sub
        End If

        Me.SetDropItems(Me.dlgProductSearch.SelectedRows)
    End Sub

    ''' <summary>
    ''' The button caption doubles as its state: the select caption opens the customer chooser and
    ''' the other caption unlinks the customer. Cancelling the chooser exits before the official
    ''' combo reloads. Any other result copies the chosen id, and the name is only locked when that
    ''' id is positive.
    ''' </summary>
    Private Sub btnSelectCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectCustomer.Click
        If Me.btnSelectCustomer.Text = "顧客選択" Then
            Using d As New DialogSelectCustomer With {.MultiSelect = False}
                If d.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

                Me.CustomerId = d.SelectedCustomerData.CustomerId
                If 0 < Me.CustomerId Then
                    Me.txtCustomerName.Text = d.SelectedCustomerData.CustomerName
                    Me.txtCustomerName.ReadOnly = True
                    Me.btnSelectCustomer.Text = "クリア"
                End If
            End Using
        Else
            Me.CustomerId = -1L
            Me.txtCustomerName.Text = ""
            Me.txtCustomerName.ReadOnly = False
            Me.btnSelectCustomer.Text = "顧客選択"
        End If
        CustomerData.InitOfficialComboBox(Me.cmbOfficial, Me.CustomerId, "")
    End Sub
    Private Sub _btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Handles both the save and delete buttons. The handler leaves the form open whenever SaveData
    ''' or DeleteData returns False. On success IsChanged is cleared before Close, so closing sees
    ''' no pending changes.
    ''' </summary>
    Private Sub _btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click, tsbSave.Click
        If False = DataBase.CheckWritePermission(True) Then Return

        ' 未確定のセルがあるようなので、一度確定する
        Me.dgv.EndEdit()

        ' 明細の行ヘッダーのボタン押された時も、未確定セルを確定する
        Me.dttSalesDate.Focus()
        ' Moving focus out of the grid and through the date box commits pending cell edits and
        ' runs dttSalesDate_Leave, which recomputes the totals before they are saved.
        Me.txtCustomerName.Focus()

        Select Case Me.ThisEditMode
            Case EditMode.Insert, EditMode.Update
                If False = Me.SaveData() Then Exit Sub
            Case EditMode.Delete
                If False = Me.DeleteData() Then Exit Sub
        End Select
        Me.IsChanged = False
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Validates the input first. Without a linked customer the user chooses one of three options:
    ''' create a customer and use its new id, save with the typed name, or link an existing
    ''' customer, which opens the chooser and cancels this save so the user saves again. The
    ''' placeholder row is switched off so Rows.Count and InsertDetailRows see only real lines.
    ''' </summary>
    Private Function SaveData() As Boolean
        If False = Me.CheckInputData() Then Return False

        If Me.CustomerId < 0 Then
            Dim result As DialogConfirmMakeCustomer.Result = DialogConfirmMakeCustomer.Result.Save
            Using confirm As New DialogConfirmMakeCustomer()
                If confirm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return False
                result = confirm.SelectedResult
            End Using

            Select Case result
                Case DialogConfirmMakeCustomer.Result.MakeCustomer
                    Using customer As New DialogInsertCustomerFromSales(Me.txtCustomerName.Text)
                        If customer.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return False
                        Me.CustomerId = customer.NewCustomerId
                        Me.txtCustomerName.Text = customer.CustomerName
                    End Using
                Case DialogConfirmMakeCustomer.Result.Save
                Case DialogConfirmMakeCustomer.Result.Connect
                    Me.btnSelectCustomer.PerformClick()
                    Return False
            End Select
        End If

        Me.CalculationTotal()
        ' 確定されていない行を確定（ここで確定しないと確定されないみたい）
        Me.dgv.AllowUserToAddRows = False

        'SQL設定
        Dim dataHeader As New Dictionary(Of String, Object)
        Dim dataDetail As New Dictionary(Of String, Object)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            Dim index As Long = -1L
            If Me.ThisEditMode = EditMode.Insert Then
                ' Takes the top SALES_ID in descending order and adds one, so a current maximum of
                ' 57 gives 58. Inserting a stub row with the id and creation time lets insert mode
                ' share the update path below.
                index = CType(ma.ExecuteScalar("SALES_ID", "T_SALES", "", "SALES_ID DESC", 0), Long)
                index += 1
                Me.SalesId = index
                dataHeader("SALES_ID") = Me.SalesId
                dataHeader("LST_ADD_DATE") = Now().ToString("yyyy/MM/dd HH:mm:ss")
                ma.InsertData("T_SALES", dataHeader, True, False)
            End If
            ' SALES_ID is the key used by both the header update and the detail delete.
            dataDetail("SALES_ID") = Me.SalesId
            ' Combines the date box with the raw combo text, so hour 9 and minute 5 give a time
            ' part of "9:5:00".
            Dim salesDate As String = _
                String.Format("{0:yyyy/MM/dd} {1}:{2}:00", CDate(Me.dttSalesDate.Text), Me.cmbHour.Text, Me.cmbMinute.Text)

            ' Cleared so the SALES_ID and LST_ADD_DATE used for the insert are not written again
            ' by the update.
            dataHeader.Clear()
            dataHeader("CUSTOMER_ID") = Me.CustomerId
            ' A linked customer stores the current master name. An unlinked sale stores the typed
            ' text.
            dataHeader("CUSTOMER_NAME") = _
                If(Me.CustomerId < 0, Me.txtCustomerName.Text, Me.GetCustomerName(ma))
            dataHeader("SALES_DATE") = salesDate
            ' The labels hold currency text written by CalculationTotal, which is parsed back into
            ' Decimal here.
            dataHeader("SUBTOTAL") = CType(Me.lblSubtotal.Text, Decimal)
            dataHeader("TAX") = CType(Me.lblTax.Text, Decimal)
            dataHeader("ADJUST") = CType(Me.ltbAdjust.Text, Decimal)
            dataHeader("TOTAL") = CType(Me.lblTotal.Text, Decimal)
            dataHeader("DETAIL_CNT") = Me.dgv.Rows.Count
            dataHeader("CUSTOMER_TANTOU_NAME") = Me.cmbOfficial.Text
            dataHeader("TANTOU_ID") = Me.cmbTantou.SelectedValue
            dataHeader("MEMO") = Me.txtMemo.Text
            dataHeader("LST_UPD_DATE") = Now().ToString("yyyy/MM/dd HH:mm:ss")
            ma.UpdateData("T_SALES", dataHeader, dataDetail, True, False)
            ' All existing detail lines are deleted and rewritten from the grid, so reordering and
            ' removed rows are persisted. Nothing is kept until Commit.
            ma.DeleteData("T_SALES_DETAIL", dataDetail, True, False)
            Me.InsertDetailRows(ma)
            ma.Commit()
        End Using
        SystemSounds.Asterisk.Play()
        Return True
    End Function
    ''' <summary>
    ''' 顧客名の取得
    ''' </summary>
    ''' <param name="ma">db接続アシストクラス</param>
    Private Function GetCustomerName(ByVal ma As MDBAssist) As String
        Dim sql As String = "SELECT CUSTOMER_NAME FROM M_CUSTOMER WHERE CUSTOMER_ID = @wh_ID"
        Dim data As New Dictionary(Of String, Object)
        data("@wh_ID") = Me.CustomerId
        Dim customerName As String = CType(ma.ExecuteScalar(sql, data, ""), String)
        Return customerName
    End Function
    ''' <summary>
    ''' 売上明細登録
    ''' </summary>
    ''' <param name="ma">db接続アシストクラス</param>
    Private Sub InsertDetailRows(ByVal ma As MDBAssist)
        Dim dataDetail As New Dictionary(Of String, Object)
        For Each r As DataGridViewRow In Me.dgv.Rows
            dataDetail.Clear()
            dataDetail("SALES_ID") = Me.SalesId
            dataDetail("PRODUCT_NO") = r.Index
            dataDetail("PRODUCT_ID") = r.Cells(Me.colProductId.Index).Value
            dataDetail("PRODUCT_NAME") = r.Cells(Me.colName.Index).Value
            dataDetail("PRODUCT_KANA") = r.Cells(Me.colKana.Index).Value
            dataDetail("AMOUNT") = r.Cells(Me.colAmount.Index).Value
            dataDetail("COST") = r.Cells(Me.colCost.Index).Value
            dataDetail("PRICE") = r.Cells(Me.colPrice.Index).Value
            ma.InsertData("T_SALES_DETAIL", dataDetail, True, False)
        Next
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the header and all its detail lines by SALES_ID and
    ''' commits both together.
    ''' </summary>
    Private Function DeleteData() As Boolean
        If False = DataBase.CheckWritePermission(True) Then Return False

        Dim cnf As String = _
"現在表示中のデータを削除します。

よろしいですか？"
        If MsgBox(cnf, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return False
        Dim data As New Dictionary(Of String, Object)
        data("SALES_ID") = Me.SalesId
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            ma.DeleteData("T_SALES", data, True, False)
            ma.DeleteData("T_SALES_DETAIL", data, True, False)
            ma.Commit()
        End Using
        SystemSounds.Asterisk.Play()
        Return True
    End Function
    ''' <summary>
    ''' Requires a valid sales date and, on every real row, a True tag and a non-empty code. The
    ''' first failing row is selected and put into edit mode so the user can correct it.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim message As String = ""

        If False = Me.dttSalesDate.IsDate Then
            Me.dttSalesDate.Focus()
            message = "売上日が設定されていません。"
            MsgBox(message, vbOKOnly Or MsgBoxStyle.Information, Me.Text)
            Return False
        End If

        ' 空欄がある場合は登録できない
        For Each r As DataGridViewRow In Me.dgv.Rows
            If r.IsNewRow Then Continue For
            If r.Tag = False OrElse String.IsNullOrEmpty(r.Cells(colCode.Index).Value) Then
                r.Selected = True
                dgv.CurrentCell = r.Cells(colCode.Index)
                message = "商品コードが正しく入力されていない行があります。"
                MsgBox(message, vbOKOnly Or MsgBoxStyle.Information, Me.Text)
                Me.dgv.BeginEdit(True)
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Selected rows are sorted by their source index so they are appended in source order, not in
    ''' the order they were clicked. Rows tagged False (failed lookups) are removed first. The
    ''' source is read by position: id 0, code 2, name 3, kana 4, and column 6 for both cost and
    ''' price, with amount 1.
    ''' </summary>
    Private Sub SetDropItems(ByVal rows As DataGridViewSelectedRowCollection)
        Dim sortedRows As IOrderedEnumerable(Of DataGridViewRow) _
            = From row As DataGridViewRow In rows.Cast(Of Object)() Order By row.Index
        Dim rowItems As List(Of Object) = Nothing
        Dim targetRow As DataGridViewRow = Nothing
        Dim n As Integer
        ' ドロップされた行を末尾に追加していく
        Me.dgv.AllowUserToAddRows = False

        ' The loop runs backwards so removing a row does not shift indexes it has not visited yet.
        For i As Integer = Me.dgv.Rows.Count - 1 To 0 Step -1
            If Not CType(Me.dgv.Rows(i).Tag, Boolean) Then
                Me.dgv.Rows.RemoveAt(i)
            End If
        Next

        rowItems = New List(Of Object)
        For Each r In sortedRows
            rowItems.Clear()
            rowItems.Add(r.Cells(0).Value)
            rowItems.Add(dgv.Rows.Count + 1)
            rowItems.Add(r.Cells(2).Value)
            rowItems.Add(r.Cells(3).Value)
            rowItems.Add(r.Cells(4).Value)
            rowItems.Add(1)
            rowItems.Add(CType(r.Cells(6).Value, Decimal).ToString(SalesConfig.PriceFormat))
            rowItems.Add(CType(r.Cells(6).Value, Decimal).ToString("C0"))
            ' The three empty values fill the up, down and delete columns, making eleven values in
            ' grid column order.
            rowItems.Add("")
            rowItems.Add("")
            rowItems.Add("")
            n = Me.dgv.Rows.Add(rowItems.ToArray)
            targetRow = Me.dgv.Rows(n)
            targetRow.Cells(Me.colCode.Index).ReadOnly = False
            targetRow.Cells(Me.colName.Index).ReadOnly = False
            targetRow.Cells(Me.colAmount.Index).ReadOnly = False
            targetRow.Cells(Me.colCost.Index).ReadOnly = False
            targetRow.Cells(Me.colPrice.Index).ReadOnly = True
            targetRow.Cells(Me.colUp.Index).ReadOnly = False
            targetRow.Cells(Me.colDown.Index).ReadOnly = False
            targetRow.Cells(Me.colDelete.Index).ReadOnly = False
        Next
        Me.dgv.AllowUserToAddRows = True
        Me.CalculationTotal()
    End Sub

    ''' <summary>
    ''' Draws a vertical gradient from white to light grey at the label's size and sets it as the
    ''' label's image.
    ''' </summary>
    Private Sub DrawHeaderLabel(ByVal lbl As Label)

        Dim bmp As Bitmap = New Bitmap(lbl.Width, lbl.Height)

        Using g As Graphics = Graphics.FromImage(bmp)

            Using lgbr As LinearGradientBrush = New LinearGradientBrush(g.VisibleClipBounds, Color.White, Color.LightGray, LinearGradientMode.Vertical)

                g.FillRectangle(lgbr, g.VisibleClipBounds)
            End Using
        End Using
        lbl.Image = bmp
    End Sub

    ''' <summary>
    ''' Non-numeric or out-of-range text is reset to 0: hours must be 0 to 23 and minutes 0 to 59,
    ''' so "25" or "x" in the hour box becomes 0.
    ''' </summary>
    Private Sub cmbHour_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHour.Leave, cmbMinute.Leave
        If sender Is Me.cmbHour Then
            Dim h As String = Me.cmbHour.Text
            If Not IsNumeric(h) Then
                Me.cmbHour.Text = 0
            Else
                If CType(h, Integer) < 0 OrElse 24 <= CType(h, Integer) Then
                    Me.cmbHour.Text = 0
                End If
            End If
        ElseIf sender Is Me.cmbMinute Then
            Dim m As String = Me.cmbMinute.Text
            If Not IsNumeric(m) Then
                Me.cmbMinute.Text = 0
            Else
                If CType(m, Integer) < 0 OrElse 60 <= CType(m, Integer) Then
                    Me.cmbMinute.Text = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The sales date selects the SalesConfig used for tax, so changing it recomputes the totals.
    ''' </summary>
    Private Sub dttSalesDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dttSalesDate.Leave
        Me.CalculationTotal()
    End Sub

    ''' <summary>
    ''' Sends the base form's save request through the save button, so it gets the same permission
    ''' check, validation and close behaviour.
    ''' </summary>
    Private Sub FormEditSales_NeedToSave(sender As Object, e As EventArgs) Handles Me.NeedToSave
        Me.tsbSave.PerformClick()
    End Sub
End Class
End Namespace
