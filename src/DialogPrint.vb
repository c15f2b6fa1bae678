Imports System.Drawing.Printing

''' <summary>
''' レポートの印刷プレビュー。レポートを実行してページを表示し、印刷ボタンでプリンタへ出力する。
''' </summary>
Public Class DialogPrint

    ''' <summary>
    ''' The caller owns this report; DialogPrintLabel disposes it after the preview closes.
    ''' </summary>
    Private report As DataDynamics.ActiveReports.ActiveReport3
    ''' <summary>
    ''' Zero-based index of the displayed page.
    ''' </summary>
    Private pageIndex As Integer
    ''' <summary>
    ''' Display scale; ShowPage renders at 96 dpi times this value.
    ''' </summary>
    Private zoom As Single = 1.0!
    ''' <summary>
    ''' Zero-based page range for the current print job, set in BeginPrint and advanced in
    ''' PrintPage.
    ''' </summary>
    Private printIndex As Integer
    Private printLast As Integer

    ''' <summary>
    ''' 初期化。レポートはここで実行する。
    ''' </summary>
    Public Sub New(ByVal title As String, ByVal report As DataDynamics.ActiveReports.ActiveReport3, ByVal flag As Boolean)
        ' この呼び出しは、デザイナーで必要です。
        InitializeComponent()

        Me.Text = title
        Me.report = report
        ' The report must be run before Document.Pages is used below and in ShowPage.
        Me.report.Run()
        Me.pdReport.DocumentName = title
        Dim ps As DataDynamics.ActiveReports.PageSettings = report.PageSettings
        ' PaperSize takes hundredths of an inch and the report's page size is in inches, so each
        ' dimension is multiplied by 100. For example, 8.27 becomes 827.
        Me.pdReport.DefaultPageSettings.PaperSize = New PaperSize(ps.PaperKind.ToString(), CInt(ps.PaperWidth * 100), CInt(ps.PaperHeight * 100))
        Me.pdReport.DefaultPageSettings.Landscape = (ps.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape)
        ShowPage(0)
    End Sub

    ''' <summary>
    ''' 表示ページを切り替える。ページは画面の解像度（96dpi）に倍率を掛けた画像で表示する。
    ''' </summary>
    Private Sub ShowPage(ByVal index As Integer)
        Dim pages = Me.report.Document.Pages
        Me.pageIndex = index
        ' Shows "0 / 0" for an empty report and otherwise the one-based page number.
        Me.tslPage.Text = String.Format("{0} / {1} ページ", If(pages.Count = 0, 0, index + 1), pages.Count)
        Me.tsbPrev.Enabled = index > 0
        Me.tsbNext.Enabled = index < pages.Count - 1
        Me.tsbPrint.Enabled = pages.Count > 0
        ' Leaving here avoids indexing an empty page collection; the navigation and print buttons
        ' are already disabled above.
        If pages.Count = 0 Then Exit Sub

        Dim page = pages(index)
        ' For example, zoom 1.25 gives 120 dpi, so a page 8.27 inches wide becomes a bitmap 992
        ' pixels wide.
        Dim dpi As Single = 96 * Me.zoom
        Dim bmp As New Bitmap(CInt(page.Width * dpi), CInt(page.Height * dpi))
        ' Setting the bitmap's resolution lets page.Draw map the page's inch units onto these
        ' pixels.
        bmp.SetResolution(dpi, dpi)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            page.Draw(g)
        End Using
        ' The previous bitmap is disposed before it is replaced, so repeated paging and zooming
        ' release the old image memory.
        If Me.pbPage.Image IsNot Nothing Then Me.pbPage.Image.Dispose()
        Me.pbPage.Image = bmp
        Me.pbPage.Size = bmp.Size
    End Sub

    Private Sub tsbMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrev.Click, tsbNext.Click
        ' The Enabled states set in ShowPage keep the index within 0..Count-1.
        ShowPage(Me.pageIndex + If(sender Is Me.tsbNext, 1, -1))
    End Sub

    Private Sub tsbZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbZoomIn.Click, tsbZoomOut.Click
        ' Zoom in and zoom out are exact inverses (1.25 × 0.8 = 1), so one step each way returns
        ' to the same scale. There is no upper or lower limit.
        Me.zoom = Me.zoom * If(sender Is Me.tsbZoomIn, 1.25!, 0.8!)
        ShowPage(Me.pageIndex)
    End Sub

    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
        Dim count As Integer = Me.report.Document.Pages.Count
        Using dlg As New PrintDialog
            dlg.Document = Me.pdReport
            dlg.UseEXDialog = True
            dlg.AllowSomePages = True
            ' The range is reset to all pages every time, so the dialog opens with 1..count.
            Me.pdReport.PrinterSettings.MinimumPage = 1
            Me.pdReport.PrinterSettings.MaximumPage = count
            Me.pdReport.PrinterSettings.FromPage = 1
            Me.pdReport.PrinterSettings.ToPage = count
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            Try
                Me.pdReport.Print()
            Catch ex As InvalidPrinterException
                MsgBox("印刷できませんでした。" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            End Try
        End Using
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub pdReport_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles pdReport.BeginPrint
        ' 印刷ダイアログで指定されたページ範囲
        Dim settings As PrinterSettings = Me.pdReport.PrinterSettings
        ' The print dialog's one-based From/To are converted to a zero-based inclusive range;
        ' otherwise every page is printed. For example, pages 2–3 give printIndex 1 and printLast
        ' 2.
        Dim someOnly As Boolean = settings.PrintRange = PrintRange.SomePages
        Me.printIndex = If(someOnly, settings.FromPage - 1, 0)
        Me.printLast = If(someOnly, settings.ToPage, Me.report.Document.Pages.Count) - 1
    End Sub

    Private Sub pdReport_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles pdReport.PrintPage
        ' プリンタの原点は印刷可能領域の左上なので、用紙の左上に合わせる
        e.Graphics.PageUnit = GraphicsUnit.Pixel
        ' HardMarginX/Y are in hundredths of an inch, so they are scaled by DPI/100 into pixels.
        ' For example, a margin of 25 at 600 dpi shifts the origin by 150 pixels.
        e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX * e.Graphics.DpiX / 100, -e.PageSettings.HardMarginY * e.Graphics.DpiY / 100)
        Me.report.Document.Pages(Me.printIndex).Draw(e.Graphics)
        Me.printIndex += 1
        ' Printing continues page by page until printIndex passes printLast.
        e.HasMorePages = Me.printIndex <= Me.printLast
    End Sub
End Class
