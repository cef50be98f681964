''' <summary>
''' The local database of the device: holds a PrintersDao created with each instance and hands the
''' printer calls on to it.
''' </summary>
Public Class SQLClient

    Private printersDao As New PrintersDao

    Public Function GetPrinters() As List(Of PmImpresoraBE)
        Return printersDao.GetAll()
    End Function

    Public Function GetDefaultPrinter() As PmImpresoraBE
        Return printersDao.GetDefault()
    End Function

    Public Sub AddPrinter(ByVal printer As PmImpresoraBE)
        printersDao.Insert(printer)
    End Sub

    Public Sub UpdatePrinter(ByVal printer As PmImpresoraBE)
        printersDao.Update(printer)
    End Sub

    Public Sub DeletePrinter(ByVal printer As PmImpresoraBE)
        printersDao.Delete(printer)
    End Sub

    Public Sub SetDefaultPrinter(ByVal printer As PmImpresoraBE)
        printersDao.SetDefault(printer)
    End Sub
End Class
