''' <summary>
''' Drives the main menu, its tiles and the update screen end to end inside Run. The menu tests sign
''' in through SignInTests.SignIn and check which tiles each kind of user gets. The update tests
''' rewrite the list file at Info, open FrmUpdate through CheckUpdates with the local server on Port
''' as web proxy, and then download through Install. Each test that rewrites the file keeps its text
''' first and writes it back in a Finally, so later tests see it unchanged.
''' </summary>
Public Class MenuTests
    ''' <summary>
    ''' The update list sits in an updates folder beside the test assembly. A line of the form
    ''' name;version;folder;size, as the rewrites below use, decides what the update check offers.
    ''' </summary>
    Private Shared ReadOnly Info As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Harness).Assembly.Location), "updates", "FileInfo.txt")

    <Fact>
    Public Sub FuncionesNeedsAServerUserAndLeadsToSalesOrders()
        Run(Sub()
                SignInTests.SignIn("0000", "0000")
                ' The 0000/0000 sign-in is the local guest: it gets no Tasks tile but still
                ' reaches Updates and Help.
                Assert.False(_MainMenuFrm.BtnTasks.Enabled)
                Assert.True(_MainMenuFrm.BtnUpdates.Enabled And _MainMenuFrm.BtnHelp.Enabled)

                ' Signing in again as a server user on the same menu enables Tasks, which leads
                ' through the functions menu to the sales order form with its two document types.
                SignInTests.SignIn("ana", "ana123")
                Assert.True(_MainMenuFrm.BtnTasks.Enabled)
                Click(_MainMenuFrm.BtnTasks)
                Click(_frmMenuFunciones.BtnSalesOrders)
                Assert.True(_CreateSalesOrderFrm.Visible)
                Assert.Equal(2, _CreateSalesOrderFrm.CmbDocumentType.Items.Count)
                ' The order form is only hidden; MIAtras on the functions menu then returns to the
                ' main menu so the Help tile can be clicked.
                _CreateSalesOrderFrm.Hide()
                _frmMenuFunciones.MIAtras.PerformClick()

                Click(_MainMenuFrm.BtnHelp)
                Assert.Equal("BradeDex" & vbCrLf & "Version " & cabVersion, _frmHelp.LblInfo.Text)
                _frmHelp.MIAtras.PerformClick()
                Assert.True(_MainMenuFrm.Visible)
                Assert.False(_frmHelp.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub TilesRaiseTheirMouseEventsAndRepaintWhenReleasedOrResized()
        Run(Sub()
                SignInTests.SignIn("0000", "0000")
                Dim tile As ImageButton = _MainMenuFrm.BtnHelp
                Dim seen As New List(Of String)
                ' Each handler appends a tag, so the list records the order in which the tile
                ' invalidates itself and raises its mouse events.
                AddHandler tile.MouseDown, Sub() seen.Add("down")
                AddHandler tile.MouseUp, Sub() seen.Add("up")
                AddHandler tile.Invalidated, Sub() seen.Add("repaint")
                Raise(tile, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Raise(tile, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                ' Each press and release repaints before its event reaches handlers: down gives
                ' repaint then down, and up gives repaint then up.
                Assert.Equal({"repaint", "down", "repaint", "up"}, seen)

                ' Painted once, then made wider: the new part is painted too.
                Dim size As Size = tile.Size
                ' The bitmap is 20 pixels wider than the tile, so the widened tile can be painted
                ' into it in full.
                Using shot As New Bitmap(size.Width + 20, size.Height), g As Graphics = Graphics.FromImage(shot)
                    Raise(tile, "OnPaint", New PaintEventArgs(g, tile.ClientRectangle))
                    tile.Width = size.Width + 20
                    ' Clearing to magenta between the two paints means any pixel the second paint
                    ' skips keeps that colour.
                    g.Clear(Color.Magenta)
                    Raise(tile, "OnPaint", New PaintEventArgs(g, tile.ClientRectangle))
                    tile.Size = size
                    ' Size is put back before the check so later tests see the tile as it was. The
                    ' pixel at x = width + 10, halfway down, lies in the added strip and must no
                    ' longer be magenta.
                    Assert.NotEqual(Color.Magenta.ToArgb(), shot.GetPixel(size.Width + 10, size.Height \ 2).ToArgb())
                End Using
            End Sub)
    End Sub

    ''' <summary>
    ''' Opens Actualizar as the user does and waits for its check, which reaches the update server
    ''' through the stand-in as proxy.
    ''' </summary>
    Private Shared Function CheckUpdates() As FrmUpdate
        ' Keeps the current default proxy and routes the form's web requests through the local
        ' server on Port, then puts it back once the check is done.
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & Port)
        Dim form As New FrmUpdate()
        form.Show()
        form.Initialize()
        ' The check runs on TimerUpdate, so DoEvents pumps messages until the timer disables
        ' itself. A timer that never stops would keep this loop running.
        While form.TimerUpdate.Enabled
            Application.DoEvents()
        End While
        WebRequest.DefaultWebProxy = proxy
        Return form
    End Function

    ''' <summary>
    ''' Taps Instalar, with the stand-in as proxy, into a package file removed first.
    ''' </summary>
    Private Shared Sub Install(ByVal form As FrmUpdate, ByVal package As String)
        ' Removing the package first makes the length check below prove a new download rather than
        ' a file left by an earlier run.
        IO.File.Delete(package)
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & Port)
        Click(form.BtnInstalar)
        WebRequest.DefaultWebProxy = proxy
        ' 20480 is the size field of the served line, so the file must arrive whole.
        Assert.Equal(20480, New IO.FileInfo(package).Length)
        Assert.Equal("Descargado en " & package, form.LblInfo.Text)
    End Sub

    <Fact>
    Public Sub PendingVersionIsOfferedAndDownloaded()
        ' Kept so the Finally can restore the update list after the test rewrites it.
        Dim served As String = IO.File.ReadAllText(Info)
        Try
            Run(Sub()
                    Dim form As FrmUpdate = CheckUpdates()
                    Assert.True(form.BtnInstalar.Visible)
                    Assert.Equal("BradeDex.CAB" & vbCrLf & "Version 1.0.1.0", form.LblInfo.Text)
                    ' The first install goes to the folder named in the served line, joined from
                    ' actualizacion.path and actualizacion.nombre.
                    Install(form, actualizacion.path & actualizacion.nombre)
                    Assert.True(form.MIAtras.Enabled)
                    form.Close()

                    ' A folder that the device lacks gives way to its temporary folder.
                    IO.File.WriteAllText(Info, "BradeDex.CAB;1.0.1.0;\NoDir\;20480")
                    form = CheckUpdates()
                    Install(form, PathTemp & "\BradeDex.CAB")
                    Assert.Empty(Messages)
                    form.Close()
                End Sub)
        Finally
            IO.File.WriteAllText(Info, served)
        End Try
    End Sub

    <Fact>
    Public Sub NoUpdateWhenTheVersionIsNotNewerOrTheFileIsMissing()
        Dim served As String = IO.File.ReadAllText(Info)
        Try
            Run(Sub()
                    ' A served version equal to cabVersion is not newer, so Instalar stays hidden.
                    IO.File.WriteAllText(Info, "BradeDex.CAB;" & cabVersion & ";\Temp\;20480")
                    Dim form As FrmUpdate = CheckUpdates()
                    Assert.False(form.BtnInstalar.Visible)
                    Assert.Equal("No hay actualizaciones disponibles", form.LblInfo.Text)

                    ' With the list file gone, the check reports exactly one message. Because
                    ' Messages holds only that one, the equal-version check showed none.
                    IO.File.Delete(Info)
                    CheckUpdates().Close()
                    Assert.Equal({"Actualizacion no disponible"}, Messages)
                    form.Close()
                End Sub)
        Finally
            IO.File.WriteAllText(Info, served)
        End Try
    End Sub
End Class
