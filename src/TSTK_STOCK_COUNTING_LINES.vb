' Holds one stock-counting line: item code, reference, name, price, a counted marker, book stock
' and up to two counted quantities. The only constructor copies members of a JSON object, whose
' names differ from the property names, into the private fields; the properties then read and
' write those fields.
Imports Newtonsoft.Json.Linq

Public Class TSTK_STOCK_COUNTING_LINES

    Private _SCL_ID As Long

    ''' <summary>
    ''' Members csclId through csclQtyStock are read with Newtonsoft's explicit JToken casts; the
    ''' two count members are optional.
    ''' </summary>
    Public Sub New(ByVal o As JObject)

        _SCL_ID = CType(o.Item("csclId"), Long)

        _SCL_ITEM_CODE = CType(o.Item("csclItemCode"), String)
        _SCL_ITEM_REFERENCE = CType(o.Item("csclItemReference"), String)
        _SCL_ITEM_NAME = CType(o.Item("csclItemName"), String)
        _SCL_ITEM_PRICE = CType(o.Item("csclItemPrice"), Decimal)
        _SCL_ITEM_COUNTED = CType(o.Item("csclItemCounted"), String)
        _SCL_QTY_STOCK = CType(o.Item("csclQtyStock"), Decimal)

        ' The check tests only whether the member exists. An absent count stays at the Decimal
        ' default of 0, so it reads the same as a count of zero, while a member holding a JSON
        ' null passes the check and is still cast.
        If o.Item("csclQtyCount1") IsNot Nothing Then
            _SCL_QTY_COUNT1 = CType(o.Item("csclQtyCount1"), Decimal)
        End If
        If o.Item("csclQtyCount2") IsNot Nothing Then
            _SCL_QTY_COUNT2 = CType(o.Item("csclQtyCount2"), Decimal)
        End If

    End Sub

    Public Property SCL_ID() As Long
        Get
            Return _SCL_ID
        End Get
        Set(ByVal value As Long)
            _SCL_ID = value
        End Set
    End Property


    Private _SCL_ITEM_CODE As String
    Public Property SCL_ITEM_CODE() As String
        Get
            Return _SCL_ITEM_CODE
        End Get
        Set(ByVal value As String)
            _SCL_ITEM_CODE = value
        End Set
    End Property

    Private _SCL_ITEM_REFERENCE As String
    Public Property SCL_ITEM_REFERENCE() As String
        Get
            Return _SCL_ITEM_REFERENCE
        End Get
        Set(ByVal value As String)
            _SCL_ITEM_REFERENCE = value
        End Set
    End Property

    Private _SCL_ITEM_NAME As String
    Public Property SCL_ITEM_NAME() As String
        Get
            Return _SCL_ITEM_NAME
        End Get
        Set(ByVal value As String)
            _SCL_ITEM_NAME = value
        End Set
    End Property

    Private _SCL_ITEM_PRICE As Decimal
    Public Property SCL_ITEM_PRICE() As Decimal
        Get
            Return _SCL_ITEM_PRICE
        End Get
        Set(ByVal value As Decimal)
            _SCL_ITEM_PRICE = value
        End Set
    End Property

    Private _SCL_ITEM_COUNTED As String
    Public Property SCL_ITEM_COUNTED() As String
        Get
            Return _SCL_ITEM_COUNTED
        End Get
        Set(ByVal value As String)
            _SCL_ITEM_COUNTED = value
        End Set
    End Property

    Private _SCL_QTY_STOCK As Decimal
    Public Property SCL_QTY_STOCK() As Decimal
        Get
            Return _SCL_QTY_STOCK
        End Get
        Set(ByVal value As Decimal)
            _SCL_QTY_STOCK = value
        End Set
    End Property

    ''' <summary>
    ''' Stays 0 unless the JSON had csclQtyCount1.
    ''' </summary>
    Private _SCL_QTY_COUNT1 As Decimal
    Public Property SCL_QTY_COUNT1() As Decimal
        Get
            Return _SCL_QTY_COUNT1
        End Get
        Set(ByVal value As Decimal)
            _SCL_QTY_COUNT1 = value
        End Set
    End Property

    Private _SCL_QTY_COUNT2 As Decimal
    ''' <summary>
    ''' Exposes the Decimal field as a String; VB converts on each get and set using the current
    ''' culture, so 12.5 reads as "12.5" or "12,5".
    ''' </summary>
    Public Property SCL_QTY_COUNT2() As String
        Get
            Return _SCL_QTY_COUNT2
        End Get
        Set(ByVal value As String)
            _SCL_QTY_COUNT2 = value
        End Set
    End Property


End Class
