''' <summary>
''' Holds a document header (type, number, dates, state, quantity and money totals) and its lines.
''' The constructor creates an empty line list, so lines can be added without a null check. The
''' Nullable fields allow values that may be absent.
''' </summary>
Public Class TDCT_DOCUMENTS

    Public Sub New()
        Me.TDCT_DOCUMENT_LINES = New List(Of TDCT_DOCUMENT_LINES)()
    End Sub

    Public DOC_ID As Long

    Public DOC_DOCTYPE_ID As Long

    Public DOC_NUMBER As String

    Public DOC_REFERENCE As Nullable(Of Long)

    Public DOC_DATE As Date

    Public DOC_ACCOUNTING_DATE As Date?

    Public DOC_PRINTING_DATE As Date?

    Public DOC_STATE_ID As Long

    Public DOC_NOTES As String

    Public DOC_QTY As Decimal

    Public DOC_SUBTOTAL As Decimal

    Public DOC_DISCOUNT As Decimal

    Public DOC_TAXBASE As Decimal

    Public DOC_TAXES As Decimal

    Public DOC_TOTAL As Decimal

    Public DOC_LINES As Long

    ''' <summary>
    ''' Line objects; DOC_LINES is a separate field and is not derived from this list.
    ''' </summary>
    Public TDCT_DOCUMENT_LINES As List(Of TDCT_DOCUMENT_LINES)

End Class
