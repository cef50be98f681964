''' <summary>
''' Holds the two role name strings as shared fields.
''' </summary>
Public Class Role

    Public Shared ADMINISTRADOR As String = "administrador"
    Public Shared SINCRONIZACION As String = "sync"

End Class
