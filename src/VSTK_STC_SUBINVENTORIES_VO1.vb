' Holds one subinventory row of a counting, read from a Newtonsoft JObject with csi-prefixed keys.
' The constructor copies each key into a private field once, and the properties expose the fields
' for reading and writing with no checks. Only the target and current values are treated as
' optional, and both stay 0 when their key is absent.
Imports System.Math
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class VSTK_STC_SUBINVENTORIES_VO1
    Private _csi_id As Long
    Private _csi_organization_id As Long
    Private _csi_counting_id As Long
    Private _csi_subinventory_id As Long
    Private _csi_subinventory_code As String
    ''' <summary>
    ''' The LPN control flag stays as the JSON text; no code here turns it into a Boolean.
    ''' </summary>
    Private _csi_lpn_controlled_flag As String
    Private _csi_control_type_id As Long
    Private _csi_target_value As Decimal
    Private _csi_current_value As Decimal
    Private _csi_tri As String
    Private _csi_locator_control As String

    Public Sub New(ByVal o As JObject)
        ' Each other numeric key is converted without a check, so a missing csiId or
        ' csiCountingId, for example, makes the constructor throw. Missing string keys just leave
        ' Nothing.
        _csi_id = CType(o("csiId"), Long)
        _csi_organization_id = CType(o("csiOrganizationId"), Long)
        _csi_counting_id = CType(o("csiCountingId"), Long)
        _csi_subinventory_id = CType(o("csiSubinventoryId"), Long)
        _csi_subinventory_code = CType(o("csiSubinventoryCode"), String)
        _csi_lpn_controlled_flag = CType(o("csiLpnControlledFlag"), String)
        _csi_control_type_id = CType(o("csiControlTypeId"), Long)
        ' The presence check only covers a missing key. A key that is present with a JSON null is
        ' a token, not Nothing, so it still goes through the Decimal conversion, which throws for
        ' null.
        If Not (o("csiTargetValue") Is Nothing) Then
            _csi_target_value = CType(o("csiTargetValue"), Decimal)
        End If
        If Not (o("csiCurrentValue") Is Nothing) Then
            _csi_current_value = CType(o("csiCurrentValue"), Decimal)
        End If
        _csi_tri = CType(o("csiTri"), String)
        _csi_locator_control = CType(o("csiLocatorControl"), String)
    End Sub

    Property csi_id() As Long
        Get
            Return _csi_id
        End Get
        Set(ByVal value As Long)
            _csi_id = value
        End Set
    End Property

    Property csi_organization_id() As Long
        Get
            Return _csi_organization_id
        End Get
        Set(ByVal value As Long)
            _csi_organization_id = value
        End Set
    End Property

    Property csi_counting_id() As Long
        Get
            Return _csi_counting_id
        End Get
        Set(ByVal value As Long)
            _csi_counting_id = value
        End Set
    End Property

    Property csi_subinventory_id() As Long
        Get
            Return _csi_subinventory_id
        End Get
        Set(ByVal value As Long)
            _csi_subinventory_id = value
        End Set
    End Property

    Property csi_subinventory_code() As String
        Get
            Return _csi_subinventory_code
        End Get
        Set(ByVal value As String)
            _csi_subinventory_code = value
        End Set
    End Property

    Property csi_lpn_controlled_flag() As String
        Get
            Return _csi_lpn_controlled_flag
        End Get
        Set(ByVal value As String)
            _csi_lpn_controlled_flag = value
        End Set
    End Property

    Property csi_control_type_id() As Long
        Get
            Return _csi_control_type_id
        End Get
        Set(ByVal value As Long)
            _csi_control_type_id = value
        End Set
    End Property

    ''' <summary>
    ''' A value of 0 can mean either a real zero or that csiTargetValue was absent from the JSON.
    ''' </summary>
    Property csi_target_value() As Decimal
        Get
            Return _csi_target_value
        End Get
        Set(ByVal value As Decimal)
            _csi_target_value = value
        End Set
    End Property

    ''' <summary>
    ''' As with the target value, 0 here can also mean that csiCurrentValue was absent.
    ''' </summary>
    Property csi_current_value() As Decimal
        Get
            Return _csi_current_value
        End Get
        Set(ByVal value As Decimal)
            _csi_current_value = value
        End Set
    End Property

    Property csi_tri() As String
        Get
            Return _csi_tri
        End Get
        Set(ByVal value As String)
            _csi_tri = value
        End Set
    End Property

    Property csi_locator_control() As String
        Get
            Return _csi_locator_control
        End Get
        Set(ByVal value As String)
            _csi_locator_control = value
        End Set
    End Property

End Class
