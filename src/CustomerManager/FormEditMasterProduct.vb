' Edits one product master record in one of three modes: insert, update or delete. The constructor
' stores the mode and the product object, and Load reloads that object, hands it to pdbs and
' adjusts the title and controls for the mode. Toolbar clicks go to saveData or deleteData; each
' checks write permission, then validates or asks for confirmation, calls Save or Delete on the
' product, sets DialogResult to OK and closes. Any close without OK reloads the product, so edits
' made through this form to the caller's object are dropped.
Imports Dsr.Controls

Namespace CustomerManager
''' <summary>商品マスターの変更・登録・削除を行う機能を提供する画面</summary>
Public Class FormEditMasterProduct

    ''' <summary>前画面での操作が新規登録なのか、変更なのか、削除なのか表します。</summary>
    Private thisEditMode As EditMode = EditMode.Insert

    ''' <summary>選択された商品を特定するためのキー</summary>
    Private product As FormMasterProduct.ProductData = Nothing

    ''' <summary>新しいインスタンスを生成します。</summary>
    ''' <param name="mode">現在の操作の種類</param>
    ''' <param name="pd">編集する商品を特定するオブジェクト</param>
    Public Sub New(ByVal mode As EditMode, ByVal pd As FormMasterProduct.ProductData)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Load reads both values, so they must be set here; if pd is Nothing, the Reload call in
        ' Load throws.
        Me.thisEditMode = mode
        Me.product = pd

        '商品コードのパターンを設定します。
        Me.ltbCode.ManualPattern = "abcdefghijklmnopqrstuvwxyzABCDEFGHJIKLMNOPQRSTUVWXYZ0123456789-"
        'ﾃｷｽﾄﾎﾞｯｸｽはﾀﾞｲｱﾛｸﾞﾎﾞｯｸｽのＥｓｃキーを無効にしてしまうので
        'Esc キーが押されたときクリックするボタンを指定します。
        Me.EscapeButton = tsbExit
        'フォーカスがテキストボックスにある状態では、ダイアログのキャンセルボタンに
        'EsｃキーをキャンセルのShortCutKeys として登録しても
        'テキストボックスでのEscキーデフォルト動作であるテキストボクスのクリア
        'がダイアログの動作より優先され(テキストボックスが優先)機能しない。

    End Sub

    Private Sub FormEditMasterProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '商品グループを読み込む
        DataBase.Master.InitProductGroupComboBox(Me.cmbProductGroup, "")

        '商品データを設定
        Me.product.Reload()
        ' Add comes after Reload, so whatever pdbs receives holds the freshly reloaded values.
        Me.pdbs.Add(Me.product)

        Dim btnText As String = ""
        ' Insert asks the product for a new code, and Update leaves every field editable. Delete
        ' locks every input, hides Save and shows Delete, so deletion is the only action left.
        Select Case Me.thisEditMode
            Case EditMode.Insert
                Me.product.SetNewCode()
                btnText = "新規作成"
            Case EditMode.Update
                btnText = "修正"
            Case EditMode.Delete
                btnText = "削除"
                Me.ltbCode.ReadOnly = True
                Me.tbName.ReadOnly = True
                Me.tbKana.ReadOnly = True
                Me.cmbProductGroup.Enabled = False
                Me.ltbPrice.ReadOnly = True
                Me.tbMemo.ReadOnly = True
                Me.tsbSave.Visible = False
                Me.tsbDelete.Visible = True
        End Select

        ' The form's design-time title acts as a format string: a title containing "{0}" gets "修正"
        ' in update mode.
        Me.Text = String.Format(Me.Text, btnText)

        ' Normalises the price display, so empty or non-numeric text becomes 0 (for example "abc"
        ' becomes "0"), and numeric text is rewritten through Decimal.
        Me.ltbPrice.Text = If(IsNumeric(Me.ltbPrice.Text), CType(Me.ltbPrice.Text, Decimal), 0D)

        ' This is reset last, so the values Load set in code (new code, price text) do not count
        ' as user edits.
        Me.IsChanged = False

    End Sub

    Private Sub FormEditMasterProduct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Exit, the window close box and any other close without OK all reload the product,
        ' undoing unsaved edits to the object shared with the caller.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            Me.product.Reload()
        End If

    End Sub

    Private Sub FormEditMasterProduct_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' An empty code, such as an insert with no generated code, puts focus on the code box;
        ' otherwise focus goes to the name.
        If String.IsNullOrEmpty(Me.ltbCode.Text) Then
            Me.ltbCode.Focus()
            Me.ltbCode.SelectAll()
        Else
            Me.tbName.Focus()
            Me.tbName.SelectAll()
        End If
    End Sub

    ''' <summary>各ファンクションキーの機能を実装します。</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsbExit.Click, tsbDelete.Click
        ' Each case compares sender by reference, so exactly one branch runs for the button that
        ' raised the event.
        Select Case True
            Case sender Is tsbSave
                '保存する
                Me.saveData()
            Case sender Is tsbDelete
                '削除する
                Me.deleteData()
            Case sender Is tsbExit
                '戻る
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    ''' <summary>登録または修正したデータを保存します。</summary>
    Private Sub saveData()
        '保存ＯＫならば処理
        If Not DataBase.CheckWritePermission(True) Then Exit Sub
        'チェックＯＫならば保存しフォームを閉じる
        If checkInputData() Then
            '保存
            Me.product.Save()
            Me.IsChanged = False
            System.Media.SystemSounds.Asterisk.Play()
            ' OK stops FormClosing from reloading, so the saved values stay in the product object.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>入力内容のﾁｪｯｸをする。</summary>
    ''' <returns>True=入力に問題なし／False=入力に問題あり</returns>
    Private Function checkInputData() As Boolean

        Dim msg As String = ""

        '商品コード……必須・該当商品が別に存在する場合は登録不可
        If ComExtend.IsEmpty(Me.ltbCode) Then
            msg = "商品コードが入力されていません。"
            Me.ltbCode.Focus()
            Me.ltbCode.SelectAll()
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Return False
        ElseIf Me.product.CheckOverlap = False Then
            msg = "入力された商品コードは" & vbLf & _
                  "既に他の商品に割り当てられています。" & vbLf & _
                  "別の商品コードを入力してください。"
            Me.ltbCode.Focus()
            Me.ltbCode.SelectAll()
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Return False
        End If

        '商品名
        If ComExtend.IsEmpty(Me.tbName) Then
            msg = "商品名が入力されていません。"
            Me.tbName.Focus()
            Me.tbName.SelectAll()
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Return False
        End If

        '商品価格……数値でない場合は登録不可
        Me.ltbPrice.Text = Me.ltbPrice.Text.Trim
        If Not IsNumeric(Me.ltbPrice.Text) Then
            msg = "正しい金額が入力されていません。"
            Me.ltbPrice.Focus()
            Me.ltbPrice.SelectAll()
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Return False
        End If

        Return True

    End Function

    ''' <summary>削除を行います。</summary>
    Private Sub deleteData()
        '保存ＯＫならば処理
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        Dim msg As String = "現在表示中のデータを削除します。{0}{0}よろしいですか？"

        msg = String.Format(msg, vbLf)
        ' Any answer other than Yes leaves the data untouched.
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Me.product.Delete()
        Me.IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        ' As in saveData, OK keeps FormClosing from reloading the deleted record.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>保存が必要なときにメニューの「保存(S)」を実行します。</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FormEditMasterProduct_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' Going through the button click sends the request through tsbFunction_Click, so the same
        ' permission check and validation apply.
        Me.tsbSave.PerformClick()
    End Sub

End Class
End Namespace
