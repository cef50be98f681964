''' <summary>
''' Declares no members of its own.
''' </summary>
Public Class PrintersDao

End Class
