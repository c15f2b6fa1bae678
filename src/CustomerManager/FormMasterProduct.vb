' A product master screen that searches enabled product rows joined to their group, lists them in
' a sortable grid and hands insert, edit, delete and group maintenance to dialog forms.
' ProductData is both the row model and the owner of its own SQL: it loads from a reader, saves,
' soft-deletes, proposes the next code and checks for duplicate codes. The form turns the search
' controls into a parameterised WHERE clause, runs the list query and a count query with the same
' parameters, and rebinds the grid while keeping the previously selected product selected. Most
' actions end by clicking the search button, so the grid is always rebuilt from the database.
Imports Fensavex.DB
Imports System.Drawing
Imports Fensavex.Forms
Imports System.Windows.Forms
Imports Fensavex.Controls
Imports System.Linq

Namespace CustomerManager
Public Class FormMasterProduct
    Inherits BaseForm

#Region " inner class "

    ''' <summary>
    ''' Row model for one M_PRODUCT record; a negative ProductId marks a product not yet stored,
    ''' which changes what Save does.
    ''' </summary>
    Public Class ProductData

        ''' <summary>
        ''' The query ends in a WHERE condition so callers can append " AND " plus further
        ''' conditions, as getProducts does.
        ''' </summary>
        Public Shared Function GetSql() As String
            Dim sql As String = ""
            sql &= " SELECT"
            sql &= "   *"
            sql &= " FROM"
            sql &= "   M_PRODUCT MP"
            sql &= "   LEFT OUTER JOIN"
            sql &= "   M_PRODUCT_GROUP MPG"
            sql &= "   ON MP.PRODUCT_GROUP_ID = MPG.GROUP_ID"
            sql &= " WHERE"
            sql &= "   MP.ENABLED = " & 1
            sql &= " "
            Return sql
        End Function

        ''' <summary>
        ''' Keeps the same FROM, JOIN and ENABLED condition as GetSql, so the count matches the list
        ''' once both get the same appended WHERE clause.
        ''' </summary>
        Public Shared Function GetCountSql() As String
            Dim sql As String = ""
            sql &= " SELECT"
            sql &= "   COUNT(*) AS CNT"
            sql &= " FROM"
            sql &= "   M_PRODUCT MP"
            sql &= "   LEFT OUTER JOIN"
            sql &= "   M_PRODUCT_GROUP MPG"
            sql &= "   ON MP.PRODUCT_GROUP_ID = MPG.GROUP_ID"
            sql &= " WHERE"
            sql &= "   MP.ENABLED = " & 1
            sql &= " "
            Return sql
        End Function

#Region " constructor "

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Reads the reader's current row; any column the reader lacks falls back to the given
        ''' default, so ids become -1, texts "" and the price 0.
        ''' </summary>
        Public Sub New(ByVal ma As MDBAssist)
            ProductId = ma("PRODUCT_ID", -1)
            ProductCode = ma("PRODUCT_CODE", "")
            ProductName = ma("PRODUCT_NAME", "")
            ProductKana = ma("PRODUCT_KANA", "")
            ProductGroupId = ma("PRODUCT_GROUP_ID", -1)
            Price = ma("PRICE", 0)
            Biko = ma("BIKO", "")

        End Sub

#End Region

#Region " properties "

        ''' <summary>
        ''' Display row number assigned by getProducts after sorting; it stays -1 until then and is
        ''' never stored.
        ''' </summary>
        Public Property No() As Integer = -1

        Public Property ProductId() As Integer = -1

        Public Property ProductCode() As String = ""

        ''' <summary>
        ''' Numeric codes sort by value and all others sort after them, e.g. "9" gives 9, "10" gives
        ''' 10, and "A1" gives Long.MaxValue.
        ''' </summary>
        Public ReadOnly Property SortProductCode() As Long
            Get
                If Not IsNumeric(ProductCode) Then
                    Return Long.MaxValue
                Else
                    Return CLng(ProductCode)
                End If
            End Get
        End Property

        Public Property ProductName() As String = ""

        Public Property ProductKana() As String = ""

        Public Property ProductGroupId() As Integer = -1

        Public Property Price() As Decimal = 0D

        Public Property Biko() As String = ""
#End Region

#Region " method "

        Public Sub Reload()
            Using ma As New MDBAssist(MDBAssist.OpenMode.SELECT)
                Reload(ma)
            End Using
        End Sub

        ''' <summary>
        ''' Re-reads the stored row by ProductId; if no row matches, the properties keep their
        ''' current values.
        ''' </summary>
        Public Sub Reload(ByVal ma As MDBAssist)
            Dim sql As String = "SELECT * FROM M_PRODUCT WHERE PRODUCT_ID = " & ProductId
            ma.ExecuteReader(sql)
            While ma.Read
                Me.ProductId = ma("PRODUCT_ID", -1)
                Me.ProductCode = ma("PRODUCT_CODE", "")
                Me.ProductName = ma("PRODUCT_NAME", "")
                Me.ProductKana = ma("PRODUCT_KANA", "")
                Me.ProductGroupId = ma("PRODUCT_GROUP_ID", -1)
                Me.Price = ma("PRICE", 0)
                Me.Biko = ma("BIKO", "")
            End While
        End Sub

        ''' <summary>
        ''' Opens its own write connection and commits after the overload runs; callers that pass a
        ''' connection must commit themselves.
        ''' </summary>
        Public Sub Save()
            Using ma As New MDBAssist(MDBAssist.OpenMode.WRITE)
                Save(ma)
                ma.Commit()
            End Using
        End Sub

        Public Sub Save(ByVal ma As MDBAssist)
            Dim param As New Dictionary(Of String, Object)
            Dim wh As New Dictionary(Of String, Object)
            ' One timestamp string is used for every date column written in this call, so a new
            ' row gets equal add and update dates.
            Dim dt As String = Now.ToString("yyyy/MM/dd HH:mm:ss")

            ' A new product first gets an id of the highest stored PRODUCT_ID plus one (e.g. 41
            ' gives 42) and a stub row with only id, dates and ENABLED; the update below then
            ' writes the field values for new and existing rows alike.
            If ProductId < 0 Then
                Dim max As Integer = ma.ExecuteScalar("PRODUCT_ID", "M_PRODUCT", "", "PRODUCT_ID DESC", 0)
                ProductId = max + 1

                param("PRODUCT_ID") = ProductId
                param("LST_ADD_DATE") = dt
                param("LST_UPD_DATE") = dt
                param("ENABLED") = 1
                ma.InsertData("M_PRODUCT", param, True, False)
                ' Cleared so the update below does not rewrite PRODUCT_ID or LST_ADD_DATE.
                param.Clear()
            End If

            param("PRODUCT_CODE") = ProductCode
            param("PRODUCT_NAME") = ProductName
            param("PRODUCT_KANA") = ProductKana
            param("PRODUCT_GROUP_ID") = ProductGroupId
            param("PRICE") = Price
            param("BIKO") = Biko
            param("LST_UPD_DATE") = dt

            wh("PRODUCT_ID") = ProductId

            ma.UpdateData("M_PRODUCT", param, wh, True, False)
        End Sub

        Public Sub Delete()
            Using ma As New MDBAssist(MDBAssist.OpenMode.WRITE)
                Delete(ma)
                ma.Commit()
            End Using
        End Sub

        ''' <summary>
        ''' A logical delete: the row stays but ENABLED becomes 0, and every query in this form
        ''' filters on ENABLED = 1, so the product drops out of lists, code numbering and duplicate
        ''' checks.
        ''' </summary>
        Public Sub Delete(ByVal ma As MDBAssist)
            Dim param As New Dictionary(Of String, Object)
            Dim wh As New Dictionary(Of String, Object)

            param("ENABLED") = 0
            param("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

            wh("PRODUCT_ID") = ProductId

            ma.UpdateData("M_PRODUCT", param, wh, True, False)
        End Sub

        Public Sub SetNewCode()
            Using ma As New MDBAssist(MDBAssist.OpenMode.SELECT)
                SetNewCode(ma)
            End Using
        End Sub

        ''' <summary>
        ''' Takes the highest code among enabled products, ordered numerically first, then adds one
        ''' while keeping the width with zero padding: "0099" gives "0100", and "999" gives "1000".
        ''' A non-numeric highest code leaves the code empty.
        ''' </summary>
        Public Sub SetNewCode(ByVal ma As MDBAssist)
            Dim wh As String = "ENABLED = " & 1
            Dim max As String = ma.ExecuteScalar("PRODUCT_CODE", "M_PRODUCT", wh, "VAL(PRODUCT_CODE) DESC, PRODUCT_CODE DESC", 0)
            If IsNumeric(max) Then
                ProductCode = (CLng(max) + 1).ToString("0".PadLeft(max.Length, "0"c))
            Else
                ProductCode = ""
            End If
        End Sub

        ''' <summary>
        ''' Opens its own read connection and returns the overload's result.
        ''' </summary>
        Public Function CheckOverlap() As Boolean
            Dim b As Boolean = False
            Using ma As New MDBAssist(MDBAssist.OpenMode.SELECT)
                b = CheckOverlap(ma)
            End Using
            Return b
        End Function

        ''' <summary>
        ''' Returns True when no other enabled product uses the same code, so True means the code is
        ''' free. The id test excludes the product itself, so an update that keeps its code passes,
        ''' and a new product with id -1 is compared against every row.
        ''' </summary>
        Public Function CheckOverlap(ByVal ma As MDBAssist) As Boolean
            Dim sql As String = ""
            sql &= " SELECT TOP 1"
            sql &= "   *"
            sql &= " FROM"
            sql &= "   M_PRODUCT"
            sql &= " WHERE"
            sql &= "   PRODUCT_ID <> @wh_ID"
            sql &= "   AND PRODUCT_CODE = @wh_CODE"
            sql &= "   AND ENABLED = " & 1
            sql &= " "
            Dim param As New Dictionary(Of String, Object)
            param("@wh_ID") = ProductId
            param("@wh_CODE") = ProductCode

            Dim stamp As Object = ma.ExecuteScalar(sql, param, Nothing)
            Return stamp Is Nothing
        End Function
#End Region

    End Class

#End Region

#Region " private member "

    ''' <summary>
    ''' Binding list behind the grid; getProducts replaces it on each search.
    ''' </summary>
    Private sbl As SortBindingList(Of ProductData)

#End Region

#Region " constructor "

    ''' <summary>
    ''' Columns come only from the designer. The group column gets its lookup items before any data
    ''' is bound.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.EscapeButton = tsbExit
        dgv.AutoGenerateColumns = False

        setProductGroupMaster()
    End Sub

#End Region

#Region " form event "

    Private Sub FormMasterProduct_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub FormMasterProduct_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        DataBase.Master.InitProductGroupComboBox(Me.cmbProductGroup, "")
    End Sub

    ''' <summary>
    ''' DoEvents lets the form paint before the first search. The columns are sized to their
    ''' contents once, then set back to NotSet so later searches do not resize them by themselves.
    ''' </summary>
    Private Sub FormMasterProduct_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Application.DoEvents()
        btnSearch.PerformClick()

        colNo.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        colCode.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        colName.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        colKana.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        colGroup.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        colPrice.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        dgv.Invalidate()

        colNo.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colCode.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colName.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colKana.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colGroup.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        colPrice.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    Private Sub _btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        getProducts()
    End Sub

    ''' <summary>
    ''' Clears the criteria without searching; getWhere applies a group filter only for a combo
    ''' index above 0.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        txtCode.Text = ""
        txtName.Text = ""
        txtKana.Text = ""
        ltbPrice1.Text = ""
        ltbPrice2.Text = ""
        cmbProductGroup.SelectedValue = -1
    End Sub

    ''' <summary>
    ''' One handler for every toolbar button, which picks the branch by sender. editPd is set only
    ''' for insert and single-row update, so only those actions reselect a product after OK.
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbExit.Click, tsbMaster.Click
        Dim selID As Long = -1
        Dim editPd As ProductData = Nothing
        Dim selectedCount As Integer = dgv.SelectedRows.Count

        Dim drOpen As DialogResult = Windows.Forms.DialogResult.Cancel

        Dim frm As Form = Nothing

        Select Case True
            Case sender Is tsbInsert
                editPd = New ProductData
                frm = New FormEditMasterProduct(EditMode.Insert, editPd)

            ' One selected row opens the single editor; several open the bulk editor with the
            ' selected rows in grid order.
            Case sender Is tsbUpdate
                If selectedCount <= 0 Then
                    Return
                ElseIf selectedCount = 1 Then
                    Dim pd As ProductData = CType(dgv.SelectedRows(0).DataBoundItem, ProductData)
                    editPd = pd
                    frm = New FormEditMasterProduct(EditMode.Update, pd)
                Else
                    Dim lpd As IEnumerable(Of ProductData) = getSelectedProductData()
                    frm = New FormBulkEditMasterProduct(EditMode.Update, lpd)
                End If

            Case sender Is tsbDelete
                If selectedCount <= 0 Then
                    Return
                ElseIf selectedCount = 1 Then
                    Dim pd As ProductData = CType(dgv.SelectedRows(0).DataBoundItem, ProductData)
                    frm = New FormEditMasterProduct(EditMode.Delete, pd)
                Else
                    Dim lpd As IEnumerable(Of ProductData) = getSelectedProductData()
                    frm = New FormBulkEditMasterProduct(EditMode.Delete, lpd)
                End If

            Case sender Is tsbMaster
                frm = New FormMasterCommon(MasterType.ProductGroup)

            Case sender Is tsbExit
                DialogResult = Windows.Forms.DialogResult.Cancel
                Close()
                Return
        End Select

        ' The dialog is disposed once its modal session ends.
        If Not frm Is Nothing Then
            Using frm
                drOpen = frm.ShowDialog(Me)
            End Using
        End If

        ' After group maintenance the search combo and the grid's group lookup are rebuilt, since
        ' group names may have changed. A bulk edit is followed by a search whatever its result.
        If sender Is tsbMaster Then
            DataBase.Master.InitProductGroupComboBox(cmbProductGroup, "")
            setProductGroupMaster()
        ElseIf TypeOf frm Is FormBulkEditMasterProduct Then
            btnSearch.PerformClick()
        End If

        ' After OK the grid is re-searched, then the edited product's row is selected by id. This
        ' replaces the selection getProducts restored; when editPd is unset, selID stays -1.
        If drOpen = Windows.Forms.DialogResult.OK Then
            If editPd IsNot Nothing Then
                selID = editPd.ProductId
            End If
            btnSearch.PerformClick()
            For Each row As DataGridViewRow In dgv.Rows
                If selID = row.Cells(colProductId.Index).Value Then
                    dgv.ClearSelection()
                    row.Selected = True
                    Return
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Update and delete are enabled only while at least one row is selected.
    ''' </summary>
    Private Sub dgv_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.SelectionChanged
        Dim rowCount As Integer = dgv.SelectedRows.Count
        tsbUpdate.Enabled = (0 < rowCount)
        tsbDelete.Enabled = (0 < rowCount)

        ' Button captions switch to bulk wording when more than one row is selected, matching the
        ' dialogs opened in tsbFunction_Click.
        If 1 < rowCount Then
            tsbUpdate.Text = "一括編集(&E)"
            tsbDelete.Text = "一括削除(&D)"
            tsbUpdate.ToolTipText = "選択されている商品データをまとめて編集します。"
            tsbDelete.ToolTipText = "選択されている商品データをまとめて削除します。"
        Else
            tsbUpdate.Text = "編集(&E)"
            tsbDelete.Text = "削除(&D)"
            tsbUpdate.ToolTipText = "選択されている商品データを編集します。"
            tsbDelete.ToolTipText = "選択されている商品データを削除します。"
        End If
    End Sub

    ''' <summary>
    ''' Header clicks come with row index -1 and are ignored; a double-click on a data row acts as
    ''' the edit button.
    ''' </summary>
    Private Sub dgv_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        If e.RowIndex < 0 Then
            Return
        End If
        tsbUpdate.PerformClick()
    End Sub

    ''' <summary>
    ''' The group column shows values through its lookup list; a product whose group id has no entry
    ''' there would raise an error. That error is swallowed for this column only.
    ''' </summary>
    Private Sub dgv_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv.DataError
        If e.ColumnIndex = colGroup.Index Then
            e.Cancel = True
            e.ThrowException = False
        End If
    End Sub

#End Region

#Region " private method "

    ''' <summary>
    ''' Fills param with the values and returns conditions joined by AND; "1 = 1" keeps the clause
    ''' non-empty. Text fields match anywhere, so "12" finds "A120". Both price bounds are
    ''' inclusive, and a bound whose text is not numeric is ignored, e.g. 100 and "x" give only
    ''' PRICE &gt;= 100.
    ''' </summary>
    Private Function getWhere(ByVal param As Dictionary(Of String, Object)) As String
        Dim __where As New List(Of String)
        __where.Add("1 = 1")
        __where.Add("MP.ENABLED = " & 1)
        If Not ComExtend.IsEmpty(txtCode) Then
            __where.Add("MP.PRODUCT_CODE LIKE @wh_PRODUCT_CODE")
            param("@wh_PRODUCT_CODE") = "%" & txtCode.Text & "%"
        End If

        If Not ComExtend.IsEmpty(txtName) Then
            __where.Add("MP.PRODUCT_NAME LIKE @wh_PRODUCT_NAME")
            param("@wh_PRODUCT_NAME") = "%" & txtName.Text & "%"
        End If

        If Not ComExtend.IsEmpty(txtKana) Then
            __where.Add("MP.PRODUCT_KANA LIKE @wh_PRODUCT_KANA")
            param("@wh_PRODUCT_KANA") = "%" & txtKana.Text & "%"
        End If

        If 0 < cmbProductGroup.SelectedIndex Then
            __where.Add("MP.PRODUCT_GROUP_ID = @wh_PRODUCT_GROUP_ID")
            param("@wh_PRODUCT_GROUP_ID") = cmbProductGroup.SelectedValue
        End If

        If Not ComExtend.IsEmpty(ltbPrice1) AndAlso IsNumeric(ltbPrice1.Text) Then
            __where.Add("@wh_PRICE1 <= MP.PRICE")
            param("@wh_PRICE1") = CDec(ltbPrice1.Text)
        End If
        If Not ComExtend.IsEmpty(ltbPrice2) AndAlso IsNumeric(ltbPrice2.Text) Then
            __where.Add("MP.PRICE <= @wh_PRICE2")
            param("@wh_PRICE2") = CDec(ltbPrice2.Text)
        End If

        Dim where As String = String.Join(" AND ", __where.ToArray)
        Return where
    End Function

    ''' <summary>
    ''' Remembers the selected product's id before rebuilding, so the selection survives a
    ''' re-search.
    ''' </summary>
    Private Sub getProducts()
        Dim selID As Integer = -1
        Dim total As Integer = 0

        Dim lpd As New List(Of ProductData)
        Dim sql As String = ProductData.GetSql()
        Dim countSql As String = ProductData.GetCountSql()
        Dim param As New Dictionary(Of String, Object)
        Dim where As String = getWhere(param)
        sql &= " AND " & where
        countSql &= " AND " & where

        Try
            Me.Cursor = Cursors.WaitCursor
            If 0 < dgv.SelectedRows.Count Then
                selID = CType(dgv.SelectedRows(0).DataBoundItem, ProductData).ProductId
            End If

            Using ma As New MDBAssist(MDBAssist.OpenMode.SELECT)
                ma.ExecuteReader(sql, param)
                While ma.Read
                    Dim pd As New ProductData(ma)
                    lpd.Add(pd)
                    ' Unless "all" is checked, reading stops at 100 rows in the order the database
                    ' returns them, and the in-memory sort below applies only to those rows.
                    If Not cbAll.Checked AndAlso
                            100 <= lpd.Count Then
                        Exit While
                    End If
                End While
                ' With the limit active, the total comes from the count query so the label can
                ' show how many rows matched in all.
                If cbAll.Checked Then
                    total = lpd.Count
                Else
                    total = ma.ExecuteScalar(countSql, param, 0)
                End If
            End Using


            ' Orders by numeric value, then by text to break ties, e.g. "2", "10", "A1", "B1".
            ' Numbers follow this order, starting at 1.
            Dim ol = From pd In lpd Order By pd.SortProductCode, pd.ProductCode
            sbl = New SortBindingList(Of ProductData)
            For Each pd As ProductData In ol
                pd.No = sbl.Count + 1
                sbl.Add(pd)
            Next

            ' The old list is emptied and unbound before the new one is bound.
            If Not dgv.DataSource Is Nothing Then
                If TypeOf dgv.DataSource Is SortBindingList(Of ProductData) Then
                    CType(dgv.DataSource, SortBindingList(Of ProductData)).Clear()
                End If
                dgv.DataSource = Nothing
            End If

            dgv.DataSource = sbl

            colPrice.DefaultCellStyle.Format = SalesConfig.PriceFormat

            ' The label's Tag holds the format text, with {0} as rows shown and {1} as rows
            ' matched. The hint shows when they differ, e.g. 100 of 250.
            lblCount.Text = String.Format(CStr(lblCount.Tag), ol.Count, total)
            lblHint.Visible = Not total = ol.Count

            ' Selects the remembered product again and scrolls to it if it is off screen.
            For Each row As DataGridViewRow In dgv.Rows
                Dim pd As ProductData = CType(row.DataBoundItem, ProductData)
                If pd.ProductId = selID Then
                    dgv.ClearSelection()
                    row.Selected = True
                    If Not row.Displayed Then
                        dgv.FirstDisplayedScrollingRowIndex = row.Index
                    End If
                    Exit For
                End If
            Next
        Finally
            ' The Finally block restores the cursor even when the query fails.
            lpd.Clear()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The DataSource is cleared first, so member names are set before the new items are bound.
    ''' </summary>
    Private Sub setProductGroupMaster()
        Dim ci() As ComboItem = DataBase.Master.GetProductGroupComboItems("")
        colGroup.DataSource = Nothing
        colGroup.ValueMember = "Id"
        colGroup.DisplayMember = "Name"
        colGroup.DataSource = ci
    End Sub

    ''' <summary>
    ''' Walks rows in grid order rather than SelectedRows order, which follows the order of
    ''' selection.
    ''' </summary>
    Private Function getSelectedProductData() As IEnumerable(Of ProductData)
        Dim pds As New List(Of ProductData)
        For row As Integer = 0 To dgv.Rows.Count - 1
            If dgv.Rows(row).Selected Then
                pds.Add(CType(dgv.Rows(row).DataBoundItem, ProductData))
            End If
        Next
        Return pds
    End Function

    ''' <summary>
    ''' Re-searches after the import dialog closes, whatever its result.
    ''' </summary>
    Private Sub tsbImport_Click(sender As Object, e As EventArgs) Handles tsbImport.Click
        Using dlg As New DialogImportProductData
            dlg.ShowDialog(Me)
        End Using
        btnSearch.PerformClick()
    End Sub

#End Region

    ''' <summary>
    ''' Toggling the row limit re-runs the search at once.
    ''' </summary>
    Private Sub cbAll_CheckedChanged(sender As Object, e As EventArgs) Handles cbAll.CheckedChanged
        btnSearch.PerformClick()
    End Sub
End Class
End Namespace
