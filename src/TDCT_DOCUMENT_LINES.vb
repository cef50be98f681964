''' <summary>
''' Document line with auto-properties only. Amounts default to zero and strings to Nothing.
''' </summary>
Public Class TDCT_DOCUMENT_LINES

    ''' <summary>
    ''' Plain auto-properties with no checks, so nothing in this class ties the amounts to DCL_QTY
    ''' and DCL_UNIT_PRICE; whoever fills a line keeps them consistent.
    ''' </summary>
    Public Property DCL_ID As Long

    Public Property DCL_DOCUMENT_ID As Long

    Public Property DCL_ITEM_ID As Long

    Public Property DCL_ITEM_REFERENCE As String

    Public Property DCL_ITEM_REFERENCE2 As String

    Public Property DCL_ITEM_NAME As String

    Public Property DCL_TAXCAT_ID As Long

    Public Property DCL_UOM_ID As Long

    Public Property DCL_UOM_NAME As String

    ''' <summary>
    ''' Decimal keeps amounts exact in base 10, so 0.1 plus 0.2 is exactly 0.3.
    ''' </summary>
    Public Property DCL_QTY As Decimal

    Public Property DCL_UNIT_PRICE As Decimal

    Public Property DCL_SUBTOTAL As Decimal

    Public Property DCL_DISCOUNT As Decimal

    Public Property DCL_TAXBASE As Decimal

    Public Property DCL_TAXES As Decimal

    Public Property DCL_TOTAL As Decimal


End Class
