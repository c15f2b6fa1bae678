''' <summary>
''' Creates a customer from a name typed into a modal dialog, assigns it the next free customer code
''' and exposes the new record's ID. The constructor prefills the name, Load fills the group combo
''' box and the special-item label, and Shown moves focus to the first field that still needs input.
''' Saving validates the name, reads the current highest code through GetMaxCode, then counts upward
''' until no M_CUSTOMER row holds that code. It then saves and commits on one read-write connection,
''' sets NewCustomerId and closes with OK. NewCustomerId stays -1 unless a save reaches that point.
''' </summary>
Public Class DialogInsertCustomerFromSales

	Private _newCustomerId As Long = -1
	Public Property NewCustomerId() As Long
		Set(ByVal value As Long)
			_newCustomerId = value
		End Set
		Get
			Return _newCustomerId
		End Get
	End Property
	Public ReadOnly Property CustomerName() As String
		Get
			Return txtCustomerName.Text
		End Get

	End Property
	''' <summary>
	''' 顧客名を初期表示
	''' </summary>
	''' <param name="customer_name">初期表示する顧客名</param>
	''' <remarks></remarks>
	Public Sub New(Optional ByVal customer_name As String = "")

		' この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		' InitializeComponent() 呼び出しの後で初期化を追加します。
		Me.txtCustomerName.Text = customer_name
	End Sub

	''' <summary>
	''' フォームロード
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub DialogInsertCustomerFromSales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'グループコンボボックスの初期化
		DataBase.Master.InitGroupComboBox(cmbGroup, "")

		'特殊マスタ項目の初期化
		SpecialItem.Reload()
		lblSpecialMaster1.Text = SpecialItem.Master1 & "："
	End Sub
	''' <summary>
	''' 顧客名が未入力なら顧客名、入力済みなら顧客名カナにフォーカス
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub DialogInsertCustomerFromSales_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

		If Me.txtCustomerName.Text = "" Then
			Me.txtCustomerName.Focus()
			Me.txtCustomerName.SelectAll()
		Else
			Me.txtCustomerKana.Focus()
			Me.txtCustomerKana.SelectAll()
		End If

	End Sub

	''' <summary>
	''' DBに保存
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub _btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
		'妥当性検証
		If Not CheckInputData() Then
			' Clearing the result keeps the dialog open so the user can correct the name.
			Me.DialogResult = Windows.Forms.DialogResult.None
			Exit Sub
		End If

		'データベースをオープンし保存
		Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadWrite)
			Dim customer As CustomerData
			Dim serialNumber As Long
			Dim maxNum As Long

			'新しい顧客コードの取得
			Dim new_customer_code As String = ""
			' With type -1 the ini setting picks the ordering, and the fetched string's length
			' also sets the zero-padding width below.
			Dim serial As String = Me.GetMaxCode(ma, -1)
			' A fetched code that is not numeric starts the numbering from 1.
			If Not Long.TryParse(serial, maxNum) Then maxNum = 0
			maxNum += 1
			serialNumber = maxNum

			'顧客コードの重複を避けるための再採番
			Do
				' 顧客コード生成
				new_customer_code = serialNumber.ToString().PadLeft(serial.Length, "0"c)
				Dim cmd_result As Object = ma.ExecuteScalar(
						"CUSTOMER_ID",
						"M_CUSTOMER",
						"CUSTOMER_CODE = '" & new_customer_code & "'",
						"",
						Nothing)

				'重複しない顧客コードなら抜ける
				If (cmd_result Is Nothing) Then
					Exit Do
				End If

				' シリアル番号インクリメント
				serialNumber += 1
				' Reaching 15 digits wraps the counter back to 1, so 99999999999999 + 1 restarts
				' at 1.
				If serialNumber.ToString().Length >= 15 Then
					serialNumber = 1
				End If

				' シリアル一周してきたら強制修了
				If maxNum = serialNumber Then
					Dim message As String = "顧客の登録数の上限に達しました。"
					MsgBox(message, MsgBoxStyle.Information, Text)
					' ダイアログ結果をキャンセルとしてダイアログを閉じる
					DialogResult = Windows.Forms.DialogResult.Cancel
					Close()
					' Leaving here still disposes the Using connection, without a Commit.
					Exit Sub
				End If
			Loop

			'データの追加登録
			customer = New CustomerData()
			customer.CustomerCode = new_customer_code
			' The first type radio maps to 0 and anything else to 1; gender is 1 to 3 by radio and
			' 0 when none is checked.
			customer.CustomerType = If(rbCustomerType1.Checked, 0, 1)
			customer.CustomerName = txtCustomerName.Text
			customer.CustomerKana = txtCustomerKana.Text
			' -1 stands for no selected group.
			customer.GroupId = If(cmbGroup.SelectedValue IsNot Nothing, CLng(cmbGroup.SelectedValue), -1L)
			customer.GenderId = If(rbGender1.Checked, 1 _
				, If(rbGender2.Checked, 2 _
				, If(rbGender3.Checked, 3 _
				, 0)))
			customer.Save(ma)

			'確定
			ma.Commit()

			'登録された顧客ＩＤを設定
			Me.NewCustomerId = customer.CustomerId

		End Using

		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

#Region " 内部ロジック"
	''' <summary>
	''' 入力値のチェック
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function CheckInputData() As Boolean

		'顧客名の空白チェック
		txtCustomerName.Text = txtCustomerName.Text.Trim()
		If txtCustomerName.Text = "" Then

			'ユーザー用のエラーテキスト
			Dim message As String = "顧客名が入力されていません。"

			txtCustomerName.Focus()
			txtCustomerName.SelectAll()
			MsgBox(message, MsgBoxStyle.Information, Me.Text)
			Return False
		End If

		Return True
	End Function

	' 顧客コードの最大値を取得
	Private Function GetMaxCode(ByVal ma As Fensavex.DB.MDBAssist, Optional ByVal type As Integer = -1) As String

		' デフォルト値を設定
		Dim code As String = "0001"

		Dim sql As String = ""
		Dim param = New Dictionary(Of String, Object)()
		Dim result As Object = Nothing

		Dim max_code = ""

		' Because of OrElse, passing 0 forces the numeric ordering, while -1 leaves the choice to
		' the ini value: 0 sorts codes numerically and 1 takes the most recently added customer.
		If type = 0 OrElse Utility.Ini.Customer.NewCodeType = 0 Then
			' 数値として降順上位1件を取得
			sql = "SELECT CUSTOMER_CODE FROM M_CUSTOMER ORDER BY VAL(CUSTOMER_CODE) DESC"
		ElseIf type = 1 OrElse Utility.Ini.Customer.NewCodeType = 1 Then
			' 最終登録日時が最新の顧客のコードを取得
			sql = "SELECT CUSTOMER_CODE FROM M_CUSTOMER ORDER BY LST_ADD_DATE DESC"
		End If
		' 顧客から擬似採番
		max_code = ma.ExecuteScalar(sql, param, "0000")

		Return max_code

	End Function
#End Region

End Class
