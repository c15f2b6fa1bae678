' Holds process-wide tax and price settings in shared fields. It also provides rounding helpers, a
' combo box setup and the enums other classes compare against, such as ProductData. Load reads
' M_COMPANY for price digits, price rounding and the tax type. It then reads the tax rate in force
' on a given day from M_TAX, and derives the reverse-tax divisor and both display formats from
' those values. Until Load runs, the initial field values apply.
Option Strict On
Imports Fensavex
Imports Fensavex.Win

Public Class SalesConfig

#Region " 定数 "

  Public Const List_Show_Max As Integer = 300
  Public Const List_Limit_Max As Integer = 5000

#End Region

#Region " フィールド "

  ''' <summary>
  ''' Initial values stand until Load replaces them; _reverseTax 21 already matches a 5% rate.
  ''' </summary>
  Private Shared _tax As Decimal = 5
  Private Shared _reverseTax As Decimal = 21
  Private Shared _taxDigit As Integer = 0
  Private Shared _taxRound As RoundType = RoundType.Floor
  ''' <summary>
  ''' The escaped backslash makes formatted output begin with a literal backslash character.
  ''' </summary>
  Private Shared _taxFormat As String = "\\#,0"

  Private Shared _priceDigit As Integer = 0
  Private Shared _priceRound As RoundType = RoundType.Floor
  Private Shared _priceFormat As String = "\\#,0"
  Private Shared _systemTaxType As SystemTaxTypes = SystemTaxTypes.None

#End Region

#Region " プロパティ/消費税 "

  Public Shared ReadOnly Property Tax() As Decimal
    Get
      Return _tax
    End Get
  End Property

  Public Shared ReadOnly Property TaxDigit() As Integer
    Get
      Return _taxDigit
    End Get
  End Property

  Public Shared ReadOnly Property TaxRound() As RoundType
    Get
      Return _taxRound
    End Get
  End Property

  Public Shared ReadOnly Property TaxFormat() As String
    Get
      Return _taxFormat
    End Get
  End Property

#End Region

#Region " プロパティ/価格 "

  Public Shared ReadOnly Property ReverseTax() As Decimal
    Get
      Return _reverseTax
    End Get
  End Property

  Public Shared ReadOnly Property PriceDigit() As Integer
    Get
      Return _priceDigit
    End Get
  End Property

  Public Shared ReadOnly Property PriceRound() As RoundType
    Get
      Return _priceRound
    End Get
  End Property

  Public Shared ReadOnly Property PriceFormat() As String
    Get
      Return _priceFormat
    End Get
  End Property

  Public Shared ReadOnly Property SystemTaxType() As SystemTaxTypes
    Get
      Return _systemTaxType
    End Get
  End Property

#End Region

#Region " 読込 "

  Public Shared Sub Load()
    Load(Now)
  End Sub

  Public Shared Sub Load(ByVal dt As DateTime)

    Using ma As New DB.MDBAssist(DB.MDBAssist.OpenMode.Read)
      Load(ma, dt)
    End Using

  End Sub


  ''' <summary>
  ''' データベースから読み込む
  ''' </summary>
  Public Shared Sub Load(ByVal ma As DB.MDBAssist, ByVal dt As DateTime)
    ' The two queries run one after the other on the same ma. Derived values, the reverse tax and
    ' both formats, are computed after both reads.
    Const SqlCom As String = "SELECT * FROM M_COMPANY"
    Dim SqlTax As String
    Dim dic As New Dictionary(Of String, Object)

    Dim num As Double

    SqlTax = "SELECT TOP 1 TAX_VALUE, TAX_ROUND FROM M_TAX WHERE TAX_DATE <= #{0:yyyy/MM/dd 23:59:59}# ORDER BY TAX_DATE DESC"
    SqlTax = String.Format(SqlTax, dt)

    ' Only the tax values are reset. The company values keep whatever they held before when
    ' M_COMPANY has no row.
    _tax = 5
    _reverseTax = 21
    _taxDigit = 0
    _taxRound = RoundType.Floor

    ma.ExecuteReader(SqlCom)
    If ma.Read() = True Then
      _priceDigit = CInt(ma("PRICE_DIGIT", 0))
      _priceRound = CType(ma("PRICE_ROUND", 1), RoundType)
      _systemTaxType = CType(ma("TAX_TYPE", -1), SystemTaxTypes)
    End If


    ' Picks the latest M_TAX row dated up to the end of dt's day; with no such row the reset
    ' defaults above remain.
    ma.ExecuteReader(SqlTax)
    If ma.Read() = True Then
      _tax = CDec(ma("TAX_VALUE", 5))
      _taxDigit = 0
      _taxRound = CType(ma("TAX_ROUND", 1), RoundType)
    End If

    ' Computes (100 + tax) / tax. Dividing a tax-included amount by it gives the tax portion. For
    ' example, a 5% rate gives 21, and 1050 / 21 = 50.
    num = System.Convert.ToDouble(100 * ((100 + _tax) / 100) / _tax)
    _reverseTax = CDec(num)

    ' The escaped percent sign prints a literal "%" without scaling the value by 100. With
    ' _taxDigit 0 the loop adds nothing, giving "#,0\%", so a rate of 5 shows as "5%".
    _taxFormat = "#,0"
    For i As Integer = 0 To _taxDigit - 1
      If i = 0 Then
        _taxFormat &= "."
      End If
      _taxFormat &= "0"
    Next
    _taxFormat &= "\%"


    ' Adds a decimal point and one zero per price digit; for example, _priceDigit 2 gives
    ' "\\#,0.00", which shows 1234.5 as "\1,234.50".
    _priceFormat = "\\#,0"
    For i As Integer = 0 To _priceDigit - 1
      If i = 0 Then
        _priceFormat &= "."
      End If
      _priceFormat &= "0"
    Next


  End Sub
#End Region

#Region " 調整 "

  ''' <summary>
  ''' Rounds to digit decimals using the company price rounding mode. A mode outside the three cases
  ''' returns val unchanged.
  ''' </summary>
  Public Shared Function AdjustPrice(ByVal val As Decimal, Optional ByVal digit As Integer = 0) As Decimal
    Select Case _priceRound
      Case RoundType.Floor
        val = Floor(val, digit)
      Case RoundType.Ceiling
        val = Ceiling(val, digit)
      Case RoundType.Round
        ' AwayFromZero sends midpoints outward: 2.5 becomes 3 and -2.5 becomes -3.
        val = Math.Round(val, digit, MidpointRounding.AwayFromZero)
    End Select

    Return val
  End Function

  ''' <summary>
  ''' Same as AdjustPrice but uses the tax rounding mode and always rounds to a whole number.
  ''' </summary>
  Public Shared Function AdjustTax(ByVal val As Decimal) As Decimal
    Dim digit As Integer = 0
    Select Case _taxRound
      Case RoundType.Floor
        val = Floor(val, digit)
      Case RoundType.Ceiling
        val = Ceiling(val, digit)
      Case RoundType.Round
        val = Math.Round(val, digit, MidpointRounding.AwayFromZero)
    End Select

    Return val
  End Function

  Private Shared Function Round(ByVal val As Decimal, ByVal digit As Integer) As Decimal
    Dim c As Integer = CType(IIf(val < 0, -1, 1), Integer)
    val = val * c
    val = CDec(CDbl(val) * (10 ^ (digit - 1)))
    val = CDec(CDbl(val) + 0.5)
    val = CDec(Math.Floor(val))
    val = CDec(CDbl(val) / (10 ^ (digit - 1)))
    val = val * c
    Return val
  End Function

  ''' <summary>
  ''' The sign is removed before Math.Floor and restored after, so negatives move toward zero. For
  ''' example, -1.25 with digit 1 becomes 12.5, then 12, then -1.2.
  ''' </summary>
  Private Shared Function Floor(ByVal val As Decimal, ByVal digit As Integer) As Decimal
    Dim c As Integer = CType(IIf(val < 0, -1, 1), Integer)
    val = val * c
    val = CDec(CDbl(val) * (10 ^ digit))
    val = CDec(Math.Floor(val))
    val = CDec(CDbl(val) / (10 ^ digit))
    val = val * c
    Return val
  End Function

  ''' <summary>
  ''' With the sign handled the same way, negatives move away from zero: -1.21 with digit 1 becomes
  ''' 12.1, then 13, then -1.3.
  ''' </summary>
  Private Shared Function Ceiling(ByVal val As Decimal, ByVal digit As Integer) As Decimal
    Dim c As Integer = CType(IIf(val < 0, -1, 1), Integer)
    val = val * c
    val = CDec(CDbl(val) * (10 ^ digit))
    val = CDec(Math.Ceiling(val))
    val = CDec(CDbl(val) / (10 ^ digit))
    val = val * c
    Return val
  End Function

#End Region

#Region "コンボボックス初期化"
  ''' <summary>
  ''' Clears any earlier binding, then binds the five menu entries by Id and Name and preselects
  ''' Sales.
  ''' </summary>
  Public Shared Sub InitDefaultMenuComboBox(ByVal cmb As System.Windows.Forms.ComboBox)
    cmb.DataSource = Nothing

    Dim list As New List(Of ComboItem)

    list.Add(New ComboItem(DataBase.Master.SalesMenuSelects.Mitsumori, "見積"))
    list.Add(New ComboItem(DataBase.Master.SalesMenuSelects.Order, "受注"))
    list.Add(New ComboItem(DataBase.Master.SalesMenuSelects.Sales, "売上"))
    list.Add(New ComboItem(DataBase.Master.SalesMenuSelects.Seikyu, "請求処理"))
    list.Add(New ComboItem(DataBase.Master.SalesMenuSelects.Nyukin, "入金処理"))


    cmb.ValueMember = "Id"
    cmb.DisplayMember = "Name"
    cmb.DataSource = list.ToArray()

    'デフォルトは"売上"
    cmb.SelectedValue = DataBase.Master.SalesMenuSelects.Sales

  End Sub
#End Region

#Region " 列挙体 "

  Public Enum DspMode As Integer
    List = 0
    Detail = 1
  End Enum

  Public Enum JobMode As Integer
    Insert = 0
    Update = 1
    Delete = 2
    Copy = 3
    Pass = 4
  End Enum

  Public Enum MenuMode As Integer
    Mitsumori = 0
    Order = 1
    Sales = 2
    Seikyu = 3
    Nyukin = 4
    Customer = 5
  End Enum

  Public Enum PassTyp As Integer
    One = 0
    All = 1
  End Enum

  Public Enum PriceType As Integer
    TaxOut = 0
    TaxIn = 1
    TaxNo = 2
  End Enum

  ''' <summary>
  ''' Values 0 and 9 match what ProductData reads from PRICE_TYPE; PriceType above is a separate
  ''' set.
  ''' </summary>
  Public Enum PriceTypes As Integer
    Taxation = 0
    NonTaxable = 9
  End Enum

  Public Enum ProductStatus As Integer
    Sales_On = 0
    Sales_Off = 9
  End Enum

  Public Enum ProductType As Integer
    DefProduct = 0
    SetProduct = 1
  End Enum

  ''' <summary>
  ''' Numbering starts at 1, so Load's PRICE_ROUND and TAX_ROUND fallback of 1 means Floor.
  ''' </summary>
  Public Enum RoundType As Integer
    Floor = 1
    Ceiling = 2
    Round = 3
  End Enum

  Public Enum SystemTaxTypes As Integer
    None = -1
    Excluded = 0
    Included = 1
  End Enum

#End Region

End Class
