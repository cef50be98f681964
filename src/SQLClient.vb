''' <summary>
''' Holds only a PrintersDao created with each instance; nothing else is exposed.
''' </summary>
Public Class SQLClient

    Private tmntPrintersDao As New PrintersDao
End Class
