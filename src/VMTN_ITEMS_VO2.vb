' Holds one catalogue item read from a Newtonsoft JObject whose keys carry a citm or citc prefix.
' The constructor converts each key straight into a private field, and the properties read and
' write those fields without checks. No key is tested for presence first, so every Long and plain
' Decimal key must be there for construction to succeed.
Imports System.Math
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class VMTN_ITEMS_VO2
    Private _ITM_ID As Long
    Private _ITM_CODE As String
    Private _ITM_REFERENCE2 As String
    Private _ITM_NAME As String
    Private _ITM_CATEGORY_ID As Long
    Private _ITC_NAME As String
    ''' <summary>
    ''' The sell price is held as Decimal, the same base type as the optional minimum and maximum
    ''' below.
    ''' </summary>
    Private _ITM_PRICESELL As Decimal
    Private _ITM_PRICESELL_MIN As System.Nullable(Of Decimal)
    Private _ITM_PRICESELL_MAX As System.Nullable(Of Decimal)
    Private _ITM_UOM_ID As Long
    Private _ITM_UOM_NAME As String
    Private _ITM_STOCK As Decimal
    Private _ITM_TAXCAT_ID As Long
    Private _ITM_TAXCAT_RATE As Decimal
    Private _ITM_ENABLED As String

    Public Sub New(ByVal o As JObject)
        _ITM_ID = CType(o("citmId"), Long)
        _ITM_CODE = CType(o("citmCode"), String)
        ' ITM_REFERENCE2 is filled from the key citmReference, not from a key ending in 2.
        _ITM_REFERENCE2 = CType(o("citmReference"), String)
        _ITM_NAME = CType(o("citmName"), String)
        _ITM_CATEGORY_ID = CType(o("citmCategoryId"), Long)
        _ITC_NAME = CType(o("citcName"), String)
        ' Plain Decimal and Long conversions of a JToken throw when the key is missing or holds
        ' JSON null. So one absent price, stock, tax or id key makes the whole constructor fail.
        _ITM_PRICESELL = CType(o("citmPricesell"), Decimal)
        ' The minimum and maximum prices go through Nullable(Of Decimal), so a missing key or a
        ' JSON null leaves the field Nothing instead of failing.
        _ITM_PRICESELL_MIN = CType(o("citmPricesellMin"), System.Nullable(Of Decimal))
        _ITM_PRICESELL_MAX = CType(o("citmPricesellMax"), System.Nullable(Of Decimal))
        _ITM_UOM_ID = CType(o("citmUomId"), Long)
        _ITM_UOM_NAME = CType(o("citmUomName"), String)
        _ITM_STOCK = CType(o("citmStock"), Decimal)
        _ITM_TAXCAT_ID = CType(o("citmTaxcatId"), Long)
        _ITM_TAXCAT_RATE = CType(o("citmTaxcatRate"), Decimal)
        ' The enabled marker is kept as the JSON text, with no conversion to Boolean.
        _ITM_ENABLED = CType(o("citmEnabled"), String)
    End Sub


    Property ITM_ID() As Long
        Get
            Return _ITM_ID
        End Get
        Set(ByVal value As Long)
            _ITM_ID = value
        End Set
    End Property

    Property ITM_CODE() As String
        Get
            Return _ITM_CODE
        End Get
        Set(ByVal value As String)
            _ITM_CODE = value
        End Set
    End Property

    Property ITM_REFERENCE2() As String
        Get
            Return _ITM_REFERENCE2
        End Get
        Set(ByVal value As String)
            _ITM_REFERENCE2 = value
        End Set
    End Property

    Property ITM_NAME() As String
        Get
            Return _ITM_NAME
        End Get
        Set(ByVal value As String)
            _ITM_NAME = value
        End Set
    End Property

    Property ITM_CATEGORY_ID() As Long
        Get
            Return _ITM_CATEGORY_ID
        End Get
        Set(ByVal value As Long)
            _ITM_CATEGORY_ID = value
        End Set
    End Property

    Property ITC_NAME() As String
        Get
            Return _ITC_NAME
        End Get
        Set(ByVal value As String)
            _ITC_NAME = value
        End Set
    End Property


    Property ITM_PRICESELL() As Decimal
        Get
            Return _ITM_PRICESELL
        End Get
        Set(ByVal value As Decimal)
            _ITM_PRICESELL = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here means the source gave no minimum price; it is not replaced by 0.
    ''' </summary>
    Property ITM_PRICESELL_MIN() As System.Nullable(Of Decimal)
        Get
            Return _ITM_PRICESELL_MIN
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _ITM_PRICESELL_MIN = value
        End Set
    End Property

    Property ITM_PRICESELL_MAX() As System.Nullable(Of Decimal)
        Get
            Return _ITM_PRICESELL_MAX
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            _ITM_PRICESELL_MAX = value
        End Set
    End Property

    Property ITM_UOM_ID() As Long
        Get
            Return _ITM_UOM_ID
        End Get
        Set(ByVal value As Long)
            _ITM_UOM_ID = value
        End Set
    End Property

    Property ITM_UOM_NAME() As String
        Get
            Return _ITM_UOM_NAME
        End Get
        Set(ByVal value As String)
            _ITM_UOM_NAME = value
        End Set
    End Property
    Property ITM_STOCK() As Decimal
        Get
            Return _ITM_STOCK
        End Get
        Set(ByVal value As Decimal)
            _ITM_STOCK = value
        End Set
    End Property

    Property ITM_TAXCAT_ID() As Long
        Get
            Return _ITM_TAXCAT_ID
        End Get
        Set(ByVal value As Long)
            _ITM_TAXCAT_ID = value
        End Set
    End Property

    Property ITM_TAXCAT_RATE() As Decimal
        Get
            Return _ITM_TAXCAT_RATE
        End Get
        Set(ByVal value As Decimal)
            _ITM_TAXCAT_RATE = value
        End Set
    End Property

    Property ITM_ENABLED() As String
        Get
            Return _ITM_ENABLED
        End Get
        Set(ByVal value As String)
            _ITM_ENABLED = value
        End Set
    End Property

End Class
