Imports System.Math
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

''' <summary>
''' Current stock of one item at one location, built from a server JSON record.
''' </summary>
Public Class VSTK_STOCK_CURRENT_VO1
    ''' <summary>
    ''' Each field is set only by the constructor and by the property of the same name below;
    ''' nothing else in the class reads or changes it.
    ''' </summary>
    Private _STC_ID As Long
    Private _STC_LOCATION_ID As Long
    Private _ITM_CODE As String
    Private _ITM_REFERENCE2 As String
    Private _ITM_NAME As String
    Private _ITM_DESCRIPTION As String
    Private _ITC_NAME As String
    Private _UOM_NAME As String
    Private _STC_QTY As Decimal
    Private _STC_COST As Decimal

    ''' <summary>
    ''' Reads each value from o by its camelCase key, and JObject lookup is case-sensitive, so a key
    ''' spelled "StcId" counts as missing. With no parameterless constructor, every instance starts
    ''' from a JSON record.
    ''' </summary>
    Public Sub New(ByVal o As JObject)
        ' stcId, stcLocationId and stcQty are required numbers. If one is missing, construction
        ' throws.
        _STC_ID = CType(o("stcId"), Long)
        _STC_LOCATION_ID = CType(o("stcLocationId"), Long)
        ' itmCode, itmName, itcName and uomName get no presence check; Newtonsoft's string
        ' conversion returns Nothing for a missing key, so these fields can be Nothing without any
        ' exception.
        _ITM_CODE = CType(o("itmCode"), String)
        ' Reference and description are optional and stay Nothing when absent.
        If Not (o("itmReference2") Is Nothing) Then
            _ITM_REFERENCE2 = CType(o("itmReference2"), String)
        End If
        _ITM_NAME = CType(o("itmName"), String)
        If Not (o("itmDescription") Is Nothing) Then
            _ITM_DESCRIPTION = CType(o("itmDescription"), String)
        End If
        _ITC_NAME = CType(o("itcName"), String)
        _UOM_NAME = CType(o("uomName"), String)
        ' Quantity is a Decimal, so fractional quantities are kept.
        _STC_QTY = CType(o("stcQty"), Decimal)
        ' Without stcCost the cost stays 0, which is the same value as a real zero cost.
        If Not (o("stcCost") Is Nothing) Then
            ' A key that is present with a JSON null value passes the Nothing check above, and
            ' this Decimal conversion then throws instead of leaving the cost at 0.
            _STC_COST = CType(o("stcCost"), Decimal)
        End If
    End Sub

    ''' <summary>
    ''' Every setter stores its value without checks, so code holding the object can change the id,
    ''' location or amounts after it was built from the server record.
    ''' </summary>
    Property STC_ID() As Long
        Get
            Return _STC_ID
        End Get
        Set(ByVal value As Long)
            _STC_ID = value
        End Set
    End Property

    Property STC_LOCATION_ID() As Long
        Get
            Return _STC_LOCATION_ID
        End Get
        Set(ByVal value As Long)
            _STC_LOCATION_ID = value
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

    Property ITM_DESCRIPTION() As String
        Get
            Return _ITM_DESCRIPTION
        End Get
        Set(ByVal value As String)
            _ITM_DESCRIPTION = value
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

    Property UOM_NAME() As String
        Get
            Return _UOM_NAME
        End Get
        Set(ByVal value As String)
            _UOM_NAME = value
        End Set
    End Property

    ''' <summary>
    ''' STC_QTY and STC_COST are stored on their own; changing one, for example the quantity from 3
    ''' to 2.5, leaves the other unchanged, and negative values are accepted.
    ''' </summary>
    Property STC_QTY() As Decimal
        Get
            Return _STC_QTY
        End Get
        Set(ByVal value As Decimal)
            _STC_QTY = value
        End Set
    End Property

    Property STC_COST() As Decimal
        Get
            Return _STC_COST
        End Get
        Set(ByVal value As Decimal)
            _STC_COST = value
        End Set
    End Property
End Class
