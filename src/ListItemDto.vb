' Holds a string key and value pair, built empty, from two strings, or from a JSON object's "key"
' and "value" members.
Imports Newtonsoft.Json.Linq

Public Class ListItemDto

    Public Sub New()

    End Sub

    Public Sub New(ByVal Key As String, ByVal Value As String)
        Me._Key = Key
        Me._Value = Value
    End Sub

    ''' <summary>
    ''' Each member is converted with Newtonsoft's explicit JToken-to-String cast.
    ''' </summary>
    Public Sub New(ByVal o As JObject)
        Me._Key = CType(o.Item("key"), String)
        Me._Value = CType(o.Item("value"), String)
    End Sub

    Private _Key As String

    Public Property Key() As String
        Get
            Return _Key
        End Get
        Set(ByVal value As String)
            _Key = value
        End Set
    End Property

    Private _Value As String

    Public Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal value As String)
            _Value = value
        End Set
    End Property

End Class
