''' <summary>
''' Holds a user's id, name and group names. The constructor starts the group list empty, and
''' UserInGroup tests membership by an exact, case-sensitive match through List.Contains.
''' </summary>
Public Class Context
    Public UserId As Long
    Private _OrganizationId As Long
    Public UserName As String
    Public UserGroups As List(Of String)

    Sub New()
        UserGroups = New List(Of String)
    End Sub

    Public Function UserInGroup(ByVal GroupName As String) As Boolean
        Return UserGroups.Contains(GroupName)
    End Function

    Public Property OrganizationId() As Long
        Get
            Return 1
        End Get
        Set(ByVal value As Long)
            _OrganizationId = value
        End Set
    End Property

End Class
