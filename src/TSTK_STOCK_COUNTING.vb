Imports Newtonsoft.Json.Linq

''' <summary>
''' Stock count header built from a JSON object whose property names differ from the field names.
''' </summary>
Public Class TSTK_STOCK_COUNTING

    ''' <summary>
    ''' The constructor writes this and the other backing fields directly, so no property setter
    ''' runs while an object is built.
    ''' </summary>
    Private _STC_ID As Long


    ''' <summary>
    ''' Casting a missing or JSON-null token to Long or Decimal throws, so cstcId, cstcDocumentId,
    ''' cstcWarehouseId, cstcCounttypeId and cstcProgress must be present with values. String
    ''' properties that are missing just leave Nothing.
    ''' </summary>
    Public Sub New(ByVal o As JObject)

    ' The cast uses Newtonsoft's explicit conversion, which also turns a numeric string such as
    ' "42" into 42 and throws on text that is not a number.
    _STC_ID = CType(o.Item("cstcId"), Long)

    _STC_DOCUMENT_ID = CType(o.Item("cstcDocumentId"), Long)
    ' The document number comes from "cdocNumber1".
    _STC_DOCUMENT_NUMBER = CType(o.Item("cdocNumber1"), String)

    ' An object or array token here throws, since only plain values convert to String.
    _STC_STORAGEBIN_CONTROL = CType(o.Item("cstcStoragebinControl"), String)
    _STC_STORAGEBIN_CONTROL_ARI = CType(o.Item("cstcStoragebinControlARI"), String)
    _DCS_CODE = CType(o.Item("cdcsCode"), String)
    ' Warehouse and count type follow the same rule as the ids above: both must be present and
    ' numeric, or the constructor throws and no object is returned.
    _STC_WAREHOUSE_ID = CType(o.Item("cstcWarehouseId"), Long)
    _STC_COUNTTYPE_ID = CType(o.Item("cstcCounttypeId"), Long)

    _SCT_NAME = CType(o.Item("csctName"), String)
    ' The count date is kept as the raw string and is not parsed.
    _STC_COUNT_DATE = CType(o.Item("cstcCountDate"), String)

    ' This check covers only an absent property. A property present with JSON null is still a
    ' token and goes through the cast. An absent counter leaves the id at 0.
    If o.Item("cstcCounter1Id") IsNot Nothing Then
        ' A counter given as 0 in the JSON cannot be told apart from an absent one once it is
        ' stored.
        _STC_COUNTER1_ID = CType(o.Item("cstcCounter1Id"), Long)
    End If

    If o.Item("cstcCounter2Id") IsNot Nothing Then
        _STC_COUNTER2_ID = CType(o.Item("cstcCounter2Id"), Long)
    End If

    ' Unguarded, yet a missing property only leaves Nothing, as for the other strings.
    _STC_MULTIREFERENCE = CType(o.Item("cstcMultireference"), String)

    ' Notes and remarks stay Nothing when absent.
    If o.Item("cdocNotes") IsNot Nothing Then
        ' The string cast of JSON null gives Nothing as well, so for these two fields a null value
        ' and an absent property end the same.
        _DOC_NOTES = CType(o.Item("cdocNotes"), String)
    End If

    If o.Item("cstcRemarks") IsNot Nothing Then
        _STC_REMARKS = CType(o.Item("cstcRemarks"), String)
    End If

    ' Any JSON number converts, so 75 becomes 75 and 0.5 stays 0.5; decimal text such as "0.5"
    ' converts too.
    _STC_PROGRESS = CType(o.Item("cstcProgress"), Decimal)

    End Sub

    ''' <summary>
    ''' Plain accessors with no checks; no reference to the JObject is kept, so changing a property
    ''' later does not affect the JSON it was read from.
    ''' </summary>
    Public Property STC_ID() As Long
        Get
            Return _STC_ID
        End Get
        Set(ByVal value As Long)
            _STC_ID = value
        End Set
    End Property

    Private _STC_DOCUMENT_ID As Long
    Public Property STC_DOCUMENT_ID() As Long
        Get
            Return _STC_DOCUMENT_ID
        End Get
        Set(ByVal value As Long)
            _STC_DOCUMENT_ID = value
        End Set
    End Property

    Private _STC_DOCUMENT_NUMBER As String
    Public Property STC_DOCUMENT_NUMBER() As String
        Get
            Return _STC_DOCUMENT_NUMBER
        End Get
        Set(ByVal value As String)
            _STC_DOCUMENT_NUMBER = value
        End Set
    End Property

    Private _STC_STORAGEBIN_CONTROL As String
    Public Property STC_STORAGEBIN_CONTROL() As String
        Get
            Return _STC_STORAGEBIN_CONTROL
        End Get
        Set(ByVal value As String)
            _STC_STORAGEBIN_CONTROL = value
        End Set
    End Property

    Private _STC_STORAGEBIN_CONTROL_ARI As String
    Public Property STC_STORAGEBIN_CONTROL_ARI() As String
        Get
            Return _STC_STORAGEBIN_CONTROL_ARI
        End Get
        Set(ByVal value As String)
            _STC_STORAGEBIN_CONTROL_ARI = value
        End Set
    End Property

    Private _DCS_CODE As String
    Public Property DCS_CODE() As String
        Get
            Return _DCS_CODE
        End Get
        Set(ByVal value As String)
            _DCS_CODE = value
        End Set
    End Property


    Private _STC_WAREHOUSE_ID As Long
    Public Property STC_WAREHOUSE_ID() As Long
        Get
            Return _STC_WAREHOUSE_ID
        End Get
        Set(ByVal value As Long)
            _STC_WAREHOUSE_ID = value
        End Set
    End Property

    Private _STC_COUNTTYPE_ID As Long
    Public Property STC_COUNTTYPE_ID() As Long
        Get
            Return _STC_COUNTTYPE_ID
        End Get
        Set(ByVal value As Long)
            _STC_COUNTTYPE_ID = value
        End Set
    End Property

    Private _DOC_NOTES As String
    Public Property DOC_NOTES() As String
        Get
            Return _DOC_NOTES
        End Get
        Set(ByVal value As String)
            _DOC_NOTES = value
        End Set
    End Property

    Private _SCT_NAME As String
    Public Property SCT_NAME() As String
        Get
            Return _SCT_NAME
        End Get
        Set(ByVal value As String)
            _SCT_NAME = value
        End Set
    End Property

    ''' <summary>
    ''' Callers that need a date must parse this text themselves; no format is checked here.
    ''' </summary>
    Private _STC_COUNT_DATE As String
    Public Property STC_COUNT_DATE() As String
        Get
            Return _STC_COUNT_DATE
        End Get
        Set(ByVal value As String)
            _STC_COUNT_DATE = value
        End Set
    End Property

    Private _STC_COUNTER1_ID As Long
    Public Property STC_COUNTER1_ID() As Long
        Get
            Return _STC_COUNTER1_ID
        End Get
        Set(ByVal value As Long)
            _STC_COUNTER1_ID = value
        End Set
    End Property

    Private _STC_COUNTER2_ID As Long
    Public Property STC_COUNTER2_ID() As Long
        Get
            Return _STC_COUNTER2_ID
        End Get
        Set(ByVal value As Long)
            _STC_COUNTER2_ID = value
        End Set
    End Property

    Private _STC_MULTIREFERENCE As String
    Public Property STC_MULTIREFERENCE() As String
        Get
            Return _STC_MULTIREFERENCE
        End Get
        Set(ByVal value As String)
            _STC_MULTIREFERENCE = value
        End Set
    End Property

    Private _STC_REMARKS As String
    Public Property STC_REMARKS() As String
        Get
            Return _STC_REMARKS
        End Get
        Set(ByVal value As String)
            _STC_REMARKS = value
        End Set
    End Property

    ''' <summary>
    ''' Set once from cstcProgress; nothing here limits it to a range.
    ''' </summary>
    Private _STC_PROGRESS As Decimal
    Public Property STC_PROGRESS() As Decimal
        Get
            Return _STC_PROGRESS
        End Get
        Set(ByVal value As Decimal)
            _STC_PROGRESS = value
        End Set
    End Property


End Class
