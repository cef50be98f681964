Imports Microsoft.VisualBasic

Module _Jobs
    Dim RESTClient As RESTClient = New RESTClient
    Dim ticks As Integer = 0
    Dim timer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Starts the timer that sends the queued error reports every timeMiddleSendInfo ms.
    ''' </summary>
    Public Sub Start()
        timer = New System.Windows.Forms.Timer()
        timer.Interval = _Definitions.timeMiddleSendInfo
        AddHandler timer.Tick, AddressOf SendMessages
        timer.Start()
    End Sub

    ''' <summary>
    ''' Sends the queued messages, oldest first. A message leaves the queue only once the server
    ''' has taken it; after a failure the rest wait for the next tick.
    ''' </summary>
    Public Sub SendMessages(ByVal sender As Object, ByVal e As EventArgs)
        ticks += 1
        Try
            While _Definitions.queueMessages.Count > 0
                RESTClient.SendMessage(_Definitions.queueMessages.Peek())
                _Definitions.queueMessages.Dequeue()
            End While
        Catch ex As Exception
            Debug.WriteLine("_Jobs.SendMessages: " & ex.Message)
        End Try
    End Sub

End Module
