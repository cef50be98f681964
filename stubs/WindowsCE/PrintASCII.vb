' Stand-in for CFPrinter.PrintASCII, the device library that sends plain text lines to a printer
' port. Here the port is a file or device path, and every line is written to it.
Namespace CFPrinter
    Public Class PrintASCII
        Private port As String

        Public Sub New(ByVal pageWidth As Short, ByVal port As String)
            Me.port = port
        End Sub

        Public Sub Send(ByVal lines As System.Collections.ArrayList, ByVal copies As Integer)
            Using writer As New System.IO.StreamWriter(port, True)
                For copy As Integer = 1 To copies
                    For Each line As Object In lines
                        writer.Write(CStr(line) & vbCrLf)
                    Next
                Next
            End Using
        End Sub
    End Class
End Namespace
