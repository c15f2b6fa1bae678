Imports DataDynamics.ActiveReports

''' <summary>
''' Printing: the list reports over their PrintData, the label sheets and the preview's pages.
''' </summary>
Public Class PrintTests

    Private Shared Function Texts(rpt As ActiveReport3) As List(Of String)
        ' Run lays out the report, and then every page item's text is collected, so an expected
        ' value is found on whatever page and item it lands.
        rpt.Run()
        Return rpt.Document.Pages.SelectMany(Function(p) p.Items).Select(Function(i) i.Text).ToList()
    End Function

    <Fact>
    Public Sub EachListReportShowsBothRowsOfItsPrintData()
        TestDb.Fresh()
        ' UNION ALL builds two rows with no table. The first has a date, status 1 and filled
        ' names; the second is mostly empty with status 0.
        Dim contactSql As String = "SELECT '2026/12/01 10:30:00' AS SDATE, 'C001' AS CUSTOMER_CODE, '山田' AS CUSTOMER_NAME, 1 AS STATUS, '電話' AS CONTACT_FOLDER_NAME," &
            " '1' AS TANTOU_ID, '佐藤' AS WRITER_NAME, '' AS OFFICIAL_NAME, '見積' AS TITLE, '送付した' AS DETAIL" &
            " UNION ALL SELECT '', 'C002', '鈴木', 0, '', '', '', '', '訪問', '説明した'"
        Dim portrait As New List(Of rptContactListPortrait.PrintData), old As New List(Of rptContactListOld.PrintData)
        Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
            ma.ExecuteReader(contactSql)
            ' Both PrintData types read the same reader row, so the two contact reports get the
            ' same two records.
            While ma.Read
                portrait.Add(New rptContactListPortrait.PrintData(ma))
                old.Add(New rptContactListOld.PrintData(ma))
            End While
        End Using
        ' Status is a string made from a Boolean; True must print as 完了 in the list.
        Dim schedule As New rptScheduleList With {.TargetDate = #12/15/2026#, .PrintDataList = New List(Of rptScheduleList.PrintData) From {
            New rptScheduleList.PrintData With {.Status = CStr(True), .CustomerName = "山田", .Detail = "打合せ"},
            New rptScheduleList.PrintData With {.Status = CStr(False), .CustomerName = "鈴木", .Detail = "訪問"}}}
        ' Each report is paired with texts that must appear on its pages. The schedule title's
        ' weekday comes from the same ToString("ddd") call, so that expectation holds in any
        ' culture.
        Dim cases As New Dictionary(Of ActiveReport3, String()) From {
            {New rptCustomerList(New List(Of rptCustomerList.PrintData) From {
                New rptCustomerList.PrintData With {.CustomerCode = "C001", .CustomerName = "山田", .Address = "東京都"},
                New rptCustomerList.PrintData With {.CustomerCode = "C002", .CustomerName = "鈴木", .Tel = "03-1111-2222"}}),
             {"C001", "山田", "東京都", "C002", "鈴木", "03-1111-2222"}},
            {New rptSalesList(New List(Of rptSalesList.PrintData) From {
                New rptSalesList.PrintData With {.SalesDate = "2026/12/01", .CustomerName = "山田", .Total = "1100"},
                New rptSalesList.PrintData With {.SalesDate = "2026/12/02", .ProductName = "商品B", .Memo = "急ぎ"}}),
             {"2026/12/01", "山田", "1100", "2026/12/02", "商品B", "急ぎ"}},
            {schedule, {"2026年12月15日(" & #12/15/2026#.ToString("ddd") & ") のスケジュール", "完了", "山田", "打合せ", "鈴木", "訪問"}},
            {New rptContactListPortrait(portrait), {"C001", "済", "見積", "送付した", "C002", "未", "訪問", "説明した"}},
            {New rptContactListOld(old), {"山田", "電話", "佐藤", "鈴木", "説明した"}}}
        For Each c In cases
            Dim t As List(Of String) = Texts(c.Key)
            For Each expected As String In c.Value
                ' On failure, the message names the report type and the missing text.
                Assert.True(t.Contains(expected), c.Key.GetType().Name & ": " & expected)
            Next
            ' Two rows fit on a single page for every report.
            Assert.Equal(1, c.Key.Document.Pages.Count)
        Next
    End Sub

    <Fact>
    Public Sub LabelSheetPutsOneCustomerOnEachLabelFromTheChosenPosition()
        ' Eleven customers with the same address: one more than the default sheet's first page
        ' takes.
        Dim customers = Enumerable.Range(1, 11).Select(Function(i) New CustomerData With {
            .CustomerName = "顧客" & i.ToString("00"), .ZipCode = "100-0001", .Address1 = "東京都", .Address2 = ""}).ToArray()
        Using dlg As New DialogPrintLabel(customers)
            Dim rpt As ActiveReport3 = dlg.CreateReport()
            rpt.Run()
            Dim names = rpt.Document.Pages(0).Items.Where(Function(i) i.Text.StartsWith("顧客")).ToList()
            Assert.Equal(10, names.Count)
            ' Ten distinct positions on the first page mean one customer per label.
            Assert.Equal(10, names.Select(Function(i) i.Bounds.Location).Distinct().Count())
            ' The eleventh customer starts the second page, and the name's text ends with a space.
            Assert.Equal("顧客11 ", rpt.Document.Pages(1).Items.Single(Function(i) i.Text.StartsWith("顧客")).Text)

            Ctl(Of RadioButton)(dlg, "rdoSheet12").Checked = True
            ' With the 12-label sheet and start position 3, labels 1 and 2 stay empty. Sixty items
            ' over 12 labels is 5 per label, so the first 10 items are blank and 12 − 2 = 10
            ' customers fill the rest.
            Ctl(Of NumericUpDown)(dlg, "nudStartPosition").Value = 3
            rpt = dlg.CreateReport()
            rpt.Run()
            Dim items = rpt.Document.Pages(0).Items
            Assert.Equal(60, items.Count)
            Assert.True(items.Take(10).All(Function(i) i.Text = ""))
            Assert.Equal(10, items.Where(Function(i) i.Text.StartsWith("顧客")).Count())
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsThePagesOfTheReportOneByOne()
        ' Sixty rows that each have only a code, which the preview spreads over three pages.
        Dim rows = Enumerable.Range(1, 60).Select(Function(i) New rptCustomerList.PrintData With {.CustomerCode = "C" & i}).ToList()
        ' The preview is never shown, yet its page label and page image are already set.
        Using rpt As New rptCustomerList(rows), dp As New DialogPrint("顧客一覧", rpt, False)
            Dim ts = Ctl(Of ToolStrip)(dp, "tsMenu")
            Assert.Equal("1 / 3 ページ", ts.Items("tslPage").Text)
            ' tsbNext moves to page 2, and the page image is still present afterwards.
            ts.Items("tsbNext").PerformClick()
            Assert.Equal("2 / 3 ページ", ts.Items("tslPage").Text)
            Assert.NotNull(Ctl(Of PictureBox)(dp, "pbPage").Image)
        End Using
    End Sub
End Class
