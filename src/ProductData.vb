' Turns one M_PRODUCT row and its joined group name into display-ready text properties, builds the
' matching list and count SQL, and writes changes back. The MDBAssist constructor expects a row
' shaped like GetSql's output and formats prices with SalesConfig.PriceFormat, so SalesConfig.Load
' should run first for the configured decimals to appear. Save and Delete each come in two forms.
' The parameterless form opens a write connection and commits. The form that takes an MDBAssist
' lets a caller group several writes before its own commit. Deletion only flips ENABLED, so
' deleted rows drop out of both generated queries.
Option Strict On
Imports Fensavex
Imports System.Windows.Forms
Imports Fensavex.Win
Imports Fensavex.Win.PictureChooser
Imports Fensavex.Win.PictureChooser.PictureChooserDialog


Public Class ProductData

#Region " プロパティ "

  ''' <summary>
  ''' -1 marks a product not yet stored; Save(ma) treats any negative id as new and assigns one
  ''' before writing.
  ''' </summary>
  Private _productId As Long = -1

  Public Property ProductId() As Long
    Get
      Return _productId
    End Get
    Set(ByVal value As Long)
      _productId = value
    End Set
  End Property

  Private _productCode As String = ""

  Public Property ProductCode() As String
    Get
      Return _productCode
    End Get
    Set(ByVal value As String)
      _productCode = value
    End Set
  End Property

  Private _productName As String = ""

  Public Property ProductName() As String
    Get
      Return _productName
    End Get
    Set(ByVal value As String)
      _productName = value
    End Set
  End Property

  Private _productKana As String = ""

  Public Property ProductKana() As String
    Get
      Return _productKana
    End Get
    Set(ByVal value As String)
      _productKana = value
    End Set
  End Property

  Private _productRyaku As String = ""

  Public Property ProductRyaku() As String
    Get
      Return _productRyaku
    End Get
    Set(ByVal value As String)
      _productRyaku = value
    End Set
  End Property


  ''' <summary>
  ''' Defaults to 0 here, but the MDBAssist constructor falls back to -1 when the column yields
  ''' nothing.
  ''' </summary>
  Private _productGroupId As Integer = 0

  Public Property ProductGroupId() As Integer
    Get
      Return _productGroupId
    End Get
    Set(ByVal value As Integer)
      _productGroupId = value
    End Set
  End Property

  Private _productGroup As String = ""

  Public Property ProductGroup() As String
    Get
      Return _productGroup
    End Get
    Set(ByVal value As String)
      _productGroup = value
    End Set
  End Property

  ''' <summary>
  ''' Holds a SalesConfig.ProductType value; ProductType below is only its display marker.
  ''' </summary>
  Private _productTypeId As Integer = 0

  Public Property ProductTypeId() As Integer
    Get
      Return _productTypeId
    End Get
    Set(ByVal value As Integer)
      _productTypeId = value
    End Set
  End Property

  Private _productType As String = ""

  Public Property ProductType() As String
    Get
      Return _productType
    End Get
    Set(ByVal value As String)
      _productType = value
    End Set
  End Property

  Private _unit As String = ""

  Public Property Unit() As String
    Get
      Return _unit
    End Get
    Set(ByVal value As String)
      _unit = value
    End Set
  End Property

  ''' <summary>
  ''' Holds a SalesConfig.PriceTypes value (0 or 9), not the similarly named SalesConfig.PriceType
  ''' enum.
  ''' </summary>
  Private _priceTypeId As Integer = 0

  Public Property PriceTypeId() As Integer
    Get
      Return _priceTypeId
    End Get
    Set(ByVal value As Integer)
      _priceTypeId = value
    End Set
  End Property

  Private _priceType As String = ""

  Public Property PriceType() As String
    Get
      Return _priceType
    End Get
    Set(ByVal value As String)
      _priceType = value
    End Set
  End Property

  ''' <summary>
  ''' This and the three amount properties below hold formatted text, or an empty string when there
  ''' is no numeric value; Save turns non-empty text back into Decimal.
  ''' </summary>
  Private _price As String = ""

  Public Property Price() As String
    Get
      Return _price
    End Get
    Set(ByVal value As String)
      _price = value
    End Set
  End Property

  Private _salesPriceI As String = ""

  Public Property SalesPriceI() As String
    Get
      Return _salesPriceI
    End Get
    Set(ByVal value As String)
      _salesPriceI = value
    End Set
  End Property

  Private _salesPriceO As String = ""

  Public Property SalesPriceO() As String
    Get
      Return _salesPriceO
    End Get
    Set(ByVal value As String)
      _salesPriceO = value
    End Set
  End Property

  Private _cost As String = ""

  Public Property Cost() As String
    Get
      Return _cost
    End Get
    Set(ByVal value As String)
      _cost = value
    End Set
  End Property

  ''' <summary>
  ''' Compared with SalesConfig.ProductStatus; Status holds the matching label, or empty for any
  ''' other value.
  ''' </summary>
  Private _statusId As Integer = 0

  Public Property StatusId() As Integer
    Get
      Return _statusId
    End Get
    Set(ByVal value As Integer)
      _statusId = value
    End Set
  End Property

  Private _status As String = ""

  Public Property Status() As String
    Get
      Return _status
    End Get
    Set(ByVal value As String)
      _status = value
    End Set
  End Property

  Private _biko As String = ""

  Public Property Biko() As String
    Get
      Return _biko
    End Get
    Set(ByVal value As String)
      _biko = value
    End Set
  End Property

  Private _filePath As String = ""

  Public Property FilePath() As String
    Get
      Return _filePath
    End Get
    Set(ByVal value As String)
      _filePath = value
    End Set
  End Property

  Private _memo1 As String = ""

  Public Property Memo1() As String
    Get
      Return _memo1
    End Get
    Set(ByVal value As String)
      _memo1 = value
    End Set
  End Property

  Private _memo2 As String = ""

  Public Property Memo2() As String
    Get
      Return _memo2
    End Get
    Set(ByVal value As String)
      _memo2 = value
    End Set
  End Property

  Private _memo3 As String = ""

  Public Property Memo3() As String
    Get
      Return _memo3
    End Get
    Set(ByVal value As String)
      _memo3 = value
    End Set
  End Property

  ''' <summary>
  ''' Both dates are kept as yyyy/MM/dd text for display; Save stamps its own timestamps and never
  ''' writes these two properties back.
  ''' </summary>
  Private _lstAddDate As String = ""

  Public Property LstAddDate() As String
    Get
      Return _lstAddDate
    End Get
    Set(ByVal value As String)
      _lstAddDate = value
    End Set
  End Property

  Private _lstUpdDate As String = ""

  Public Property LstUpdDate() As String
    Get
      Return _lstUpdDate
    End Get
    Set(ByVal value As String)
      _lstUpdDate = value
    End Set
  End Property

#End Region

#Region " コンストラクタ "

  Public Sub New()

  End Sub

  ''' <summary>
  ''' Reads the current row of ma using the column names GetSql produces, including the
  ''' PRODUCT_GROUP_NAME alias from the group join, then derives the display strings for type, tax
  ''' class, prices, status and dates.
  ''' </summary>
  Public Sub New(ByVal ma As Fensavex.DB.MDBAssist)

    Dim bufStr As String
    Dim buf As String
    Dim num As Decimal
    Dim d As Object = Nothing

    ProductId = CLng(ma("PRODUCT_ID", -1))
    ProductCode = CStr(ma("PRODUCT_CODE", ""))
    ProductName = CStr(ma("PRODUCT_NAME", ""))
    ProductKana = CStr(ma("PRODUCT_KANA", ""))
    ProductRyaku = CStr(ma("PRODUCT_RYAKU", ""))
    ProductGroupId = CInt(ma("PRODUCT_GROUP_ID", -1))
    ProductGroup = CStr(ma("PRODUCT_GROUP_NAME", ""))

    ProductTypeId = CInt(ma("PRODUCT_TYPE", 0))
    ' DefProduct (0) gives an empty marker; any other type value, such as SetProduct (1), gives
    ' "●".
    ProductType = CStr(IIf(ProductTypeId = SalesConfig.ProductType.DefProduct, "", "●"))

    Unit = CStr(ma("UNIT", ""))

    PriceTypeId = CInt(ma("PRICE_TYPE", 0))
    buf = ""
    ' Only NonTaxable (9) yields "非"; Taxation and any unrecognised value leave the column blank.
    If PriceTypeId = SalesConfig.PriceTypes.Taxation Then
      buf = ""
    ElseIf PriceTypeId = SalesConfig.PriceTypes.NonTaxable Then
      buf = "非"
    Else
      buf = ""
    End If
    PriceType = buf

    ' IsNumeric guards CDec so empty or non-numeric text becomes "" instead of throwing; for
    ' example "1500" with the default "\\#,0" format becomes "\1,500". The same pattern repeats
    ' for the next three amounts.
    bufStr = CStr(ma("PRICE", ""))
    If IsNumeric(bufStr) Then
      num = CDec(bufStr)
      bufStr = num.ToString(SalesConfig.PriceFormat)
    Else
      bufStr = ""
    End If
    Price = bufStr

    bufStr = CStr(ma("SALES_PRICE_I", ""))
    If IsNumeric(bufStr) Then
      num = CDec(bufStr)
      bufStr = num.ToString(SalesConfig.PriceFormat)
    Else
      bufStr = ""
    End If
    SalesPriceI = bufStr

    bufStr = CStr(ma("SALES_PRICE_O", ""))
    If IsNumeric(bufStr) Then
      num = CDec(bufStr)
      bufStr = num.ToString(SalesConfig.PriceFormat)
    Else
      bufStr = ""
    End If
    SalesPriceO = bufStr

    bufStr = CStr(ma("COST", ""))
    If IsNumeric(bufStr) Then
      num = CDec(bufStr)
      bufStr = num.ToString(SalesConfig.PriceFormat)
    Else
      bufStr = ""
    End If
    Cost = bufStr

    ' A fallback of -1 matches neither case, so the label stays empty.
    StatusId = CInt(ma("STATUS", -1))
    buf = ""
    Select Case StatusId
      Case SalesConfig.ProductStatus.Sales_On
        buf = "販売中"
      Case SalesConfig.ProductStatus.Sales_Off
        buf = "販売停止"
    End Select
    Status = buf

    Biko = CStr(ma("BIKO", ""))
    FilePath = CStr(ma("FILE_PATH", ""))
    Memo1 = CStr(ma("MEMO1", ""))
    Memo2 = CStr(ma("MEMO2", ""))
    Memo3 = CStr(ma("MEMO3", ""))

    ' Read into an Object so IsDate can test it before CDate converts it; anything that is not a
    ' date, including the "" fallback, leaves the property empty.
    d = ma("LST_ADD_DATE", "")
    LstAddDate = If(IsDate(d), CDate(d).ToString("yyyy/MM/dd"), "")

    d = ma("LST_UPD_DATE", "")
    LstUpdDate = If(IsDate(d), CDate(d).ToString("yyyy/MM/dd"), "")

  End Sub

#End Region

#Region " SQL文取得 "

  ''' <summary>
  ''' Selects every enabled product with its group name. The LEFT OUTER JOIN keeps products whose
  ''' group id has no M_PRODUCT_GROUP row, leaving PRODUCT_GROUP_NAME empty for them. The text keeps
  ''' a {0} composite-format placeholder right after SELECT.
  ''' </summary>
  Public Shared Function GetSql(Optional ByVal type As Integer = -1) As String

    Dim sql As String = _
      "" & vbLf & _
      " SELECT {0}" & vbLf & _
      "   MP.PRODUCT_ID" & vbLf & _
      "  ,PRODUCT_CODE" & vbLf & _
      "  ,PRODUCT_NAME" & vbLf & _
      "  ,PRODUCT_KANA" & vbLf & _
      "  ,PRODUCT_RYAKU" & vbLf & _
      "  ,MP.PRODUCT_GROUP_ID" & vbLf & _
      "  ,MG.GROUP_NAME AS PRODUCT_GROUP_NAME" & vbLf & _
      "  ,PRODUCT_TYPE" & vbLf & _
      "  ,UNIT" & vbLf & _
      "  ,PRICE_TYPE" & vbLf & _
      "  ,PRICE" & vbLf & _
      "  ,SALES_PRICE_I" & vbLf & _
      "  ,SALES_PRICE_O" & vbLf & _
      "  ,COST" & vbLf & _
      "  ,STATUS" & vbLf & _
      "  ,BIKO" & vbLf & _
      "  ,FILE_PATH" & vbLf & _
      "  ,MEMO1" & vbLf & _
      "  ,MEMO2" & vbLf & _
      "  ,MEMO3" & vbLf & _
      "  ,MP.LST_ADD_DATE" & vbLf & _
      "  ,MP.LST_UPD_DATE" & vbLf & _
      " FROM" & vbLf & _
      "   M_PRODUCT MP" & vbLf & _
      "  LEFT OUTER JOIN" & vbLf & _
      "     M_PRODUCT_GROUP MG" & vbLf & _
      "  ON MP.PRODUCT_GROUP_ID = MG.GROUP_ID" & vbLf & _
      " WHERE" & vbLf & _
      "  MP.ENABLED = " & SysData.ENABLED_TRUE.ToString()


    ' -1 means no type filter; for example, type 1 (SetProduct) appends " AND MP.PRODUCT_TYPE =
    ' 1".
    If type <> -1 Then
      sql &= " AND MP.PRODUCT_TYPE = " & type.ToString()
    End If

    Return sql
  End Function

  ''' <summary>
  ''' Uses the same FROM and WHERE as GetSql, so for the same type argument the count matches the
  ''' number of rows GetSql returns.
  ''' </summary>
  Public Shared Function GetCountSql(Optional ByVal type As Integer = -1) As String

    Dim sql As String = _
      "" & vbLf & _
      " SELECT" & vbLf & _
      "   COUNT(*) AS CNT" & vbLf & _
      " FROM" & vbLf & _
      "   M_PRODUCT MP" & vbLf & _
      "  LEFT OUTER JOIN" & vbLf & _
      "     M_PRODUCT_GROUP MG" & vbLf & _
      "  ON MP.PRODUCT_GROUP_ID = MG.GROUP_ID" & vbLf & _
      " WHERE" & vbLf & _
      "  MP.ENABLED = " & SysData.ENABLED_TRUE.ToString()


    If type <> -1 Then
      sql &= " AND MP.PRODUCT_TYPE = " & type.ToString()
    End If

    Return sql
  End Function

#End Region

#Region " 取得後処理 "

  Public Sub Completion(ByVal ma As Fensavex.DB.MDBAssist)

  End Sub

#End Region

#Region " 保存 "

  ''' <summary>
  ''' Returns without writing when the permission check fails. Otherwise it opens its own write
  ''' connection and commits only after Save(ma) finishes.
  ''' </summary>
  Public Sub Save()

    If DataBase.CheckWritePermission(True) = False Then Return

    Using ma As New Fensavex.DB.MDBAssist(DB.MDBAssist.OpenMode.Write)

      ' If Save(ma) throws, Commit is skipped; the Using block still disposes the connection.
      Save(ma)

      ma.Commit()

    End Using


  End Sub

  ''' <summary>
  ''' Writes every editable column in one update keyed by PRODUCT_ID. A new product is first
  ''' inserted as a bare row, so new and existing products share the same update path.
  ''' </summary>
  Public Sub Save(ByVal ma As Fensavex.DB.MDBAssist)

    Dim sdic As New Dictionary(Of String, Object)
    Dim wdic As New Dictionary(Of String, Object)

    ' A new row needs an id, its add date and the enabled flag; the update below never sets these
    ' columns.
    If ProductId < 0 Then
      getNewId(ma)
      sdic("PRODUCT_ID") = ProductId
      sdic("LST_ADD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
      sdic("ENABLED") = SysData.ENABLED_TRUE

      ma.InsertData("M_PRODUCT", sdic, True, False)
    End If

    ' Cleared so the insert-only keys PRODUCT_ID, LST_ADD_DATE and ENABLED are not sent again in
    ' the update.
    sdic.Clear()
    wdic("PRODUCT_ID") = ProductId
    sdic("PRODUCT_CODE") = ProductCode
    sdic("PRODUCT_NAME") = ProductName
    sdic("PRODUCT_KANA") = ProductKana
    sdic("PRODUCT_RYAKU") = ProductRyaku
    sdic("PRODUCT_GROUP_ID") = ProductGroupId
    sdic("PRODUCT_TYPE") = ProductTypeId
    sdic("UNIT") = Unit
    sdic("PRICE_TYPE") = PriceTypeId

    ' Empty amounts are stored as database NULL rather than zero.
    If IsNullOrEmptyOrDBNull(Price) = False Then
      sdic("PRICE") = CDec(Price)
    Else
      sdic("PRICE") = DBNull.Value
    End If

    If IsNullOrEmptyOrDBNull(SalesPriceI) = False Then
      sdic("SALES_PRICE_I") = CDec(SalesPriceI)
    Else
      sdic("SALES_PRICE_I") = DBNull.Value
    End If

    If IsNullOrEmptyOrDBNull(SalesPriceO) = False Then
      sdic("SALES_PRICE_O") = CDec(SalesPriceO)
    Else
      sdic("SALES_PRICE_O") = DBNull.Value
    End If

    If IsNullOrEmptyOrDBNull(Cost) = False Then
      sdic("COST") = CDec(Cost)
    Else
      sdic("COST") = DBNull.Value
    End If

    sdic("STATUS") = StatusId
    sdic("BIKO") = Biko
    sdic("FILE_PATH") = FilePath
    sdic("MEMO1") = Memo1
    sdic("MEMO2") = Memo2
    sdic("MEMO3") = Memo3

    ' Stamped on every save, including the first one, right after the insert.
    sdic("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

    ma.UpdateData("M_PRODUCT", sdic, wdic, True, False)

  End Sub

  Private Sub getNewId()
    Using ma As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.Read)
      getNewId(ma)
    End Using
  End Sub
  ''' <summary>
  ''' Reads PRODUCT_ID ordered descending with 0 as the fallback, then adds one. For example, a
  ''' highest id of 41 gives 42, and an empty table gives 1. The empty filter means disabled rows
  ''' also count toward the highest id.
  ''' </summary>
  Private Sub getNewId(ByVal ma As Fensavex.DB.MDBAssist)
    Dim num As Long = CLng(ma.ExecuteScalar("PRODUCT_ID", "M_PRODUCT", "", "PRODUCT_ID DESC", 0))
    ProductId = num + 1
  End Sub

#End Region

#Region " 削除 "

  ''' <summary>
  ''' Opens its own write connection and commits after Delete(ma).
  ''' </summary>
  Public Sub Delete()

    Using ma As New Fensavex.DB.MDBAssist(DB.MDBAssist.OpenMode.Write)
      Delete(ma)
      ma.Commit()
    End Using

  End Sub


  ''' <summary>
  ''' Soft delete: the row stays in M_PRODUCT with ENABLED set to ENABLED_FALSE, which excludes it
  ''' from GetSql and GetCountSql. Only this product's row, matched by PRODUCT_ID, is touched.
  ''' </summary>
  Public Sub Delete(ByVal ma As Fensavex.DB.MDBAssist)

    Dim sdic As New Dictionary(Of String, Object)
    Dim wdic As New Dictionary(Of String, Object)

    wdic("PRODUCT_ID") = ProductId

    sdic("ENABLED") = SysData.ENABLED_FALSE
    sdic("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

    ma.UpdateData("M_PRODUCT", sdic, wdic, True, False)
  End Sub

#End Region

End Class
