' Shows a set of products passed in by the caller and lets the user either bulk-edit them or, in
' Delete mode, delete them all. A one-row header grid takes bulk values. Each edited cell in
' either grid is flagged through its Tag and coloured, and only flagged header cells are copied
' into every row of the list grid. Saving runs on the bwInputCheck worker: DoWork first checks
' every row against the other rows and against codes already held by other products, then saves
' each product on one writer connection and commits. ProgressChanged shows progress in the title,
' and RunWorkerCompleted re-enables the form and either puts the user on the failing cell or
' clears the change marks. Deleting runs on the UI thread and calls Application.DoEvents so that
' the relabelled Delete button can set cancelFlg part way through.
Imports Fensavex.Utility
Imports Fensavex
Imports Fensavex.DB
Imports System.ComponentModel

Namespace CustomerManager
#Region "※ 一括（新規）編集フォーム"
''' <summary>
''' ※ 一括（新規）編集フォーム
''' </summary>
''' <remarks>
''' 一括編集をする商品一覧を表示して、一括編集を行うフォーム。
''' </remarks>
Public Class FormBulkEditMasterProduct
#Region " 内部変数 "
    ''' <summary>編集モード(新規と一括更新)</summary>
    Private mode As EditMode = EditMode.Update
    ''' <summary>商品一覧に初期表示されているセルの内容</summary>
    Private prevValue As Object = Nothing
    ''' <summary>キャンセルフラグ</summary>
    Private cancelFlg As Boolean = False
    ''' <summary>
    ''' The products handed in by the caller. Load adds each item to pdbs for display, and the save
    ''' and delete loops walk this sequence rather than the grid rows.
    ''' </summary>
    Private products As IEnumerable(Of FormMasterProduct.ProductData)
#End Region
#Region " コンストラクタ "
    ''' <summary>
    ''' FormBulkEditMasterProduct クラス デフォルト コンストラクタ
    ''' </summary>
    ''' <param name="edit_mode">編集モード</param>
    ''' <param name="pd_array">編集対象の商品</param>
    Public Sub New(ByVal edit_mode As EditMode, ByVal pd_array As IEnumerable(Of FormMasterProduct.ProductData))
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' 編集モード設定
        Me.mode = edit_mode

        ' AutoGenerateColumns は自動生成しない
        dgvHead.AutoGenerateColumns = False
        ' AutoGenerateColumns は自動生成しない
        dgvList.AutoGenerateColumns = False

        ' データソースに BindingSourceをセットする
        dgvList.DataSource = pdbs

        Dim item As FormMasterProduct.ProductData
        ' 商品サイズマスターを取得
        getProductGroupMaster()
        ' 選択された商品
        products = pd_array


        ' The header grid is bound to a one-element array holding an empty ProductData, which
        ' gives exactly one blank row for bulk input; bulkSetChangedValues and clearBulkInputArea
        ' rely on that row 0.
        dgvHead.Rows.Clear()
        item = New FormMasterProduct.ProductData()
        dgvHead.DataSource = (New FormMasterProduct.ProductData() {item})
    End Sub
#End Region

#Region " フォームのクローズ時処理 "
    ''' <summary>
    ''' フォームのクローズ時処理を行う
    ''' </summary>
    ''' <param name="sender">処理対象フォーム</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' <list type="number">
    ''' <item>保存処理中はフォームを閉じない。</item>
    ''' </list>
    ''' </remarks>
    Private Sub FormBulkEditMasterProduct_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the save worker runs, because RunWorkerCompleted still sets the
        ' cursor, title and controls of this form when the worker ends.
        If bwInputCheck.IsBusy Then
            e.Cancel = True
            Return
        End If
    End Sub
#End Region

#Region " フォームのロード時処理 "
    ''' <summary>
    ''' フォームのロード時処理を行う
    ''' </summary>
    ''' <param name="sender">処理対象フォーム</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' <list type="number">
    ''' <item>フォームの初期化。</item>
    ''' </list>
    ''' </remarks>
    Private Sub FormBulkEditMasterProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In Delete mode the bulk-input panel and the edit buttons are hidden, only Delete is
        ' shown, and the list becomes read-only.
        If Me.mode = EditMode.Delete Then
            Me.scMain.Panel1Collapsed = True
            Me.tsbSet.Visible = False
            Me.tsbClear.Visible = False
            Me.tsbSave.Visible = False
            Me.tsbDelete.Visible = True
            Me.dgvList.ReadOnly = True
        End If
        dgvHead.ClearSelection()
        Dim item As FormMasterProduct.ProductData

        ' The items are copied into the binding source here, after the mode-dependent layout, so
        ' dgvList shows one row per product.
        For Each item In products
            pdbs.Add(item)
        Next
        dgvList.ClearSelection()
    End Sub
#End Region

#Region " ツールバーのクリック時処理 "
    ''' <summary>
    ''' ツールバーのクリック時処理を行う
    ''' </summary>
    ''' <param name="sender">処理対象フォーム</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' <list type="number">
    ''' <item>処理メニュへ制御を渡す。</item>
    ''' </list>
    ''' </remarks>
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExit.Click, tsbDelete.Click, tsbSave.Click, _
     tsbSet.Click, tsbClear.Click

        dgvHead(0, 0).Selected = True
        dgvHead(1, 0).Selected = True

        ' EndEdit on both grids commits a cell that is still in edit, which raises CellEndEdit and
        ' sets its change flag, so the chosen action sees the typed value.
        dgvHead.EndEdit()
        dgvList.EndEdit()

        If sender Is tsbSet Then
            ' 一括設定
            Me.bulkSetChangedValues()
        ElseIf sender Is tsbClear Then
            ' 一括入力欄クリア
            Me.clearBulkInputArea()
        ElseIf sender Is Me.tsbSave Then
            ' データ保存
            Me.saveProducts()
        ElseIf sender Is Me.tsbDelete Then
            ' The Delete button doubles as Cancel. deleteProducts disables tsbExit while it runs,
            ' and its DoEvents calls let this click through, so a disabled Exit means a delete is
            ' in progress and the click only raises cancelFlg.
            If (tsbExit.Enabled) Then
                ' データ削除
                Me.deleteProducts()
            Else
                ' 中止
                Me.cancelDelete()
            End If
        ElseIf sender Is Me.tsbExit Then
            ' フォームクローズ
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            ' DialogResult is set before Close so that the caller sees Cancel.
            Me.Close()
            Return
        End If
    End Sub
#End Region

#Region " セル関連のイベント "

#Region " セル入力開始時処理 "
    ''' <summary>
    ''' セル入力開始時処理を行う
    ''' </summary>
    ''' <param name="sender">処理対象フォーム</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' <list type="number">
    ''' <item>-</item>
    ''' </list>
    ''' </remarks>
    Private Sub dgv_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
   Handles dgvList.CellEnter, dgvHead.CellEnter
        ' 編集対象セル取得
        Dim cell As DataGridViewCell = DirectCast(sender, DataGridView)(e.ColumnIndex, e.RowIndex)
    End Sub
#End Region

#Region " セル編集開始時処理 "
    ''' <summary>
    ''' セル編集開始時処理を行う
    ''' </summary>
    ''' <param name="sender">処理対象フォーム</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' <list type="number">
    ''' <item>編集開始セルの初期値を格納する。</item>
    ''' <item>編集開始セルに使用するImeModeを指定する。</item>
    ''' </list>
    ''' </remarks>
    Private Sub dgv_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) _
     Handles dgvList.CellBeginEdit, dgvHead.CellBeginEdit

        ' 編集対象セル取得
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' prevValue is a single field shared by both grids. It holds the value at the start of
        ' this edit so that CellEndEdit can detect a change and DataError can restore the cell.
        Dim cell As DataGridViewCell = dgv(e.ColumnIndex, e.RowIndex)
        ' 変更前の内容を保持する
        prevValue = cell.Value

        ' The cases use the list grid's column indexes but also run for the header grid, so a
        ' header cell gets the IME mode of the list column at the same index: input off for code,
        ' group and price, Hiragana for name and memo, half-width Katakana for kana.
        Select Case e.ColumnIndex
            Case colListCode.Index, _
                 colListGroup.Index, _
                 colListPrice.Index
                dgv.ImeMode = ImeMode.Disable
            Case colListName.Index, _
                 colListMemo.Index
                dgv.ImeMode = ImeMode.Hiragana
            Case colListKana.Index
                dgv.ImeMode = ImeMode.KatakanaHalf
        End Select

        ' A combo cell shows its drop-down button only while editing; CellEndEdit sets the style
        ' back to Nothing.
        If TypeOf cell Is DataGridViewComboBoxCell Then
            CType(cell, DataGridViewComboBoxCell).DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton
        End If
    End Sub
#End Region

#Region " セル編集完了時処理 "
    ''' <summary>
    ''' セル編集完了時処理を行う
    ''' </summary>
    ''' <param name="sender">処理対象フォーム</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' <list type="number">
    ''' <item>編集完了セルに変更があった場合、背景色を赤に指定する。</item>
    ''' </list>
    ''' </remarks>
    Private Sub dgv_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
     Handles dgvList.CellEndEdit, dgvHead.CellEndEdit

        ' 編集対象セル取得
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        Dim cell As DataGridViewCell = dgv(e.ColumnIndex, e.RowIndex)
        ' セルの値を取得
        Dim current_val As Object = cell.Value

        ' A change is measured against the value at the start of this edit only. Editing A to B
        ' flags the cell, and editing B back to A later also flags it, so a flag is never removed
        ' here.
        Dim isChanged As Boolean = False
        ' 値が変更されているかチェックする
        If prevValue Is Nothing AndAlso current_val Is Nothing Then
            ' 両方とも値がない場合変更なし
        ElseIf prevValue Is Nothing Then
            ' 変更前は値がなかったので変更あり
            isChanged = True
        ElseIf current_val Is Nothing Then
            ' 変更後は値がないので変更あり
            isChanged = True
        Else
            ' 変更前と変更後で値を比較
            If prevValue = current_val Then
                ' 値が変更されていない場合、変更なし
            Else
                ' 変更があった場合
                isChanged = True
            End If
        End If


        ' The True Tag is what bulkSetChangedValues looks for in the header row. The flag and
        ' colours stay until clearBulkInputArea or clearListInputArea resets them.
        If (isChanged) Then
            ' 値に変更がある場合
            ' セルに変更フラグを付与
            cell.Tag = isChanged
            ' 変更されたセルは背景色を赤にしておく
            cell.Style.ForeColor = Color.White
            cell.Style.BackColor = Color.Firebrick
        End If


        ' 編集完了時は必ずDropDownStyleをNothingにしておく。
        If TypeOf cell Is DataGridViewComboBoxCell Then
            CType(cell, DataGridViewComboBoxCell).DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End If
    End Sub
#End Region

#Region " セル入力データエラー "
    ''' <summary>
    ''' データ入力エラー発生時処理を行う
    ''' </summary>
    ''' <param name="sender">処理対象フォーム</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' <list type="number">
    ''' <item>金額カラムでデータ型のエラーが発生した場合、元に戻す</item>
    ''' </list>
    ''' </remarks>
    Private Sub dgv_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvList.DataError, dgvHead.DataError

        ' エラー発生時の処理
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' The index test also applies to header cells at the same index. A group value the combo
        ' cannot show is dropped silently, with no exception and no message.
        If e.ColumnIndex = colListGroup.Index Then

            e.Cancel = True
            e.ThrowException = False

        ElseIf e.ColumnIndex = colListPrice.Index Then
            ' A non-numeric price produces a message, and the cell is set back to the value stored
            ' at the start of the edit.
            Dim msg As String
            msg = "金額欄には数値のみ入力可能です。"
            MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
            ' 内容を元に戻す
            dgv(e.ColumnIndex, e.RowIndex).Value = Me.prevValue
            Return
        End If

    End Sub
#End Region

#End Region
    ''' <summary>
    ''' 一括保存準備処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bwInputCheck_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwInputCheck.DoWork
        ' Runs on the worker thread and reports back through e.Result as an Object array {ok As
        ' Boolean, message, cell}. The first failed check returns False with its message and the
        ' offending cell, and success returns {True, Nothing, Nothing}.
        Dim list As List(Of String)
        Dim wh_Args As New Dictionary(Of String, Object)
        Dim prdList As List(Of Integer)
        Dim targetUser As FormMasterProduct.ProductData
        Dim row As DataGridViewRow
        Dim DbA As MdbAssist

        Dim productCode As [Object]
        Dim custName As [Object]
        Dim price As [Object]

        Dim progress As Integer

        Dim prog_rowIdx As Integer
        Dim prog_rowUsers As FormMasterProduct.ProductData
        Dim prog_progress As Integer

        Dim sql As String = FormMasterProduct.ProductData.GetSql()
        prdList = New List(Of Integer)
        ' Collects the ProductId of every row being edited, so that those products are not counted
        ' as other products holding a code.
        For Each row In dgvList.Rows
            targetUser = DirectCast(row.DataBoundItem, FormMasterProduct.ProductData)
            prdList.Add(targetUser.ProductId)
        Next

        sql = FormMasterProduct.ProductData.GetSql()
        list = New List(Of String)
        ' 編集対象以外の商品コードを取得する
        DbA = New MdbAssist(MdbAssist.OpenMode.AdHoc)
        Try
            DbA.ExecuteReader(sql)

            While DbA.Read()
                Dim user As FormMasterProduct.ProductData = New FormMasterProduct.ProductData(DbA)
                If prdList.Contains(user.ProductId) Then
                    ' 保存していないUNDO状態なので現行の保存データがセットされている。
                Else
                    list.Add(user.ProductCode)
                End If
            End While

        Finally
            ' The ad hoc connection is disposed even if the read throws, and the exception then
            ' reaches RunWorkerCompleted as e.Error.
            If Not (DbA Is Nothing) Then DbA.Dispose()
        End Try
        ' チェックなし
        Dim uniqueList = New List(Of String)
        Dim result As Object()

        ' The rows are checked in this order: code present, code unique among the rows, code not
        ' held by another product, name present, price numeric. Nothing is saved unless every row
        ' passes.
        For Each row In dgvList.Rows
            productCode = row.Cells(colListCode.Index).Value
            custName = row.Cells(colListName.Index).Value
            price = row.Cells(colListPrice.Index).Value

            ' 商品コードが空の場合エラー
            If String.IsNullOrEmpty(CType(productCode, String)) Then
                result = New Object() {False, "商品コードが入力されていないデータがあります。", row.Cells(Me.colListCode.Index)}
                e.Result = result
                Return
            End If

            ' 商品コードが重複している場合エラー
            If uniqueList.Contains(CStr(productCode)) Then
                result = New Object() {False, "商品コードが重複しているデータがあります。", row.Cells(Me.colListCode.Index)}
                e.Result = result
                Return
            Else
                ' 重複チェック用リストに追加
                uniqueList.Add(CStr(productCode))
            End If

            ' 商品コードが他の商品に使われている場合エラー
            If list.Contains(CStr(productCode)) Then
                result = New Object() {False, "入力された商品コードは他の商品に使用されています。", row.Cells(Me.colListCode.Index)}
                e.Result = result
                Return
            End If

            ' 商品名が空の場合エラー
            If String.IsNullOrEmpty(CType(custName, String)) Then
                result = New Object() {False, "商品名が入力されていないデータがあります。", row.Cells(colListName.Index)}
                e.Result = result
                Return
            End If

            ' 摘要金額
            If String.IsNullOrEmpty(CType(price, String)) OrElse Not IsNumeric(price) Then
                result = New Object() {False, "不正な金額の入力されたデータがあります。", row.Cells(colListPrice.Index)}
                e.Result = result
                Return
            End If
            ' The percentage is scaled by 100 so that two decimals survive the integer
            ' ProgressPercentage. For example, row index 49 of 200 rows gives 50 / 200 * 10000 =
            ' 2500, which is shown as 25.00 %.
            progress = Convert.ToInt32(CDec((row.Index + 1) / dgvList.Rows.Count) * 10000)
            ' The format string goes as UserState and ProgressChanged fills in the percentage, so
            ' the title shows, for example, "... データ検証中 25.00 %".
            bwInputCheck.ReportProgress(progress, "商品情報－一括編集－ データ検証中 {0:N2} %")

            ' The repaint request is posted to the UI thread with BeginInvoke, because this loop
            ' runs on the worker thread.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Invalidate))
        Next
        prdList.Clear()
        prdList = Nothing

        list.Clear()
        list = Nothing

        ' 商品マスター保存
        Dim dba2 As MdbAssist = New MdbAssist(MdbAssist.OpenMode.Writer)
        Try
            prog_rowIdx = 0
            For Each prog_rowUsers In products
                prog_rowUsers.Save(dba2)
                prog_rowIdx = prog_rowIdx + 1
                ' The same scaling by 10000 as above is used. For example, the 3rd of 4 products
                ' gives 3 / 4 * 10000 = 7500, shown as 75.00 %.
                prog_progress = Convert.ToInt32(CDec(prog_rowIdx / dgvList.Rows.Count) * 10000)
                bwInputCheck.ReportProgress(prog_progress, "商品情報－一括編集－ 保存中 {0:N2} %")

            Next
            ' コミット
            dba2.Commit()
        Finally
            If Not (dba2 Is Nothing) Then dba2.Dispose()
        End Try

        Dim result_last As Object()
        ' This success result is the only one whose first element is True.
        result_last = New Object() {True, Nothing, Nothing}
        e.Result = result_last
        Return
    End Sub
    ''' <summary>
    ''' プログレスバーの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bwInputCheck_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bwInputCheck.ProgressChanged
        ' The percentage is divided back by 100 for display. For example, 2500 becomes 25.00
        ' through the {0:N2} in the format string.
        Me.Text = String.Format(CStr(e.UserState), CDec(e.ProgressPercentage / 100))

    End Sub
    Private Sub bwInputCheck_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bwInputCheck.RunWorkerCompleted
        ' The controls are re-enabled first, whatever the outcome, so that after an error or a
        ' failed check the offending cell can be selected and edited.
        ' 入力を修正できるよう操作可能に戻す
        Me.Cursor = Cursors.Default
        Me.Text = "商品情報－一括編集－"
        Me.tsMenu.Enabled = True
        Me.dgvHead.Enabled = True
        Me.dgvList.Enabled = True
        ' Returns before e.Result is read, because reading Result throws when the worker ended
        ' with an exception.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Exclamation, Me.Text)
            Return
        End If
        Dim result As Object() = CType(e.Result, Object())
        ' On a failed check the list's current cell is moved to the returned cell and editing
        ' begins, so the user lands on the value to correct.
        If Not CType(result(0), Boolean) Then
            Dim msg As String = CStr(result(1))
            Dim cell As DataGridViewCell = CType(result(2), DataGridViewCell)

            MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
            Me.dgvList.CurrentCell = cell
            Me.dgvList.BeginEdit(True)
            Return
        End If
        ' After a successful save the header inputs and every change mark on the list are cleared,
        ' since the values are now stored.
        Me.clearBulkInputArea()
        Me.clearListInputArea()
        Dim msg_end As String
        msg_end = "顧客データを保存しました。"
        System.Media.SystemSounds.Asterisk.Play()
        MsgBox(msg_end, MsgBoxStyle.Information, Me.Text)
    End Sub
#Region " 部品特有の処理 "

#Region " 商品サイズマスターを取得 "
    ''' <summary>
    ''' 商品サイズマスターを取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getProductGroupMaster()
        '全商品サイズデータを取得してくる
        Dim cmItems As ComboItem() = DataBase.Master.GetProductGroupComboItems("")
        ' データソースをコンボボックスに設定
        colHeadGroup.DataSource = Nothing
        colHeadGroup.ValueMember = "Id"
        colHeadGroup.DisplayMember = "Name"
        colHeadGroup.DataSource = cmItems

        ' データソースをコンボボックスに設定
        colListGroup.DataSource = Nothing
        colListGroup.ValueMember = "Id"
        colListGroup.DisplayMember = "Name"
        colListGroup.DataSource = cmItems

    End Sub
#End Region

#Region " セルの内容を一括で設定する "
    ''' <summary>
    ''' セルの内容を一括で設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub bulkSetChangedValues()

        Dim msg As String
        Dim cell_head As DataGridViewCell
        Dim row_list As DataGridViewRow
        Dim cell_list As DataGridViewCell

        msg = "≪一括設定欄≫に入力された内容を{0}" + _
        "≪編集対象商品一覧≫に適用します。{0}{0}よろしいですか？"
        msg = String.Format(msg, vbLf)
        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) _
            <> MsgBoxResult.Yes Then
            ' No が押された場合、設定は中止
            Return
        End If

        ' Only the header row 0 is read. Each header cell is copied to the list column at the same
        ' index, so the two grids must keep their columns in matching order.
        For Each cell_head In dgvHead.Rows(0).Cells

            ' A read-only header cell falls through the If chain and is never copied.
            If cell_head.ReadOnly Then
                ' 読み取り専用の場合。
                ' 何もしない

            ElseIf cell_head.Tag Is Nothing Then
                ' Tagが空の場合、変更していないため、適用は必要なし
                Continue For

            ElseIf Not CType(cell_head.Tag, Boolean) Then
                ' 変更はないが、念のため、適用は必要なし
                Continue For

            Else
                ' 一括入力欄で変更があるセルに対して、
                ' 同じカラムの全ての行にセルの内容を設定する
                For Each row_list In dgvList.Rows
                    ' For example, if the header price was edited to 500, every list row's price
                    ' cell gets 500 and the header's style and True flag, so it shows as changed
                    ' too.
                    cell_list = row_list.Cells(cell_head.ColumnIndex)
                    cell_list.Value = cell_head.Value
                    cell_list.Style = cell_head.Style
                    cell_list.Tag = cell_head.Tag
                Next
            End If
        Next
        System.Media.SystemSounds.Asterisk.Play()
    End Sub
#End Region

#Region " 一括入力欄をクリアする "
    ''' <summary>
    ''' 一括入力欄をクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub clearBulkInputArea()

        Dim cell_head As DataGridViewCell

        For Each cell_head In dgvHead.Rows(0).Cells
            cell_head.Value = Nothing
            cell_head.Style = Nothing
            ' Tag is reset to False rather than Nothing; bulkSetChangedValues skips both, so
            ' either leaves the cell unapplied.
            cell_head.Tag = False
        Next

    End Sub
#End Region

#Region " 商品リスト上のセルの変更状態をクリアする "
    ''' <summary>
    ''' 商品リスト上のセルの変更状態をクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub clearListInputArea()

        Dim row As DataGridViewRow
        Dim cell As DataGridViewCell
        For Each row In dgvList.Rows
            For Each cell In row.Cells
                ' Setting Style to Nothing drops the red change colouring, and Tag False drops the
                ' change flag.
                cell.Style = Nothing
                cell.Tag = False
            Next
        Next

    End Sub
#End Region
#Region " データ一括保存 "
    ''' <summary>
    ''' データの一括保存を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub saveProducts()
        ' 書き込み権限がない場合
        If Not DataBase.CheckWritePermission(True) Then Return

        Dim msg As String
        msg = "現在表示中の商品データを全て保存します。{0}" + _
          "この操作は取り消すことができません。{0}{0}実行してもよろしいですか？{0}（件数によっては処理に時間がかかります。）"
        msg = String.Format(msg, vbLf)

        ' YESでない場合は処理を中止
        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "商品一括保存") _
      <> MsgBoxResult.Yes Then Return

        ' データチェック中にユーザー操作不要
        Me.tsMenu.Enabled = False
        ' The menu and both grids stay disabled until RunWorkerCompleted re-enables them, which
        ' also keeps the worker from being started a second time.
        Me.dgvHead.Enabled = False
        Me.dgvList.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' 検証の開始
        bwInputCheck.RunWorkerAsync()

        ' Returns at once. Any result or error arrives later in RunWorkerCompleted.
        Return
    End Sub
#End Region

#Region " データ一括削除 "

    ''' <summary>
    ''' データの一括削除を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub deleteProducts()
        ' 書き込み権限がない場合
        If Not DataBase.CheckWritePermission(True) Then Return

        Dim msg As String
        msg = "現在表示中の顧客を全て削除します。{0}" + _
         "この動作は取り消すことができません。{0}{0}実行してもよろしいですか？"
        msg = String.Format(msg, vbLf)

        ' YESでない場合は処理を中止
        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "商品一括保存") <> MsgBoxResult.Yes Then
            Return
        End If

        ' i counts the products deleted so far and t is the total, both shown in the status label
        ' and progress bar.
        Dim i As Integer ' 現在
        Dim t As Integer ' 総数

        Try

            i = 0
            t = products.Count
            Me.tslProgress.Text = String.Format("削除中 {0:N0}件 / {1:N0}件中：", i, t)
            Me.tspbProgress.Value = 0
            Me.tspbProgress.Maximum = t
            Me.tslProgress.Visible = True
            Me.tspbProgress.Visible = True
            Me.tsbDelete.Text = "キャンセル(&D)"
            ' Disabling Exit makes tsbFunction_Click treat the next Delete click as a cancel.
            Me.tsbExit.Enabled = False

            Application.DoEvents()

            ' All deletions share one writer connection, and Commit runs only after the loop has
            ' deleted every product.
            Using dba As MdbAssist = New MdbAssist(MdbAssist.OpenMode.Writer)
                Dim pd As FormMasterProduct.ProductData
                For Each pd In products

                    ' キャンセルボタンが押されたらキャンセル
                    If Me.cancelFlg Then
                        Dim cancelMsg As String
                        cancelMsg = "キャンセルされました。" ' データベースへの反映不要
                        MsgBox(cancelMsg, MsgBoxStyle.Information, Me.Text)
                        Return
                    End If

                    pd.Delete(dba) ' 商品削除
                    i = i + 1
                    Me.tspbProgress.Value = i
                    Me.tslProgress.Text = String.Format("削除中 {0:N0}件 / {1:N0}件中：", i, t)
                    ' DoEvents repaints the progress and processes pending clicks. This is how a
                    ' Cancel click reaches cancelDelete while the loop is running.
                    Application.DoEvents()


                Next
                ' コミット
                dba.Commit()
            End Using
            Dim msg_end As String
            msg_end = "削除されました。"
            MsgBox(msg_end, MsgBoxStyle.Information, Me.Text)
            ' OK is returned to the caller only after Commit and the message, and only on this
            ' path.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Finally
            ' Runs on success, cancel or exception, so the flag, button label, progress controls
            ' and Exit button always return to their idle state.
            Me.cancelFlg = False
            Me.tsbDelete.Text = "削除(&D)"
            Me.tslProgress.Visible = False
            Me.tspbProgress.Visible = False
            Me.tsbDelete.Enabled = True
            Me.tsbExit.Enabled = True
        End Try
    End Sub
#End Region
#End Region
#Region " 部品特有の処理（キャンセル制御関連）"

#Region " データ一括削除キャンセル "

    ''' <summary>
    ''' 一括削除をキャンセルする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cancelDelete()
        ' Only raises the flag. deleteProducts stops before the next product it processes and
        ' commits nothing.
        Me.cancelFlg = True
    End Sub
#End Region
#End Region

    ' チェックあり商品マスタ検証処理
    Private Function checkInputData() As Boolean
        ' 元のタイトル
        Dim title As String = Me.Text

        '１行のエラーメッセージ
        Dim msg As String = ""
        '１行の商品コード
        Dim productCode As Object = Nothing
        Dim productName As Object = Nothing
        Dim price As Object = Nothing

        Dim wh_Args As New Dictionary(Of String, Object)
        ' WHERE条件
        Dim whereJyoken As String
        Dim userList As List(Of String)

        ' The edited products are excluded by id. For example, ids 3 and 7 give "... PRODUCT_ID
        ' NOT IN (3,7) AND PRODUCT_CODE = @wh_CODE", which finds other products that have the same
        ' code.
        whereJyoken = "SELECT * FROM M_PRODUCT WHERE" & _
        " PRODUCT_ID NOT IN ({0}) AND PRODUCT_CODE = @wh_CODE"

        userList = New List(Of String)
        Dim row As DataGridViewRow
        Dim targetUser As FormMasterProduct.ProductData
        For Each row In dgvList.Rows
            targetUser = CType(row.DataBoundItem, FormMasterProduct.ProductData)
            userList.Add(CStr(targetUser.ProductId))
        Next
        whereJyoken = String.Format(whereJyoken, String.Join(",", userList.ToArray()))

        Try
            ' カーソルをビジー状態にする
            Me.Cursor = Cursors.WaitCursor
            ' タイトルに検証中であることを追加
            Me.Text = title & " 検証中..."

            ' The same row checks as the worker's DoWork, but run on the UI thread. The first
            ' failure shows a message, selects a cell, starts editing and returns False.
            Using dba As MdbAssist = New MdbAssist(MdbAssist.OpenMode.AdHoc)

                For Each row In dgvList.Rows

                    ' Each row's code is compared with every other row's code using Equals, so a
                    ' pair of duplicates fails on the first of the two rows.
                    productCode = row.Cells(colListCode.Index).Value
                    productName = row.Cells(colListName.Index).Value
                    price = row.Cells(colListPrice.Index).Value

                    ' 商品コードが空の場合エラー
                    If String.IsNullOrEmpty(CType(productCode, String)) Then
                        msg = "商品コードが入力されていないデータがあります。"
                        MsgBox(msg, MsgBoxStyle.Information, Me.Text)
                        row.Cells(colListCode.Index).Selected = True
                        Me.dgvList.BeginEdit(True)
                        Return False
                    End If

                    ' 商品コードが重複している場合エラー
                    For Each ck_row As DataGridViewRow In dgvList.Rows
                        ' 自分のカラムはチェック対象外
                        If ck_row.Index = row.Index Then Continue For
                        ' 別のカラムの商品コードを取得
                        Dim rcode As Object = ck_row.Cells(colListCode.Index).Value

                        ' 重複していたらエラー
                        If productCode.Equals(rcode) Then
                            msg = "商品コードが重複しているデータがあります。"
                            MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                            row.Cells(colListCode.Index).Selected = True
                            Me.dgvList.BeginEdit(True)
                            Return False
                        End If
                    Next

                    ' 商品コードが他の商品に使われている場合エラー
                    wh_Args("@wh_CODE") = productCode

                    Dim other As Object
                    ' Any non-Nothing scalar means that a product outside the edited set already
                    ' uses this code.
                    other = dba.ExecuteScalar(whereJyoken, wh_Args, Nothing)

                    If Not other Is Nothing Then
                        msg = "入力された商品コードは他の顧客に使用されています。"
                        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                        row.Cells(colListCode.Index).Selected = True
                        Me.dgvList.BeginEdit(True)
                        Return False
                    End If

                    ' 商品名が空の場合エラー
                    If String.IsNullOrEmpty(CType(productName, String)) Then
                        msg = "商品名が入力されていないデータがあります。"
                        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                        row.Cells(colListName.Index).Selected = True
                        Me.dgvList.BeginEdit(True)
                        Return False
                    End If

                    ' 金額が不正な場合エラー
                    If String.IsNullOrEmpty(CType(price, String)) OrElse Not IsNumeric(price) Then
                        msg = "不正な金額の入力されたデータがあります。"
                        MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                        row.Cells(colListName.Index).Selected = True
                        Me.dgvList.BeginEdit(True)
                        Return False
                    End If

                    ' タイトルに検証中であることを追加
                    Me.Text = title & "検証中" & ".".PadRight(row.Index Mod 10, "."c)
                    ' The title above cycles its dots with row.Index Mod 10; for example, row 12
                    ' pads "." to width 2, giving "..". Invalidate then asks for a repaint.
                    Me.Invalidate()

                Next

            End Using
        Finally
            ' カーソルをビジー状態から元に戻す
            Me.Cursor = Cursors.Default
            ' タイトルを元に戻す
            Me.Text = title
        End Try
        ' True is returned only when every row passed every check; Finally has already restored
        ' the cursor and the original title.
        Return True
    End Function

End Class
#End Region
End Namespace
