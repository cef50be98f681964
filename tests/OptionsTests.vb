''' <summary>
''' Checks the options form: the connection test, that a cancelled change is dropped, and that saved
''' options are stored where InitApplication reads them at the next start. The last test snapshots
''' the two registry values it touches and the current EndPoint. Its Finally puts each back,
''' deleting a value that was absent before.
''' </summary>
Public Class OptionsTests

    <Fact>
    Public Sub TestConnectionShowsTheServersLine()
        Run(Sub()
                Dim form As New FrmOptions()
                form.Show()
                form.Initialize()
                Click(form.BtnTestConnection)
                ' The label must begin with the server's reply line, which carries today's date in
                ' yyyy-MM-dd form.
                Assert.StartsWith("BradeDex REST stand-in " & Now.ToString("yyyy-MM-dd"), form.LblTestConnection.Text)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ACancelledTickIsNotShownAtTheNextOpen()
        Run(Sub()
                SignInTests.SignIn("0000", "0000")
                ' With WorkOffLine False the box opens unchecked, so the tick set next is a
                ' pending change that MICancel must discard.
                WorkOffLine = False
                Click(_MainMenuFrm.BtnOptions)
                _frmOptions.chkInfoOnline.Checked = True
                _frmOptions.MICancel.PerformClick()
                Click(_MainMenuFrm.BtnOptions)
                Assert.False(_frmOptions.chkInfoOnline.Checked)
                _frmOptions.MICancel.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub SavedOptionsAreReadAtTheNextStart()
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\BradeDex")
        Dim before As Object() = {key.GetValue("WorkOffLine"), key.GetValue("EndPoint")}
        key.Close()
        Dim stub As String = Nothing
        Try
            Run(Sub()
                    stub = EndPoint
                    Dim form As New FrmOptions()
                    form.Show()
                    form.Initialize()
                    form.chkInfoOnline.Checked = Not WorkOffLine
                    form.TxtEndPoint.Text = "http://127.0.0.1:1/saved/"
                    ' The key-up on the endpoint field follows the text change, as typing would.
                    KeyUp(form.TxtEndPoint, Keys.D1)
                    form.MIOk.PerformClick()
                    Dim saved As Boolean = WorkOffLine
                    Thread.Sleep(500)

                    ' Flipping the in-memory flag before InitApplication means the asserted values
                    ' can only come from what MIOk stored.
                    WorkOffLine = Not saved
                    Excepciones.HTExc.Clear()
                    Call New Util().InitApplication()
                    Assert.Equal("http://127.0.0.1:1/saved/", EndPoint)
                    Assert.Equal(saved, WorkOffLine)
                    form.Close()
                End Sub)
        Finally
            ' stub stays Nothing if Run never reached the lambda; EndPoint is then left alone.
            If stub IsNot Nothing Then
                EndPoint = stub
            End If
            key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\BradeDex")
            ' Pairs each value name with its earlier value. A Nothing means the value did not
            ' exist, so it is deleted, with False so that a missing value raises no error.
            For Each pair In {"WorkOffLine", "EndPoint"}.Zip(before, Function(n, v) New KeyValuePair(Of String, Object)(n, v))
                If pair.Value Is Nothing Then
                    key.DeleteValue(pair.Key, False)
                Else
                    key.SetValue(pair.Key, pair.Value)
                End If
            Next
            key.Close()
        End Try
    End Sub
End Class
