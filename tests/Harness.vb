<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test on one thread with a message loop, as the program runs, against the REST
''' stand-in started on a free port, and plays the user there: raises key and click events, and
''' answers message boxes and dialogs, so that no test waits for a click.
''' </summary>
Public Module Harness
    Public Server As RestServer.Server
    Public Port As Integer
    ''' <summary>
    ''' Texts of the message boxes shown during the test, in order, and the button each one gets.
    ''' </summary>
    Public Messages As New List(Of String)
    Public Answer As DialogResult
    Private Dialogs As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private Answered As New List(Of Form)
    Private Seen As New HashSet(Of Form)
    Private DialogFailure As Exception
    Private Host As Control

    ''' <summary>
    ''' Runs body on the program's thread; a failure in it fails the test.
    ''' </summary>
    Public Sub Run(ByVal body As Action)
        If Host Is Nothing Then
            Start()
        End If
        Dim failure As Exception = Nothing
        Host.Invoke(New MethodInvoker(
            Sub()
                Messages.Clear()
                Dialogs.Clear()
                Answer = DialogResult.Yes
                DialogFailure = Nothing
                Try
                    body()
                    If DialogFailure IsNot Nothing Then
                        Throw DialogFailure
                    End If
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If failure IsNot Nothing Then
            Throw New Exception(failure.Message, failure)
        End If
    End Sub

    ''' <summary>
    ''' The next time a modal form of type T shows, handle runs on it in place of the user.
    ''' </summary>
    Public Sub OnDialog(Of T As Form)(ByVal handle As Action(Of T))
        Dialogs.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) handle(CType(f, T))))
    End Sub

    Public Sub KeyUp(ByVal target As Control, ByVal key As Keys)
        Raise(target, "OnKeyUp", New KeyEventArgs(key))
    End Sub

    Public Sub KeyDown(ByVal target As Control, ByVal key As Keys)
        Raise(target, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Public Sub Click(ByVal target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Types text into box and presses Enter there.
    ''' </summary>
    Public Sub Enter(ByVal box As Control, ByVal text As String)
        box.Text = text
        KeyUp(box, Keys.Enter)
    End Sub

    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        Try
            GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {args})
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    Private Sub Start()
        Dim ready As New ManualResetEvent(False)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                Try
                    Host = New Control()
                    Host.CreateControl()
                    Dim timer As New System.Windows.Forms.Timer()
                    timer.Interval = 20
                    AddHandler timer.Tick, AddressOf Play
                    timer.Start()
                    Port = FreePort()
                    Server = New RestServer.Server(IO.Path.GetDirectoryName(GetType(Harness).Assembly.Location))
                    Server.Start(Port)
                    ' The program starts at its login screen, which reads the settings; the tests
                    ' then point it at the stand-in and at a database of their own, and give it the
                    ' device's temporary folder.
                    _Definitions._frmIndex = New FrmIndex()
                    _Definitions._frmIndex.Show()
                    IO.Directory.CreateDirectory(_Definitions.PathTemp)
                    _Definitions.EndPoint = "http://127.0.0.1:" & Port & "/"
                    _Definitions.fileSdf = IO.Path.Combine(IO.Path.GetTempPath(), "BradeDex.Tests." & Port & ".sdf")
                Catch ex As Exception
                    failure = ex
                End Try
                ready.Set()
                Application.Run()
            End Sub)
        ' Mono's forms cannot dispose themselves from the finalizer once the display is gone.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Seen.ToList().ForEach(AddressOf GC.SuppressFinalize)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
        If failure IsNot Nothing Then
            Throw failure
        End If
    End Sub

    Public Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Answers each message box with Answer, recording its text, and hands each awaited dialog to
    ''' its handler.
    ''' </summary>
    Private Sub Play(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Seen.Add(f)
            If Not f.Visible Or Answered.Contains(f) Then
                Continue For
            End If
            If f.GetType().Name = "MessageBoxForm" Then
                Answered.Add(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
                Continue For
            End If
            Dim handler As KeyValuePair(Of Type, Action(Of Form)) = Dialogs.FirstOrDefault(Function(d) d.Key Is f.GetType())
            If f.Modal And handler.Key IsNot Nothing Then
                Dialogs.Remove(handler)
                ' Posted rather than run here, since no timer ticks while its own handler runs and
                ' the handler may open further dialogs.
                f.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            handler.Value.Invoke(f)
                        Catch ex As Exception
                            DialogFailure = ex
                            f.DialogResult = DialogResult.Cancel
                        End Try
                    End Sub))
            End If
        Next
    End Sub
End Module
