' Writes a CSV template for the product master and imports product rows from a CSV into M_PRODUCT.
' ExportTemplate builds a header row and one sample row from the current highest product code and
' the first product group name, and saves them as Shift-JIS. ImportFields checks every row first
' and builds one insert dictionary per row; it inserts nothing until all rows pass and the user
' confirms. Any failed check shows a message and returns -1 before any insert. Progress is
' reported through bwImport with codes 2, 3 and 4.
Option Explicit On
Option Strict On

Imports Dsr.DB

Public Class DialogImportProductData
    Inherits DialogBaseImportData

#Region "CSVフィールドインデックス"
    ''' <summary>
    ''' Column positions of the product CSV, in the same order that ProductCsv reads the fields and
    ''' ExportTemplate writes them.
    ''' </summary>
    Private Enum Index
        ProductCode = 0
        ProductName = 1
        ProductKana = 2
        ProductGroup = 3
        Price = 4
        Memo = 5
    End Enum
#End Region

#Region "構造体"
    ''' <summary>
    ''' Holds one CSV row as trimmed strings; no field is converted or checked here.
    ''' </summary>
    Private Structure ProductCsv
        Public Sub New(ByVal fields() As String)
            SetProperties(fields)
        End Sub

        Public Sub SetProperties(ByVal fields() As String)
            ' Resizes the array to seven slots (0 to 6). Short rows are padded with Nothing and
            ' longer rows are cut, so fields(5) can always be read without an index error.
            ReDim Preserve fields(6)

            For i As Integer = 0 To fields.Length - 1
                ' Padded Nothing slots become empty strings, so the properties are never Nothing.
                ' For example, a three-column row gives an empty Price and an empty Memo.
                fields(i) = If(fields(i), "").Trim()
            Next

            _ProductCode = fields(0)
            _ProductName = fields(1)
            _ProductKana = fields(2)
            _ProductGroup = fields(3)
            _Price = fields(4)
            _Memo = fields(5)
        End Sub


        Public Property ProductCode As String
        Public Property ProductName As String
        Public Property ProductKana As String
        Public Property ProductGroup As String
        Public Property Price As String
        Public Property Memo As String
    End Structure
#End Region

#Region "定数"
    ''' <summary>
    ''' Number of columns in the product CSV layout, one for each Index member.
    ''' </summary>
    Private Const FIELDS_COUNT As Integer = 6
#End Region


#Region "プロパティ"
    ''' <summary>
    ''' マスター種別名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property KindName() As String
        Get
            ' Shown in the confirmation message that ImportFields displays before inserting.
            Return "商品マスター"
        End Get
    End Property
#End Region

#Region "メソッド"
    ''' <summary>
    ''' マスターテンプレートCSV書き出し
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ExportTemplate(ByVal filename As String)
        Dim folderItems As ComboItem() = DataBase.Master.GetContactFolderComboItems(-1, "")
        Dim tantouItems As ComboItem() = DataBase.Master.GetTantouComboItems("")
        Dim maxProductCode As String = ""
        Dim maxGroupName As String = ""
        Using db As New Dsr.DB.MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' VAL sorts the codes as numbers, so "1000" ranks above "999". If the table is empty,
            ' the result is the default 0.
            maxProductCode = CStr(db.ExecuteScalar("PRODUCT_CODE", "M_PRODUCT", "", "VAL(PRODUCT_CODE) DESC", 0))


            ' Takes the group with the lowest numeric GROUP_CODE, or "" if no groups exist. The
            ' name is used as the example in the header and in the sample row.
            maxGroupName = CStr(db.ExecuteScalar("GROUP_NAME", "M_PRODUCT_GROUP", "", "VAL(GROUP_CODE) ASC", ""))
        End Using

        Dim headers As New List(Of String)
        headers.Add("商品コード【必須】（半角数字30桁）")
        headers.Add("商品名【必須】（全半角30文字）")
        headers.Add("商品名カナ（半角ｶﾀｶﾅ30文字）")
        headers.Add("商品グループ（対応分類マスターに登録されたもの　　例：" + maxGroupName + "）")
        headers.Add("税込価格（半角数字）")
        headers.Add("備考（全半角16000文字）")

        For i As Integer = 0 To headers.Count - 1
            headers(i) = Utility.Format.CSVEscape(headers(i))
        Next

        Dim line As New List(Of String)
        ' Suggests the next code, padded to at least four digits. "0042" becomes "0043", and an
        ' empty table gives "0" and then "0001". "1000" is used only when the highest code is not
        ' numeric.
        If IsNumeric(maxProductCode) Then
            line.Add(((CDec(maxProductCode)) + 1).ToString("0000"))
        Else
            line.Add("1000")
        End If

        line.Add("商品名")
        line.Add("ｼｮｳﾋﾝﾒｲ")
        line.Add(maxGroupName)
        ' Sample tax-included price.
        line.Add(CStr(1050))
        line.Add("メモ")

        For i As Integer = 0 To line.Count - 1
            line(i) = Utility.Format.CSVEscape(line(i))
        Next

        ' False overwrites any existing file instead of appending to it.
        Using writer As New System.IO.StreamWriter(filename, False, Utility.MySetting.ShiftJisEncoding)
            writer.WriteLine(String.Join(",", headers.ToArray()))
            writer.WriteLine(String.Join(",", line.ToArray()))
        End Using
    End Sub

    ''' <summary>
    ''' フィールド取込処理の主処理
    ''' </summary>
    ''' <param name="fieldsArray">取り込んだファイルのフィールド配列</param>
    ''' <returns>戻り値は取り込んだ件数</returns>
    ''' <remarks></remarks>
    Protected Overrides Function ImportFields(ByVal fieldsArray As IEnumerable(Of String())) As Integer
        ' One timestamp is shared by every imported row as both its add date and its update date.
        Dim nowText As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim message As String = ""

        Dim cnt As Integer = 0

        '検証キー
        Dim whereData As New Dictionary(Of String, Object)
        Dim editData As New Dictionary(Of String, Object)

        Dim data As New ProductCsv
        Dim dataList As New List(Of Dictionary(Of String, Object))

        whereData.Clear()

        Dim dataCount As Integer = 0
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ' Highest existing PRODUCT_ID, or 0 if none. New rows get lastProductId + cnt, so if
            ' the last ID is 57, rows 1, 2 and 3 get 58, 59 and 60.
            Dim lastProductId As Integer = CInt(db.ExecuteScalar("SELECT PRODUCT_ID FROM M_PRODUCT ORDER BY PRODUCT_ID DESC", whereData, 0))

            ' Codes accepted so far from this file. Each accepted row adds exactly one code in
            ' order, so IndexOf + 1 is the earlier row's number.
            Dim insertedProductCodes As New List(Of String)

            For Each fields() As String In fieldsArray
                cnt += 1
                ' The same structure is reused for every row; SetProperties overwrites all six
                ' fields each time.
                data.SetProperties(fields)

                If String.IsNullOrEmpty(data.ProductCode) Then
                    message = String.Format("{0}行目の商品コードが空です。", cnt)
                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                    Return -1
                ElseIf data.ProductCode.Length > 30 Then
                    message = String.Format("{0}行目の{1}が大きすぎます。", cnt, "商品コード")
                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                    Return -1
                Else
                    whereData.Clear()
                    whereData.Item("@wh_PRODUCT_CODE") = data.ProductCode
                    ' Only enabled products (ENABLED <> 0) count as a conflict, so a disabled
                    ' product with the same code does not block the row.
                    Dim existCode As Object = db.ExecuteScalar("SELECT * FROM M_PRODUCT WHERE PRODUCT_CODE = @wh_PRODUCT_CODE AND ENABLED <> 0", whereData, Nothing)
                    If Not existCode Is Nothing Then
                        message = String.Format("{0}行目の商品コードは他の商品に既に割り当てられています。", cnt)
                        MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                        Return -1
                    End If

                    If insertedProductCodes.Contains(data.ProductCode) Then
                        message = String.Format("{0}行目の商品コードが{1}行目の商品コードと重複しています。", cnt, insertedProductCodes.IndexOf(data.ProductCode) + 1)
                        MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                        Return -1
                    End If
                    insertedProductCodes.Add(data.ProductCode)
                End If

                If String.IsNullOrEmpty(data.ProductName) Then
                    message = String.Format("{0}行目の商品名が空です", cnt)
                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                    Return -1
                ElseIf data.ProductName.Length > 30 Then
                    message = String.Format("{0}行目の{1}が大きすぎます。", cnt, "商品名")
                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                    Return -1
                End If

                ' Stays -1 when the group column is blank, and -1 is then stored as
                ' PRODUCT_GROUP_ID.
                Dim groupId As Object = -1
                If Not String.IsNullOrEmpty(data.ProductGroup) Then
                    whereData.Clear()
                    whereData.Item("@wh_GROUP_NAME") = data.ProductGroup
                    groupId = db.ExecuteScalar("SELECT GROUP_ID FROM M_PRODUCT_GROUP WHERE GROUP_NAME = @wh_GROUP_NAME", whereData, Nothing)
                    If groupId Is Nothing Then
                        message = String.Format("{0}行目の商品グループにマスターに存在しない名称が指定されています。" + vbLf + vbLf + "商品グループ：{1}", cnt, data.ProductGroup)
                        MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                        Return -1
                    End If
                End If

                ' Price must be present and IsNumeric; the original string, not a converted
                ' number, is what gets stored.
                If String.IsNullOrEmpty(data.Price) Then
                    message = String.Format("{0}行目の価格が空です", cnt)
                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                    Return -1
                ElseIf IsNumeric(data.Price) = False Then
                    message = String.Format("{0}行目の価格が不正な値です", cnt)
                    MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                    Return -1
                End If


                ' A new dictionary is created for each row, because dataList keeps a reference to
                ' every one of them.
                editData = New Dictionary(Of String, Object)
                editData.Item("PRODUCT_ID") = lastProductId + cnt
                editData.Item("PRODUCT_CODE") = data.ProductCode
                editData.Item("PRODUCT_NAME") = data.ProductName
                editData.Item("PRODUCT_KANA") = data.ProductKana
                editData.Item("PRODUCT_GROUP_ID") = groupId
                editData.Item("PRODUCT_TYPE") = 0
                editData.Item("PRICE_TYPE") = 0
                editData.Item("PRICE") = data.Price
                editData.Item("SALES_PRICE_I") = 0
                editData.Item("SALES_PRICE_O") = 0
                editData.Item("COST") = 0
                editData.Item("STATUS") = 0
                editData.Item("BIKO") = data.Memo
                editData.Item("LST_ADD_DATE") = nowText
                editData.Item("LST_UPD_DATE") = nowText
                editData.Item("ENABLED") = 1

                dataList.Add(editData)
                ' Code 2 reports the validation progress as the number of rows checked.
                bwImport.ReportProgress(2, cnt)
            Next

            ' Reached only when fieldsArray yielded no rows at all.
            If cnt <= 0 Then
                message = "取り込み可能なデータがありません。"
                MsgBox(message, MsgBoxStyle.Exclamation, Me.Text)
                Return -1
            End If

            message = String.Format("{0:N0}件の" + KindName + "データを取り込みます。{1}{1}よろしいですか？", cnt, vbLf)

            ' Answering No returns before any insert, so the table stays unchanged.
            If MsgBox(message, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then
                Return -1
            End If

            For Each edit In dataList
                db.InsertData("M_PRODUCT", edit, True, False)
                dataCount += 1
                ' Code 3 reports the number of rows inserted. Code 4 reports a running total over
                ' both passes, from cnt + 1 up to 2 × cnt.
                bwImport.ReportProgress(3, dataCount)
                bwImport.ReportProgress(4, cnt + dataCount)
            Next
            ' Committed only after every row has been inserted; every early return leaves this
            ' line unreached.
            db.Commit()

        End Using


        ' The count of rows read. Since every row either passed or caused a return, this equals
        ' the number of rows inserted.
        Return cnt
    End Function

#End Region


End Class
