Imports TelreLin.CustomerManager

''' <summary>
''' Sales and products: a sale through FormEditSales, the day analysis in FormSales, the product master editor.
''' </summary>
Public Class SalesTests

    Private Shared Sub Click(f As Form, name As String)
        ' Only items on ToolStrips placed directly on the form are searched; First throws if the
        ' name is missing.
        f.Controls.OfType(Of ToolStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Name = name).PerformClick()
    End Sub

    ''' <summary>Types value into a cell of the grid as a user would.</summary>
    Private Shared Sub Type(dgv As DataGridView, row As Integer, col As String, value As String)
        ' Making the cell current and beginning an edit with its text selected mirrors a user
        ' entering the cell; EditingControl exists only while editing.
        dgv.CurrentCell = dgv(col, row)
        dgv.BeginEdit(True)
        ' Mono's grid loses what is typed into the new-row placeholder and only makes it a row; type again there.
        If dgv.Rows(row).IsNewRow Then
            ' Marking the cell dirty lets EndEdit commit the placeholder into a real row before
            ' the value is typed again.
            dgv.NotifyCurrentCellDirty(True)
            dgv.EndEdit()
            dgv.CurrentCell = dgv(col, row)
            dgv.BeginEdit(True)
        End If
        ' The whole text is replaced, and EndEdit pushes it into the cell's value.
        dgv.EditingControl.Text = value
        dgv.EndEdit()
    End Sub

    Private Shared Sub AddProduct(code As String, price As Decimal)
        ' Saved straight through ProductData, without the product editor.
        Dim pd As New FormMasterProduct.ProductData With {.ProductCode = code, .ProductName = "商品" & code, .Price = price}
        pd.Save()
    End Sub

    ''' <summary>Enters a sale for customer 1 with amount × product code in FormEditSales and saves it.</summary>
    Private Shared Sub SaveSale(day As String, code As String, amount As Integer)
        ' Insert mode with no sales id (-1), for customer 1, the sample customer of the fresh
        ' database.
        Using f As New FormEditSales(EditMode.Insert, -1, 1)
            f.Show()
            ' Nothing keeps whatever date the form starts with.
            If day IsNot Nothing Then Ctl(Of Control)(f, "dttSalesDate").Text = day
            Dim dgv As DataGridView = Ctl(Of DataGridView)(f, "dgv")
            ' The code is typed before the amount. The saved detail then carries that product's
            ' name and the line's price.
            Type(dgv, 0, "colCode", code)
            Type(dgv, 0, "colAmount", amount.ToString())
            Click(f, "tsbSave")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
    End Sub

    Private Shared Function Scalar(sql As String) As Object
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ' A new read connection for each query; the empty dictionary passes no parameters.
            Return ma.ExecuteScalar(sql, New Dictionary(Of String, Object), Nothing)
        End Using
    End Function

    <Fact>
    Public Sub SaleIsSavedWithDetailAndTaxOfItsDateAndDeletedWhole()
        TestDb.Fresh()
        AddProduct("P1", 1050)
        ' 2013: M_TAX gives 5 %, so 2 × 1,050 = 2,100 holds 100 of tax (8 % today would give 155).
        SaveSale("2013年06月15日", "P1", 2)
        ' The highest sales id is the sale just saved, since the count check below finds only one
        ' sale.
        Dim id As Long = CLng(Scalar("SELECT MAX(SALES_ID) FROM T_SALES"))
        Assert.Equal(2100D, CDec(Scalar("SELECT TOTAL FROM T_SALES WHERE SALES_ID = " & id)))
        ' Prices include tax: 2,100 × 5 / 105 = 100.
        Assert.Equal(100D, CDec(Scalar("SELECT TAX FROM T_SALES WHERE SALES_ID = " & id)))
        Assert.Equal(1L, CLng(Scalar("SELECT CUSTOMER_ID FROM T_SALES WHERE SALES_ID = " & id)))
        Assert.Equal(New Date(2013, 6, 15), CDate(Scalar("SELECT SALES_DATE FROM T_SALES WHERE SALES_ID = " & id)).Date)
        Assert.Equal(2, CInt(Scalar("SELECT AMOUNT FROM T_SALES_DETAIL WHERE SALES_ID = " & id)))
        ' PRICE in the detail holds the line total, 2 × 1,050, not the unit price.
        Assert.Equal(2100D, CDec(Scalar("SELECT PRICE FROM T_SALES_DETAIL WHERE SALES_ID = " & id)))
        Assert.Equal("商品P1", CStr(Scalar("SELECT PRODUCT_NAME FROM T_SALES_DETAIL WHERE SALES_ID = " & id)))

        ' Delete mode loads the sale by its id; the customer argument is -1 because the sale
        ' carries its own.
        Using f As New FormEditSales(EditMode.Delete, id, -1)
            f.Show()
            ' No at the question keeps the sale and the form.
            TestDb.Answering(DialogResult.No, Sub() Click(f, "tsbDelete"))
            Assert.True(f.Visible)
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM T_SALES")))
            ' Yes removes the sale together with all its detail rows.
            TestDb.Answering(DialogResult.Yes, Sub() Click(f, "tsbDelete"))
        End Using
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM T_SALES")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM T_SALES_DETAIL")))

        ' A sale saved without lines opens for deletion and its empty grid takes the focus.
        Using f As New FormEditSales(EditMode.Insert, -1, 1)
            f.Show()
            ' Saving with no lines still adds a T_SALES row, which the next form opens by the
            ' highest id.
            Click(f, "tsbSave")
        End Using
        Using f As New FormEditSales(EditMode.Delete, CLng(Scalar("SELECT MAX(SALES_ID) FROM T_SALES")), -1)
            f.Show()
            Ctl(Of DataGridView)(f, "dgv").Focus()
            ' The grid takes the focus even though it holds no line.
            Assert.True(Ctl(Of DataGridView)(f, "dgv").Focused)
        End Using
    End Sub

    <Fact>
    Public Sub NewCustomerDialogStaysOpenAfterItsWarningAndThenMakesTheCustomer()
        TestDb.Fresh()
        Using dlg As New DialogInsertCustomerFromSales("")
            Dim texts As List(Of String) = Nothing
            ' The first tick saves with no name and is warned; a message for the dialog's own loop follows, as a mouse's would.
            Using t As New Timer With {.Interval = 100}
                AddHandler t.Tick, Sub()
                                       If texts Is Nothing Then
                                           ' Answering replies OK to the empty-name warning and
                                           ' keeps its text.
                                           texts = TestDb.Answering(DialogResult.OK, Sub() Ctl(Of Button)(dlg, "btnSave").PerformClick())
                                           dlg.BeginInvoke(New MethodInvoker(AddressOf dlg.Refresh))
                                           ' Return leaves the timer running, so the next tick
                                           ' does the valid save.
                                           Return
                                       End If
                                       ' Stopped before the valid save, so no later tick acts on
                                       ' the closing dialog.
                                       t.Stop()
                                       Ctl(Of TextBox)(dlg, "txtCustomerName").Text = "売上から登録"
                                       ' A save with a name closes the dialog with OK, and that
                                       ' ends ShowDialog.
                                       Ctl(Of Button)(dlg, "btnSave").PerformClick()
                                   End Sub
                t.Start()
                Assert.Equal(DialogResult.OK, dlg.ShowDialog())
            End Using
            Assert.Equal({"顧客名が入力されていません。"}, texts)
            ' NewCustomerId holds the id of the customer that the dialog inserted.
            Assert.Equal("売上から登録", CStr(Scalar("SELECT CUSTOMER_NAME FROM M_CUSTOMER WHERE CUSTOMER_ID = " & dlg.NewCustomerId)))
        End Using
        ' Customer codes with letters: the new customer still gets a numbered code.
        Using ma As New MDBAssist(MDBAssist.OpenMode.Write)
            ma.UpdateData("M_CUSTOMER", New Dictionary(Of String, Object) From {{"CUSTOMER_CODE", "A-1"}}, "CUSTOMER_ID = 1", True, False)
            ' Every other customer gets A-2, so no existing code is numeric.
            ma.UpdateData("M_CUSTOMER", New Dictionary(Of String, Object) From {{"CUSTOMER_CODE", "A-2"}}, "CUSTOMER_ID <> 1", True, False)
            ma.Commit()
        End Using
        Using dlg As New DialogInsertCustomerFromSales("英字コードの次")
            dlg.Show()
            Ctl(Of Button)(dlg, "btnSave").PerformClick()
            ' Saved without typing a name, since the dialog was given one. The code of the new row
            ' must still be numeric.
            Assert.True(IsNumeric(Scalar("SELECT CUSTOMER_CODE FROM M_CUSTOMER WHERE CUSTOMER_ID = " & dlg.NewCustomerId)))
        End Using
    End Sub

    <Fact>
    Public Sub DayAnalysisTotalsTwoSalesOfToday()
        TestDb.Fresh()
        AddProduct("P1", 1080)
        SaveSale(Nothing, "P1", 1)
        SaveSale(Nothing, "P1", 2)
        Using f As New FormSales()
            f.Show()
            Dim tc As TabControl = Ctl(Of TabControl)(f, "tc")
            ' Selecting the tab and then checking rbDay0 is what fills dgvSum with the day's
            ' figures.
            tc.SelectedTab = tc.TabPages("tpAnalyzeDay")
            Dim uad As Control = Ctl(Of Control)(f, "uad")
            Ctl(Of RadioButton)(uad, "rbDay0").Checked = True
            Dim sum As DataGridViewRow = Ctl(Of DataGridView)(uad, "dgvSum").Rows(0)
            ' Two sales of 1 and 2 units at 1,080 give a total of 3 × 1,080 = 3,240. With the same
            ' tax-inclusive rule at 8 %, the tax is 3,240 × 8 / 108 = 240.
            Assert.Equal("2", CStr(sum.Cells("colSumSalesCount").Value))
            Assert.Equal(3240D, CDec(sum.Cells("colSumTotal").Value))
            Assert.Equal(240D, CDec(sum.Cells("colSumTax").Value))
        End Using
    End Sub

    <Fact>
    Public Sub ProductAddedEditedAndSoftlyDeletedInItsEditor()
        TestDb.Fresh()
        ' An empty ProductData starts the insert.
        Dim pd As New FormMasterProduct.ProductData()
        Using f As New FormEditMasterProduct(EditMode.Insert, pd)
            f.Show()
            Ctl(Of Control)(f, "ltbCode").Text = "A100"
            Ctl(Of TextBox)(f, "tbName").Text = "鉛筆"
            Ctl(Of Control)(f, "ltbPrice").Text = "120"
            Click(f, "tsbSave")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' The new product is found by every field it was saved with plus ENABLED = 1, so CInt
        ' fails if the save changed any of them.
        Dim id As Integer = CInt(Scalar("SELECT PRODUCT_ID FROM M_PRODUCT WHERE PRODUCT_CODE = 'A100' AND PRODUCT_NAME = '鉛筆' AND PRICE = 120 AND ENABLED = 1"))
        ' Update mode loads the product by id alone; only the name is changed.
        Using f As New FormEditMasterProduct(EditMode.Update, New FormMasterProduct.ProductData With {.ProductId = id})
            f.Show()
            Ctl(Of TextBox)(f, "tbName").Text = "色鉛筆"
            Click(f, "tsbSave")
        End Using
        Assert.Equal("色鉛筆", CStr(Scalar("SELECT PRODUCT_NAME FROM M_PRODUCT WHERE PRODUCT_ID = " & id)))
        Using f As New FormEditMasterProduct(EditMode.Delete, New FormMasterProduct.ProductData With {.ProductId = id})
            f.Show()
            ' Yes confirms the delete question.
            TestDb.Answering(DialogResult.Yes, Sub() Click(f, "tsbDelete"))
        End Using
        ' The row is kept with ENABLED = 0 instead of being removed, so the query still returns a
        ' value.
        Assert.Equal(0, CInt(Scalar("SELECT ENABLED FROM M_PRODUCT WHERE PRODUCT_ID = " & id)))
    End Sub

End Class
