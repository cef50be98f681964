' Starts the REST stand-in on the port given as its argument (8090 when none is given), with the
' data and update files beside the program.
Module Program
    Sub Main(ByVal args As String())
        Dim port As Integer = 8090
        If args.Length > 0 Then
            port = CInt(args(0))
        End If
        Dim server As New Server(AppDomain.CurrentDomain.BaseDirectory)
        server.Start(port)
        Console.WriteLine("REST stand-in listening on port {0}", port)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
