''' <summary>
''' Holds a sales order that links a document and a customer. The constructor creates both nested
''' objects, so code can access them without a null check.
''' </summary>
Public Class TSLS_SALES_ORDERS

    Public Sub New()
        Me.TDCT_DOCUMENTS = New TDCT_DOCUMENTS()
        Me.TMTN_CUSTOMERS = New TMTN_CUSTOMERS()
    End Sub

    Public SLO_ID As Long

    Public SLO_DOCUMENT_ID As Long

    Public SLO_ORDER As String

    Public SLO_CUSTOMER_ID As Long

    Public SLO_CITY_ID As Long

    Public SLO_ADDRESS As String

    Public SLO_PHONE1 As String

    Public SLO_SERVICE_DATE As Date?

    Public SLO_DELIVERY As String

    Public TDCT_DOCUMENTS As TDCT_DOCUMENTS

    Public TMTN_CUSTOMERS As TMTN_CUSTOMERS

End Class
