''' <summary>
''' Customer record. Nullable fields tell an absent value from zero. Unset Date fields hold
''' Date.MinValue.
''' </summary>
Public Class TMTN_CUSTOMERS

    Public CST_ID As Long

    Public CST_UIDTYPE_ID As Nullable(Of Long)

    Public CST_CODE As String

    Public CST_NAME As String

    Public CST_DESCRIPTION As String

    Public CST_CONTACT As String

    Public CST_WHTAX_CATEGORY_ID As Nullable(Of Long)

    ''' <summary>
    ''' Unlike the nullable ids, this is a plain Long, so a customer with no city reads as 0.
    ''' </summary>
    Public CST_CITY_ID As Long

    Public CST_ADDRESS As String

    Public CST_PHONE1 As String

    Public CST_PHONE2 As String

    Public CST_EMAIL As String

    ''' <summary>
    ''' Nothing means no value was given, which is not the same as 0.
    ''' </summary>
    Public CST_MAXDEBT As Nullable(Of Decimal)

    Public CST_CURDEBT As Nullable(Of Decimal)

    ''' <summary>
    ''' Kept as free strings; this class checks none of their values.
    ''' </summary>
    Public CST_ENABLED As String

    Public CST_PRICELIST_ID As Nullable(Of Long)

    Public CST_VENDOR_ID As Nullable(Of Long)

    Public CST_CREATED_BY As String

    Public CST_CREATED_ON As Date

    Public CST_MODIFIED_BY As String

    Public CST_MODIFIED_ON As Date

    ''' <summary>
    ''' A plain Long that starts at 0 until it is set.
    ''' </summary>
    Public CST_VERSION As Long

    Public CST_DELETED As String


End Class
