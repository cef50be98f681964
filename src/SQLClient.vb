''' <summary>
''' The local database of the device: holds a PrintersDao created with each instance and hands the
''' printer calls on to it.
''' </summary>
Public Class SQLClient

    Private tmntPrintersDao As New PrintersDao

    Public Function GetPrinters() As List(Of PmImpresoraBE)
        Return tmntPrintersDao.GetAll()
    End Function

    Public Function GetDefaultPrinter() As PmImpresoraBE
        Return tmntPrintersDao.GetDefault()
    End Function

    Public Sub AddPrinter(ByVal printer As PmImpresoraBE)
        tmntPrintersDao.Insert(printer)
    End Sub

    Public Sub UpdatePrinter(ByVal printer As PmImpresoraBE)
        tmntPrintersDao.Update(printer)
    End Sub

    Public Sub DeletePrinter(ByVal printer As PmImpresoraBE)
        tmntPrintersDao.Delete(printer)
    End Sub

    Public Sub SetDefaultPrinter(ByVal printer As PmImpresoraBE)
        tmntPrintersDao.SetDefault(printer)
    End Sub
End Class
