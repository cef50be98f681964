' Turns raw exception text into user-facing Spanish messages using a substring table that
' InitExcepciones fills at startup. Show looks up the text. A known substring produces a friendly
' alert, while unknown text asks the user whether to queue an error report Message.
Imports System.Collections

Module Excepciones

    ''' <summary>
    ''' Keys are substrings searched for inside exception text. Hashtable order is unspecified, so
    ''' when several keys match one message, which translation wins is not fixed.
    ''' </summary>
    Public HTExc As New Hashtable

    Public Function GetMessage(ByVal message As String) As String
        ' Returns the translation of the first matching key; for example, text containing "(404)
        ' Not Found" gives "Actualizacion no disponible".
        For Each o As String In HTExc.Keys()
            If message.IndexOf(o) >= 0 Then
                Return HTExc(o)
            End If
        Next
        Return "SE GENERO UNA EXCEPCION NO DEFINIDA"
    End Function

    ''' <summary>
    ''' Same substring search as GetMessage; Show uses it to choose between the alert and the report
    ''' prompt.
    ''' </summary>
    Public Function Contains(ByVal message As String) As String
        For Each o As String In HTExc.Keys()
            If message.IndexOf(o) >= 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub Show(ByVal message As String, ByVal buttons As Integer, ByVal icon As System.Windows.Forms.MessageBoxIcon)
        ' Such messages are dropped silently, with no dialog and nothing queued.
        If message.IndexOf("An error message cannot be displayed") >= 0 Then
            Return
        End If
        If Contains(message) Then
            ' buttons is cast to MessageBoxButtons, so callers pass that enum's integer value.
            MessageBox.Show(GetMessage(message), "Alerta", CType(buttons, MessageBoxButtons), icon, MessageBoxDefaultButton.Button1)
            Return
        End If
        Dim dr As DialogResult = MessageBox.Show("EXCEPCION NO DEFINIDA, DESEA ENVIAR MENSAJE DE ERROR?", "CCL", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If dr = System.Windows.Forms.DialogResult.Yes Then
            ' Declining the prompt discards the error text.
            _Definitions.queueMessages.Enqueue(New Message(message))
        End If

    End Sub

    Public Sub InitExcepciones()
        ' Hashtable.Add throws on a duplicate key, so this must run only once per process.
        HTExc.Add("USR-002", "Usuario no autorizado!")
        HTExc.Add("OTR-003", "No hay ordenes de trabajo pendientes!")
        HTExc.Add("The remote name could not be resolved", "Servidor no disponible")
        HTExc.Add("WebException", "Servidor no disponible")
        HTExc.Add("Could not establish connection to network", "No se pudo establecer comunicacion GPRS")
        HTExc.Add("Unable to connect to the remote server", "No se pudo establecer conexion con el servidor")
        HTExc.Add("Unable to read data from the transport connection", "No se pudo transferir datos de la conexion")
        HTExc.Add("(404) Not Found", "Actualizacion no disponible")
        HTExc.Add("UnauthorizedAccessException", "Acceso Denegado - El recurso puede estar siendo usado o es de solo lectura")
        HTExc.Add("The operation has timed-out.", "Tiempo de espera agotado")
    End Sub

End Module
