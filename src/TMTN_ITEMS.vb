''' <summary>
''' Holds one item record in public fields: references, name, buy and sell prices with optional min
''' and max, category, units, packaging, tax category, stock cost, image bytes, and created and
''' modified audit data. Nullable fields hold optional values, and flag-like values are stored as
''' strings.
''' </summary>
Public Class TMTN_ITEMS

    Public ITM_ID As Long

    Public ITM_REFERENCE As String

    Public ITM_REFERENCE2 As String

    Public ITM_NAME As String

    Public ITM_DESCRIPTION As String

    Public ITM_ENABLED As String

    Public ITM_PRICEBUY As Decimal

    Public ITM_PRICESELL As Decimal

    Public ITM_PRICESELL_MIN As Nullable(Of Decimal)

    Public ITM_PRICESELL_MAX As Nullable(Of Decimal)

    Public ITM_CATEGORY_ID As Long

    Public ITM_UOM_ID As Long

    Public ITM_UOM_PACK_ID As Nullable(Of Long)

    Public ITM_PACKAGING As Decimal

    Public ITM_TAXCAT_ID As Long

    Public ITM_STOCKCOST As Nullable(Of Decimal)

    Public ITM_IMAGE As Byte()

    Public ITM_INVENTORY_ITEM As String

    Public ITM_CREATED_BY As String

    Public ITM_CREATED_ON As Date

    Public ITM_MODIFIED_BY As String

    Public ITM_MODIFIED_ON As Date

    Public ITM_VERSION As Long

    Public ITM_DELETED As String


End Class
