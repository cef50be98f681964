''' <summary>
''' Exercises printer setup on the options form and the tickets printers receive. Options opens the
''' form on its printers tab, Fill answers one frmImpresora dialog and saves it, Pick selects a row
''' by name and runs a menu item, and Listed reads the rows back as name:image:width. The printing
''' tests point a printer's port at a temporary file, or at copies of PowerTools.exe named after the
''' device tools, and read back what arrived.
''' </summary>
Public Class PrinterTests

    Private Shared Function Options() As FrmOptions
        ' Deleting fileSdf before the form loads means the list holds only the printers the test
        ' adds.
        IO.File.Delete(fileSdf)
        Dim form As New FrmOptions()
        form.Show()
        form.Initialize()
        form.TabControl1.SelectedTab = form.TabPagePrinters
        Return form
    End Function

    Private Shared Sub Fill(ByVal dialog As frmImpresora, ByVal name As String, ByVal driver As String, ByVal port As String, ByVal width As String, ByVal isDefault As Boolean)
        dialog.TxtNombre.Text = name
        dialog.CmbDriver.SelectedItem = driver
        dialog.TxtPuerto.Text = port
        dialog.TxtPageWidth.Text = width
        dialog.ChkPredeterminada.Checked = isDefault
        dialog.MIGuardar.PerformClick()
    End Sub

    Private Shared Function Listed(ByVal form As FrmOptions) As String()
        ' Image index 1 marks the default printer and 0 the others, as the asserts show when the
        ' default moves.
        Return form.ListView1.Items.Cast(Of MyListViewItem)().Select(Function(i) i.Text & ":" & i.ImageIndex & ":" & CType(i.ValueItem, PmImpresoraBE).PageWidth).ToArray()
    End Function

    Private Shared Sub Pick(ByVal form As FrmOptions, ByVal name As String, ByVal action As MenuItem)
        For Each row As ListViewItem In form.ListView1.Items
            ' Every row is set, so only the named one ends up selected for the action.
            row.Selected = (row.Text = name)
        Next
        action.PerformClick()
    End Sub

    <Fact>
    Public Sub PrintersAreAddedListedMadeDefaultEditedAndDeleted()
        Run(Sub()
                Dim form As FrmOptions = Options()
                OnDialog(Of frmImpresora)(
                    Sub(dialog)
                        ' One dialog answers three saves in turn. A blank name and then a blank
                        ' width each raise a message and keep the dialog open, and only the third
                        ' save is stored, as the default.
                        Fill(dialog, "", "CFPrinterASCII", "", "32", False)
                        Fill(dialog, "Caja", "CFPrinterASCII", "/dev/null", "", True)
                        Fill(dialog, "Caja", "CFPrinterASCII", "/dev/null", "32", True)
                    End Sub)
                Click(form.BtnAgregar)
                OnDialog(Of frmImpresora)(Sub(dialog) Fill(dialog, "Bodega", "Honeywell", "", "48", False))
                Click(form.BtnAgregar)
                Assert.Equal({"Ingrese el nombre de la impresora", "Ingrese el ancho de pagina"}, Messages)
                ' Rows come back sorted by name, Bodega before Caja, with Caja marked as default.
                Assert.Equal({"Bodega:0:48", "Caja:1:32"}, Listed(form))

                ' Making Bodega the default clears the mark on Caja, so only one printer is
                ' default.
                Pick(form, "Bodega", form.MIPredeterminada)
                Assert.Equal({"Bodega:1:48", "Caja:0:32"}, Listed(form))

                OnDialog(Of frmImpresora)(
                    Sub(dialog)
                        ' Editing keeps the name read-only and shows the stored port; only the
                        ' width changes, from 32 to 40.
                        Assert.True(dialog.TxtNombre.ReadOnly)
                        Assert.Equal("/dev/null", dialog.TxtPuerto.Text)
                        dialog.TxtPageWidth.Text = "40"
                        dialog.MIGuardar.PerformClick()
                    End Sub)
                Pick(form, "Caja", form.MIPropiedades)
                Assert.Equal({"Bodega:1:48", "Caja:0:40"}, Listed(form))

                Pick(form, "Bodega", form.MIEliminar)
                Assert.Equal({"Caja:0:40"}, Listed(form))
                ' Deleting the default printer leaves Caja unmarked, so no default remains.
                Assert.Null(New SQLClient().GetDefaultPrinter())
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub TestPageAndSavedOrderReachThePrintersPort()
        Run(Sub()
                ' A temporary file serves as the port, so whatever the printer writes can be read
                ' back.
                Dim port As String = IO.Path.GetTempFileName()
                Dim form As FrmOptions = Options()
                OnDialog(Of frmImpresora)(Sub(dialog) Fill(dialog, "Caja", "CFPrinterASCII", port, "32", True))
                Click(form.BtnAgregar)
                Pick(form, "Caja", form.MIPaginaPrueba)
                Assert.Contains("Test page", IO.File.ReadAllText(port))
                form.Close()

                ' The file is emptied so the order ticket is read alone; Caja, as the default,
                ' prints the saved order.
                IO.File.WriteAllText(port, "")
                Dim order As CreateSalesOrderFrm = SalesOrderTests.NewOrder()
                KeyUp(order, Keys.F6)
                SalesOrderTests.AddItem(order, "MARTILLO", "3")
                order.MitSave.PerformClick()
                order.Close()

                Dim number As String = CStr(Server.Orders.Last()("TDCT_DOCUMENTS")("DOC_NUMBER"))
                Dim ticket As String() = IO.File.ReadAllLines(port)
                ' The order number line appears exactly once. 105 is three units at 35 each,
                ' formatted as the ticket does.
                Assert.Equal(1, ticket.Count(Function(l) l = "Pedido No. " & number))
                Assert.Contains("Cliente: CONSUMIDOR FINAL", ticket)
                Assert.Contains("REF-2001 MARTILLO", ticket)
                Assert.Contains("TOTAL: $ " & (105D).ToString("##,##.##"), ticket)
            End Sub)
    End Sub

    ''' <summary>
    ''' The driver hands its text to the device's IrDA or Bluetooth tool, by port type. Their
    ''' stand-in, put in place as start.sh does, appends what it prints to /Temp/tool.txt.
    ''' </summary>
    <Fact>
    Public Sub HoneywellTextReachesThePortTypesTool()
        Run(Sub()
                ' The tool copies go under \Program Files\Power Tools with the names the driver
                ' calls. Their old output files are removed so Printed waits for fresh text.
                IO.Directory.CreateDirectory("\Program Files\Power Tools")
                For Each tool As String In {"IrDAPrintCE", "BTPrint"}
                    IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(PrinterTests).Assembly.Location), "PowerTools.exe"), "\Program Files\Power Tools\" & tool & ".exe", True)
                    IO.File.Delete("/Temp/" & tool & ".txt")
                Next
                Dim order As New TSLS_SALES_ORDERS()
                order.TDCT_DOCUMENTS.DOC_NUMBER = "PR000042"
                Call New Printing().TestPage(New PmImpresoraBE("Ruta", "Honeywell", Printing.TipoPuerto.IrDA, DBNull.Value, 32, "N"))
                ' The IrDA port type reaches IrDAPrintCE and Bluetooth reaches BTPrint; the order
                ' is printed with a count of 2.
                Call New Printing().PrintSalesOrder(New PmImpresoraBE("Ruta", "Honeywell", Printing.TipoPuerto.Bluetooth, DBNull.Value, 32, "N"), order, 2)
                Assert.Contains("Test page", Printed("IrDAPrintCE"))
                ' Splitting on the number gives one piece more than its occurrences, so two copies
                ' make three pieces.
                Assert.Equal(2, Printed("BTPrint").Split({"Pedido No. PR000042"}, StringSplitOptions.None).Length - 1)
            End Sub)
    End Sub

    ''' <summary>
    ''' What the tool's stand-in printed, once it has run: it runs apart from the program.
    ''' </summary>
    Private Shared Function Printed(ByVal tool As String) As String
        Dim file As String = "/Temp/" & tool & ".txt"
        ' Polls up to 100 times with 100 ms pauses, about ten seconds, for a non-empty file.
        ' Returns an empty string if none appears.
        For i As Integer = 1 To 100
            If IO.File.Exists(file) AndAlso New IO.FileInfo(file).Length > 0 Then
                Return IO.File.ReadAllText(file)
            End If
            Thread.Sleep(100)
        Next
        Return ""
    End Function

    <Fact>
    Public Sub AFailedPrintShowsItsErrorAndStillDropsTheNumberedOrder()
        Run(Sub()
                ' The port sits in a new GUID-named folder that is never created, so writing the
                ' ticket fails.
                Dim port As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString(), "port")
                Dim form As FrmOptions = Options()
                OnDialog(Of frmImpresora)(Sub(dialog) Fill(dialog, "Caja", "CFPrinterASCII", port, "32", True))
                Click(form.BtnAgregar)
                form.Close()

                Dim orders As Integer = Server.Orders.Count
                Dim order As CreateSalesOrderFrm = SalesOrderTests.NewOrder()
                KeyUp(order, Keys.F6)
                SalesOrderTests.AddItem(order, "MARTILLO", "1")
                order.MitSave.PerformClick()
                ' The second save finds the customer cleared after the first, asks for one and
                ' sends nothing, so the server gains exactly one order.
                order.MitSave.PerformClick()
                Assert.Equal(orders + 1, Server.Orders.Count)
                ' The third message names the failing port; the fourth is the customer prompt from
                ' the second save.
                Assert.Contains(port, Messages(2))
                Assert.Equal("Consulte el cliente", Messages(3))
                Assert.Equal("", order.TxtCustomer.Text)
                order.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub TicketColumnsKeepTheirWidths()
        Dim order As New TSLS_SALES_ORDERS()
        order.TDCT_DOCUMENTS.DOC_NUMBER = "PC000001"
        Dim line As New TDCT_DOCUMENT_LINES()
        line.DCL_ITEM_REFERENCE2 = "REF-1001"
        line.DCL_ITEM_NAME = "TORNILLO 1/4"
        line.DCL_QTY = 12
        line.DCL_UNIT_PRICE = 1234567.5D
        order.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES.Add(line)

        ' The ticket is built at 32 columns and its lines are checked by index.
        Dim ticket As ArrayList = New CFPrinterASCII(32, Nothing).GetStringBuffer(order, 32)
        Assert.Equal("Codigo          Precio          ", ticket(7))
        Assert.Equal(New String("-"c, 32), ticket(8))
        Dim columns As String = CStr(ticket(10))
        Assert.Equal(30, columns.Length)
        ' The row is 30 characters: 5 spaces, the first 9 of the unit price in currency form, a
        ' space, X12 and two spaces, then the first 10 of the 12 x 1234567.5 line total. Longer
        ' amounts are cut and do not widen the row.
        Assert.Equal("     " & line.DCL_UNIT_PRICE.ToString("C").Substring(0, 9) & " " & "X12  " & (12 * 1234567.5D).ToString("C").Substring(0, 10), columns)
        Assert.Equal("       TIENDA DE EJEMPLO        ", ticket(0))
        ' The third line from the end is 28 underscores centred in 32 columns.
        Assert.Equal("  " & New String("_"c, 28) & "  ", ticket(ticket.Count - 3))
    End Sub
End Class
