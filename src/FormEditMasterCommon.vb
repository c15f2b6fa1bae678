' Creates, edits or logically deletes one row in one of several simple code-and-name master
' tables, chosen by the MasterType given to the constructor. On load, the form sets its title and
' name length. It then either proposes the next code (insert) or reads the existing code and name
' by ID (update and delete). The save and delete buttons both go through saveData, which maps the
' master type to table and column names, takes a new ID on insert, writes inside a transaction,
' commits, and closes with DialogResult.OK. thisId is shared state: the constructor sets it,
' getMasterData reads it, and getNewId overwrites it before an insert.
Imports Dsr.DB

''' <summary>
''' マスター選択／登録画面クラス
''' </summary>
''' <remarks></remarks>
Public Class FormEditMasterCommon
#Region " メンバー変数の宣言 "
  ''' <summary>マスター種別</summary>
  Private thisMasterType As MasterType = MasterType.Group
  ''' <summary>編集モード</summary>
  Private thisEditMode As EditMode = EditMode.Insert
  ''' <summary>マスターID</summary>
  Private thisId As Integer = -1
#End Region

#Region " コンストラクタ "
  ''' <summary>
  ''' コンストラクタ
  ''' </summary>
  ''' <param name="master_type">対象マスター種別</param>
  ''' <param name="edit_mode">実行するデータ操作</param>
  ''' <param name="id">対象ID(登録と一覧の両方で使う場合があるため、初期値は-1</param>
  ''' <remarks></remarks>
  Public Sub New(ByVal master_type As MasterType, ByVal edit_mode As EditMode, Optional ByVal id As Integer = -1)
    ' この呼び出しは、Windows フォーム デザイナで必要です。
    InitializeComponent()

    ' InitializeComponent() 呼び出しの後で初期化を追加します。
    Me.thisMasterType = master_type
    Me.thisEditMode = edit_mode
    ' In insert mode the value given here is not used, because saveData replaces thisId with a
    ' freshly computed ID before writing.
    Me.thisId = id
    ' Links the form's EscapeButton to tsbExit, whose click reaches tsbFunction_Click and closes
    ' the form.
    Me.EscapeButton = Me.tsbExit
  End Sub
#End Region

#Region " フォームイベント処理 "
  ''' <summary>
  ''' フォーム読込イベントハンドラ
  ''' </summary>
  ''' <param name="sender">イベントの発生元</param>
  ''' <param name="e">イベントデータ</param>
  ''' <remarks></remarks>
  Private Sub FormEditMasterCommon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Must run first: besides formatting the title, it sets txtName.MaxLength for the chosen
    ' master.
    Call Me.setTitle()        ' タイトル設定
    Select Case Me.thisEditMode
      Case EditMode.Insert  ' 新規
        ' Fills txtCode with the next free code, or leaves it empty when none can be derived.
        Call Me.getNewCode()
      Case EditMode.Update  ' 修正
        Call Me.getMasterData()
      Case EditMode.Delete  ' 削除
        ' Delete loads the same data as update, then shows it read-only with only the delete
        ' command available.
        Call Me.getMasterData()
        Me.tsbSave.Visible = False      ' 保存MENU非表示
        Me.tsbDelete.Visible = True     ' 削除MENU表示
        ComFunction.DisableControls(Me) ' 入力項目を全て使用不可
        Me.Enabled = True               ' MENU、ボタン操作は可能
    End Select

    ' 変更チェック用フラグを変更されていない状態に戻す
    Me.IsChanged = False
  End Sub

  ''' <summary>
  ''' フォーム表示完了イベントハンドラ
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub FormEditMasterCommon_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
    ' フォーカス制御
    If String.IsNullOrEmpty(Me.txtCode.Text) Then
      ' The code is empty when getNewCode could not derive a next number, or when getMasterData
      ' found no row, so the user has to type it.
      Me.txtCode.Focus()      ' コード初期表示のため、コードにカーソルを設定
      Me.txtCode.SelectAll()  ' 選択
    Else
      ' Focus requested during Load may not take effect before the form is visible, so it is set
      ' again here.
      Me.txtName.Focus()      ' コードが空でない場合はコード項目は入力不可のため、名称にカーソルを設定
      Me.txtName.SelectAll()  ' 選択
    End If
  End Sub
#End Region

#Region " メソッド "
  ''' <summary>
  ''' タイトル設定メソッド
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub setTitle()
    ' For master types not listed below, such as ContactFolder or DepositType, this stays empty
    ' and MaxLength keeps its designer value.
    Dim master_name As String = ""    ' 登録するマスター名
    Dim mode_name As String = ""      ' 実行内容
    ' マスター名設定
    Select Case Me.thisMasterType
      ' Each case sets both the title name and the name length limit; a new master type also needs
      ' matching cases in getNewCode, getMasterData and saveData.
      Case MasterType.Group           ' グループマスター
        master_name = SpecialItem.Master1
        Me.txtName.MaxLength = 30
      Case MasterType.Job             ' 担当業務
        master_name = SpecialItem.Master2
        Me.txtName.MaxLength = 50
      Case MasterType.Tantou          ' 担当マスター
        master_name = "担当"
        Me.txtName.MaxLength = 50
      Case MasterType.OfficialType    ' 関係者区分 ADD 2009/06/17 ----------
        master_name = "関係者区分"
        Me.txtName.MaxLength = 50
      Case MasterType.ProductGroup    ' 商品グループマスター
        master_name = "商品グループ"
        Me.txtName.MaxLength = 30
      Case MasterType.NounyuLimit     ' 納入期限マスター
        master_name = "納入期限"
        Me.txtName.MaxLength = 25
      Case MasterType.NounyuBasyo     ' 納入場所マスター
        master_name = "納入場所"
        Me.txtName.MaxLength = 25
      Case MasterType.YuukouLimit     ' 有効期限マスター
        master_name = "有効期限"
        Me.txtName.MaxLength = 25
      Case MasterType.ShiharaiJyouken ' 支払条件マスター
        master_name = "支払条件"
        Me.txtName.MaxLength = 25
      Case MasterType.JyuchuKakudo    ' 受注確度マスター
        master_name = "受注確度"
        Me.txtName.MaxLength = 25
      Case MasterType.BusinessType    ' 事業区分マスター
        master_name = "事業区分"
        Me.txtName.MaxLength = 30
      Case MasterType.NegotiateType   ' 商談分類マスター
        master_name = "商談分類"
        Me.txtName.MaxLength = 30
    End Select

    ' 編集モード設定
    Select Case Me.thisEditMode
      Case EditMode.Insert  ' 新規
        mode_name = "新規作成"
      Case EditMode.Update  ' 修正
        mode_name = "修正"
      Case EditMode.Delete  ' 削除
        mode_name = "削除"
    End Select

    ' タイトルに反映
    Me.Text = String.Format(Me.Text, master_name, mode_name)
  End Sub

  ''' <summary>
  ''' 新しいコードを取得するメソッド
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub getNewCode()
    Dim str_sql As String = ""                      ' 実行するSQL
    Dim str_code As String = ""                     ' 取得したコード
    Dim new_code As String = ""                     ' 新しく発番するコード
    ' The query takes no parameters, but ExecuteScalar still needs a dictionary.
    Dim prms As New Dictionary(Of String, Object)   ' パラメータ情報

    ' SQL設定
    Select Case Me.thisMasterType
      Case MasterType.Group           ' グループマスター
        ' The {2} slot is given an empty string in every case, so only enabled rows are read,
        ' highest numeric code first; VAL converts the text code to a number so that 10 sorts
        ' above 9.
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "GROUP_CODE", "M_GROUP", "")
      Case MasterType.Job             ' 担当業務
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "JOB_CODE", "M_JOB", "")
      Case MasterType.Tantou          ' 担当マスター
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "TANTOU_CODE", "M_TANTOU", "")
      Case MasterType.OfficialType    ' 関係者区分 ADD 2009/06/17 ----------
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                 "OFFICIAL_TYPE_CODE", "M_OFFICIAL_TYPE", "")

      Case MasterType.ProductGroup    ' 商品グループマスター
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "GROUP_CODE", "M_PRODUCT_GROUP", "")

      Case MasterType.NounyuLimit     ' 納入期限マスター
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "NOUNYU_LIMIT_CODE", "M_NOUNYU_LIMIT", "")

      Case MasterType.NounyuBasyo     ' 納入場所マスター
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "NOUNYU_BASYO_CODE", "M_NOUNYU_BASYO", "")

      Case MasterType.YuukouLimit     ' 有効期限マスター
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "YUUKOU_LIMIT_CODE", "M_YUUKOU_LIMIT", "")

      Case MasterType.ShiharaiJyouken ' 支払条件マスター
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "SHIHARAI_JYOUKEN_CODE", "M_SHIHARAI_JYOUKEN", "")

      Case MasterType.JyuchuKakudo    ' 受注確度
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "JYUCHU_KAKUDO_CODE", "M_JYUCHU_KAKUDO", "")

      Case MasterType.BusinessType    ' 事業区分マスター
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "BUSINESS_TYPE_CODE", "M_BUSINESS_TYPE", "")

      Case MasterType.NegotiateType   ' 商談分類マスター
        str_sql = String.Format("SELECT {0} AS CODE FROM {1} WHERE ENABLED = 1 {2} ORDER BY VAL({0}) DESC", _
                                "NEGOTIATE_TYPE_CODE", "M_NEGOTIATE_TYPE", "")

    End Select

    ' SQL実行 コード取得
    Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
      ' The first value of that ordering is the highest numeric code among enabled rows.
      str_code = CStr(ma.ExecuteScalar(str_sql, prms, 0))
    End Using
    ' 取得したコードを＋１した値を設定
    If IsNumeric(str_code) Then
      ' Only numeric codes below 9999999999 are incremented; otherwise new_code stays empty and
      ' the user enters the code.
      If (CLng(str_code) < 9999999999) Then
        ' The format string is zeros as long as the old code, which keeps leading zeros: 0042
        ' gives 43 formatted with 0000, i.e. 0043. 999 gives 1000 with format 000, i.e. 1000, so
        ' the code grows by one digit.
        new_code = (CLng(str_code) + 1).ToString("0".PadLeft(str_code.Length, "0"c))
      End If
    End If
    ' 表示
    Me.txtCode.Text = new_code
    ' 先頭にカーソル設定
    Me.txtCode.SelectionStart = 0
    ' Puts the caret at the start of the code without highlighting it.
    Me.txtCode.SelectionLength = 0
    ' 名称にフォーカス設定
    Me.txtName.Focus()
    ' In insert mode the user's first input is the name, since the code is already proposed.
    Me.txtName.SelectAll()
  End Sub

  ''' <summary>
  ''' マスター情報を取得するメソッド
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub getMasterData()
    Dim str_sql As String = ""                      ' 実行するSQL
    Dim prms As New Dictionary(Of String, Object)   ' パラメータ情報
    ' thisId must be a real row ID in update and delete modes; with the default -1 no row matches
    ' and the text boxes keep their designer values.
    prms("@wh_ID") = Me.thisId
    
    ' SQL文字列設定
    Select Case Me.thisMasterType
      Case MasterType.Group           ' グループマスター
        ' Slots {0} and {1} are the code and name columns, {2} the ID column, and {3} the table;
        ' ProductGroup reuses the GROUP_* column names on its own table.
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "GROUP_CODE", "GROUP_NAME", "GROUP_ID", "M_GROUP")
      Case MasterType.Job             ' 担当業務
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "JOB_CODE", "JOB_NAME", "JOB_ID", "M_JOB")
      Case MasterType.Tantou          ' 担当マスター
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "TANTOU_CODE", "TANTOU_NAME", "TANTOU_ID", "M_TANTOU")
      Case MasterType.OfficialType    ' 関係者区分 ADD 2009/06/17 ----------
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "OFFICIAL_TYPE_CODE", "OFFICIAL_TYPE_NAME", "OFFICIAL_TYPE_ID", "M_OFFICIAL_TYPE")

      Case MasterType.ProductGroup    ' 商品グループマスター
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "GROUP_CODE", "GROUP_NAME", "GROUP_ID", "M_PRODUCT_GROUP")

      Case MasterType.NounyuLimit     ' 納入期限マスター
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "NOUNYU_LIMIT_CODE", "NOUNYU_LIMIT_NAME", "NOUNYU_LIMIT_ID", "M_NOUNYU_LIMIT")

      Case MasterType.NounyuBasyo     ' 納入場所マスター
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "NOUNYU_BASYO_CODE", "NOUNYU_BASYO_NAME", "NOUNYU_BASYO_ID", "M_NOUNYU_BASYO")

      Case MasterType.YuukouLimit     ' 有効期限マスター
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "YUUKOU_LIMIT_CODE", "YUUKOU_LIMIT_NAME", "YUUKOU_LIMIT_ID", "M_YUUKOU_LIMIT")

      Case MasterType.ShiharaiJyouken ' 支払条件マスター
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "SHIHARAI_JYOUKEN_CODE", "SHIHARAI_JYOUKEN_NAME", "SHIHARAI_JYOUKEN_ID", "M_SHIHARAI_JYOUKEN")
      Case MasterType.JyuchuKakudo    ' 受注確度
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "JYUCHU_KAKUDO_CODE", "JYUCHU_KAKUDO_NAME", "JYUCHU_KAKUDO_ID", "M_JYUCHU_KAKUDO")

      Case MasterType.BusinessType    ' 事業区分マスター
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "BUSINESS_TYPE_CODE", "BUSINESS_TYPE_NAME", "BUSINESS_TYPE_ID", "M_BUSINESS_TYPE")

      Case MasterType.NegotiateType   ' 商談分類マスター
        str_sql = String.Format("SELECT {0} AS CODE, {1} AS NAME FROM {3} WHERE {2} = @wh_ID", _
                                "NEGOTIATE_TYPE_CODE", "NEGOTIATE_TYPE_NAME", "NEGOTIATE_TYPE_ID", "M_NEGOTIATE_TYPE")

    End Select

    ' Read mode is enough here because nothing is written.
    Using ma As New MDBAssist(MDBAssist.OpenMode.Read)
      ' SQL実行
      ma.ExecuteReader(str_sql, prms)
      ' 取得したデータの分だけ処理
      While ma.Read()
        ' 画面項目に反映
        Me.txtCode.Text = CStr(ma.Item("CODE", ""))         ' コード
        ' Each row read overwrites the text boxes, so if the ID matched several rows the last one
        ' wins.
        Me.txtName.Text = CStr(ma.Item("NAME", ""))         ' 名称
      End While
    End Using
  End Sub

  ''' <summary>
  ''' 一覧に戻るメニュー・ボタンクリックイベントハンドラ
  ''' </summary>
  ''' <param name="sender">イベントの発生元</param>
  ''' <param name="e">イベントデータ</param>
  ''' <remarks></remarks>
  Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsbDelete.Click, tsbExit.Click
    ' Select Case True runs the first case whose expression is true; sender is compared by
    ' reference against each toolbar button.
    Select Case True
      Case sender Is Me.tsbSave   ' 保存
        Call Me.saveData()
      Case sender Is Me.tsbDelete ' 削除
        ' Delete uses the same save path; saveData chooses the logical delete from thisEditMode,
        ' not from which button was pressed.
        Call Me.saveData()
      Case sender Is Me.tsbExit   ' 戻る
        ' Closes without setting DialogResult, unlike a successful save.
        Me.Close()
    End Select
  End Sub

  ''' <summary>
  ''' データを保存するメソッド
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub saveData()
    ' 登録権限チェック
    If Not DataBase.CheckWritePermission(True) Then
      ' When the permission check fails, nothing is written and the form stays open.
      Exit Sub
    End If

    '----------------------------------------------------------
    ' 宣言処理
    '----------------------------------------------------------
    Dim tbl_name As String = ""                                     ' 操作対象のテーブル名
    Dim id_name As String = ""                                      ' 操作対象のIDカラム名
    Dim code_name As String = ""                                    ' 操作対象のコードカラム名
    Dim name_name As String = ""                                    ' 操作対象の名称カラム名
    ' Maps column name to value for the insert or the update's SET part.
    Dim item As New Dictionary(Of String, Object)                   ' 登録・更新項目情報
    ' Maps column name to value for the update's WHERE part.
    Dim wheres As New Dictionary(Of String, Object)                 ' WHERE項目情報


    ' The Finally block restores the cursor on every exit, including the Exit Sub paths inside
    ' Try; exceptions are rethrown to the caller.
    Try
      '----------------------------------------------------------
      ' 初期処理
      '----------------------------------------------------------
      Me.Cursor = Cursors.WaitCursor                                ' WAIT CURSOR

      '----------------------------------------------------------
      ' メイン処理
      '----------------------------------------------------------
      Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)    ' Massistant

        ' パラメータ値設定
        Select Case Me.thisMasterType
          ' These table and column names must stay in step with the SQL in getNewCode and
          ' getMasterData.
          Case MasterType.Group           ' グループマスター
            tbl_name = "M_GROUP"
            id_name = "GROUP_ID"
            code_name = "GROUP_CODE"
            name_name = "GROUP_NAME"
          Case MasterType.Job             ' 担当業務
            tbl_name = "M_JOB"
            id_name = "JOB_ID"
            code_name = "JOB_CODE"
            name_name = "JOB_NAME"


          Case MasterType.Tantou          ' 担当マスター
            tbl_name = "M_TANTOU"
            id_name = "TANTOU_ID"
            code_name = "TANTOU_CODE"
            name_name = "TANTOU_NAME"
          Case MasterType.OfficialType    ' 関係者区分 ADD 2009/06/17 ----------
            tbl_name = "M_OFFICIAL_TYPE"
            id_name = "OFFICIAL_TYPE_ID"
            code_name = "OFFICIAL_TYPE_CODE"
            name_name = "OFFICIAL_TYPE_NAME"

          Case MasterType.ProductGroup    ' 商品グループマスター
            tbl_name = "M_PRODUCT_GROUP"
            id_name = "GROUP_ID"
            code_name = "GROUP_CODE"
            name_name = "GROUP_NAME"

          Case MasterType.NounyuLimit     ' 納入期限マスター
            tbl_name = "M_NOUNYU_LIMIT"
            id_name = "NOUNYU_LIMIT_ID"
            code_name = "NOUNYU_LIMIT_CODE"
            name_name = "NOUNYU_LIMIT_NAME"

          Case MasterType.NounyuBasyo     ' 納入場所マスター
            tbl_name = "M_NOUNYU_BASYO"
            id_name = "NOUNYU_BASYO_ID"
            code_name = "NOUNYU_BASYO_CODE"
            name_name = "NOUNYU_BASYO_NAME"

          Case MasterType.YuukouLimit     ' 有効期限マスター
            tbl_name = "M_YUUKOU_LIMIT"
            id_name = "YUUKOU_LIMIT_ID"
            code_name = "YUUKOU_LIMIT_CODE"
            name_name = "YUUKOU_LIMIT_NAME"

          Case MasterType.ShiharaiJyouken ' 支払条件マスター
            tbl_name = "M_SHIHARAI_JYOUKEN"
            id_name = "SHIHARAI_JYOUKEN_ID"
            code_name = "SHIHARAI_JYOUKEN_CODE"
            name_name = "SHIHARAI_JYOUKEN_NAME"

          Case MasterType.JyuchuKakudo    ' 受注確度
            tbl_name = "M_JYUCHU_KAKUDO"
            id_name = "JYUCHU_KAKUDO_ID"
            code_name = "JYUCHU_KAKUDO_CODE"
            name_name = "JYUCHU_KAKUDO_NAME"

          Case MasterType.BusinessType    ' 事業区分マスター
            tbl_name = "M_BUSINESS_TYPE"
            id_name = "BUSINESS_TYPE_ID"
            code_name = "BUSINESS_TYPE_CODE"
            name_name = "BUSINESS_TYPE_NAME"

          Case MasterType.NegotiateType   ' 商談分類マスター
            tbl_name = "M_NEGOTIATE_TYPE"
            id_name = "NEGOTIATE_TYPE_ID"
            code_name = "NEGOTIATE_TYPE_CODE"
            name_name = "NEGOTIATE_TYPE_NAME"

          ' These types, and any others below, leave without writing or committing; ma is still
          ' disposed by Using and the cursor is reset by Finally.
          Case MasterType.ContactFolder, MasterType.DepositType  ' 納期管理表／支払区分
            Exit Sub

          Case Else
            Exit Sub

        End Select

        ' 新規の場合、ＩＤ取得
        If Me.thisEditMode = EditMode.Insert Then
          ' Uses the same transaction object, so the highest ID is read inside the transaction
          ' that inserts; the new ID is stored in thisId rather than returned.
          Call Me.getNewId(ma, id_name, tbl_name, id_name & " > 0")
        End If

        ' コードと名称を設定
        item(code_name) = Me.txtCode.Text
        ' Code and name are written exactly as typed; nothing here checks for empty or duplicate
        ' codes.
        item(name_name) = Me.txtName.Text
        ' 更新日を設定
        item("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

        ' item already holds the code, name and the update time as formatted text; each mode below
        ' adds its own columns.
        Select Case Me.thisEditMode           ' 編集モードで分岐処理
          Case EditMode.Insert                ' 新規の場合、登録処理
            ' ID項目を設定
            item(id_name) = Me.thisId
            ' 作成日を設定
            item("LST_ADD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
            ' 使用フラグ
            item("ENABLED") = 1
            ' 担当の場合、必須項目である、担当者カナ／メールアドレスに空データを設定
            If Me.thisMasterType = MasterType.Tantou Then
              ' The Tantou table is given blank values for its extra columns on insert only;
              ' updates leave them untouched because item does not contain them.
              item("TANTOU_KANA") = ""
              item("MAIL") = ""
              item("LOGIN_ID") = "" ' ADD 2009/08/10
              item("LOGIN_PASSWORD") = "" ' ADD 2009/08/10
              item("PERMISSION") = 0 ' ADD 2009/10/06
            End If
            ' 登録処理実行
            ma.InsertData(tbl_name, item, True, False)
          ' The update rewrites the code, name and update time of the row whose ID is thisId.
          Case EditMode.Update                ' 修正の場合、修正処理
            ' WHERE情報設定
            wheres(id_name) = Me.thisId
            ' 更新処理実行
            ma.UpdateData(tbl_name, item, wheres, True, False)
          ' Deletion is logical: the row stays but ENABLED becomes 0, which also hides it from
          ' getNewCode's highest-code search.
          Case EditMode.Delete                ' 削除の場合、更新処理
            ' WHERE情報設定
            wheres(id_name) = Me.thisId
            ' 使用フラグ
            item("ENABLED") = 0
            ' 更新処理実行
            ma.UpdateData(tbl_name, item, wheres, True, False)
          ' An unknown mode leaves without committing anything.
          Case Else
            Exit Sub
        End Select

        ' コミット実行
        ma.Commit()
      End Using

      ' 更新チェック用フラグを更新されていない状態に戻す
      Me.IsChanged = False

      ' メッセージを表示
      Call System.Media.SystemSounds.Asterisk.Play()

      ' OK返す
      Me.DialogResult = Windows.Forms.DialogResult.OK
      ' 画面を閉じる
      Me.Close()

      '----------------------------------------------------------
      ' 終了処理
      '----------------------------------------------------------
    Catch ex As Exception
      ' Rethrows the same exception with its original stack trace; the Finally block still resets
      ' the cursor first.
      Throw

    Finally
      ' Runs after success, after early exits and after exceptions.
      Me.Cursor = Cursors.Default                                  ' 通常モードカーソルに戻る

    End Try
  End Sub

  ''' <summary>
  ''' 新しいＩＤを取得するメソッド
  ''' </summary>
  ''' <param name="ma">DB管理用オブジェクト</param>
  ''' <param name="field">取得対象カラム</param>
  ''' <param name="table">対象テーブル</param>
  ''' <param name="where">対象テーブルのWHERE条件</param>
  ''' <remarks></remarks>
  Private Sub getNewId(ByVal ma As MDBAssist, ByVal field As String, ByVal table As String, Optional ByVal where As String = "")
    Dim intTemp As Integer = 0
    Dim newId As Integer = 0

    ' Reads the field with rows ordered by that field descending and the given condition, i.e. the
    ' highest positive ID. IDs 1, 2 and 5 give 5, so newId becomes 6.
    intTemp = CInt(ma.ExecuteScalar(field, table, where, field & " DESC", 0))
    newId = intTemp + 1
    ' Results are handed back through thisId, which saveData then writes into the ID column.
    Me.thisId = newId

  End Sub


#End Region


  ''' <summary>
  ''' When the base form raises NeedToSave, clicking the save button runs the same permission check
  ''' and save path as a manual save.
  ''' </summary>
  Private Sub FormEditMasterCommon_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
    Me.tsbSave.PerformClick()   ' 保存MENU押下時処理実行
  End Sub
End Class
