''' <summary>
''' Checks the error reports raised through Excepciones.Show: only those answered Yes enter
''' queueMessages, and _Jobs sends them to the server in order. A report leaves the queue only once
''' it has been sent, so it survives an unreachable server.
''' </summary>
Public Class ErrorReportTests

    <Fact>
    Public Sub ReportsAnsweredYesReachTheServerInOrderAndLeaveTheQueue()
        Run(Sub()
                Ctx = New Context()
                Ctx.UserName = "ana"
                ' The queue is emptied and the server's message count noted, since the server
                ' keeps the messages of earlier tests.
                queueMessages.Clear()
                Dim received As Integer = Server.Messages.Count
                Excepciones.Show("Primer fallo", 0, MessageBoxIcon.Error)
                Excepciones.Show("Segundo fallo", 0, MessageBoxIcon.Error)
                ' The third report is answered No, so only two are queued.
                Answer = DialogResult.No
                Excepciones.Show("Tercer fallo", 0, MessageBoxIcon.Error)
                Assert.Equal(2, queueMessages.Count)

                ' The timer that the login screen started sends them on its tick.
                Dim timer As System.Windows.Forms.Timer = CType(GetType(_Jobs).GetField("timer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), System.Windows.Forms.Timer)
                Assert.True(timer.Enabled)
                Assert.Equal(timeMiddleSendInfo, timer.Interval)
                ' The tick is raised through reflection instead of waiting out the interval.
                GetType(System.Windows.Forms.Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(timer, New Object() {EventArgs.Empty})
                Assert.Empty(queueMessages)
                Dim sent As JToken() = Server.Messages.Skip(received).ToArray()
                Assert.Equal(2, sent.Length)
                Assert.Equal("EXCEPCION BradeDex", CStr(sent(0)("subject")))
                Assert.Contains("<li>Primer fallo</table>", CStr(sent(0)("text")))
                Assert.Contains("<li>Segundo fallo</table>", CStr(sent(1)("text")))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReportsStayQueuedWhileTheServerIsDown()
        Run(Sub()
                Ctx = New Context()
                queueMessages.Clear()
                queueMessages.Enqueue(New Message("Sin servidor"))
                Dim stub As String = EndPoint
                ' FreePort gives a port nothing listens on, so the send fails and the message
                ' stays queued. EndPoint is restored before the asserts, so the second send and
                ' later tests reach the server.
                EndPoint = "http://127.0.0.1:" & FreePort() & "/"
                _Jobs.SendMessages(Nothing, EventArgs.Empty)
                EndPoint = stub
                Assert.Equal(1, queueMessages.Count)

                _Jobs.SendMessages(Nothing, EventArgs.Empty)
                Assert.Empty(queueMessages)
                Assert.Contains("Sin servidor", CStr(Server.Messages.Last()("text")))
            End Sub)
    End Sub
End Class
