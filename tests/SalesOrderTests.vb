''' <summary>
''' Covers the sales order form from adding items to saving, with stock limits checked in the item
''' search. NewOrder shows and initializes the form. AddItem queues handlers for the item search and
''' its quantity prompt before MIAdd opens them, so each dialog is answered as it appears. Saved
''' orders are read back from Server.Orders as the JSON the form sent.
''' </summary>
Public Class SalesOrderTests

    Friend Shared Function NewOrder() As CreateSalesOrderFrm
        Dim form As New CreateSalesOrderFrm()
        form.Show()
        form.Initialize()
        Return form
    End Function

    ''' <summary>
    ''' Searches the item in FindItemsFrm, gives the quantity at the prompt and accepts.
    ''' </summary>
    Friend Shared Sub AddItem(ByVal form As CreateSalesOrderFrm, ByVal criteria As String, ByVal quantity As String)
        ' The quantity prompt's handler is queued inside the search handler, before the Enter
        ' key-up that runs the search, so it is ready when the prompt opens.
        OnDialog(Of FindItemsFrm)(
            Sub(find)
                OnDialog(Of FrmInputBox)(Sub(box) Enter(box.TxtInput, quantity))
                find.TxtCriteria.Text = criteria
                KeyUp(find, Keys.Enter)
                find.MitSelect.PerformClick()
            End Sub)
        form.MIAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub OrderIsSavedAndNumberedByTheServer()
        Run(Sub()
                Dim form As CreateSalesOrderFrm = NewOrder()
                ' Only two document types are offered, compared by their Value.
                Assert.Equal({"PEDIDO CONTADO", "PEDIDO CREDITO"}, CType(form.CmbDocumentType.DataSource, List(Of ListItemDto)).Select(Function(t) t.Value))
                OnDialog(Of FindCustomersFrm)(
                    Sub(find)
                        find.TxtCriteria.Text = "clavo"
                        KeyUp(find, Keys.Enter)
                        find.MitSelect.PerformClick()
                    End Sub)
                Click(form.BtnSelectCustomer)
                Assert.Equal("FERRETERIA EL CLAVO", form.TxtCustomer.Text)
                ' F6 swaps the chosen customer for the default one, so the saved order carries
                ' customer id 1 rather than the searched customer.
                KeyUp(form, Keys.F6)
                Assert.Equal("CONSUMIDOR FINAL", form.TxtCustomer.Text)
                AddItem(form, "MARTILLO", "2")
                form.MitSave.PerformClick()

                Dim saved As JObject = Server.Orders.Last()
                Dim number As String = CStr(saved("TDCT_DOCUMENTS")("DOC_NUMBER"))
                ' The server assigns the number, with a PC prefix.
                Assert.StartsWith("PC", number)
                Assert.Equal({"Confirma el pedido?", "Pedido No. ( " & number & " ) registrado correctamente"}, Messages)
                Assert.Equal(1, CLng(saved("SLO_CUSTOMER_ID")))
                Assert.Equal(2D, CDec(saved("TDCT_DOCUMENTS")("TDCT_DOCUMENT_LINES")(0)("DCL_QTY")))
                ' After saving, the form clears the customer, ready for a new order.
                Assert.Equal("", form.TxtCustomer.Text)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub LinesOfTheSameItemMergeAndTotalsFollow()
        Run(Sub()
                Dim form As CreateSalesOrderFrm = NewOrder()
                ' Two additions of the same item merge into one line of 5 units, so the three
                ' additions give 2 lines and 6 units. With MARTILLO at 35, those 5 units make the
                ' other 50 of the 85 subtotal; tax is 85 x 0.19 = 16.15, giving a total of 101.15.
                AddItem(form, "TORNILLO", "2")
                AddItem(form, "TORNILLO", "3")
                AddItem(form, "MARTILLO", "1")
                Assert.Equal("2L / 6 Und", form.LblItemsCount.Text)
                Assert.Equal((85D).ToString("C"), form.LblSubtotal.Text)
                Assert.Equal((16.15D).ToString("C"), form.LblTaxes.Text)
                Assert.Equal((101.15D).ToString("C"), form.LblTotal.Text)

                ' MIDelete drops the merged line, leaving MARTILLO's single unit, and raises no
                ' message.
                form.MIDelete.PerformClick()
                Assert.Equal("1L / 1 Und", form.LblItemsCount.Text)
                Assert.Empty(Messages)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ItemsBeyondTheirStockAreRefused()
        Run(Sub()
                Dim find As New FindItemsFrm()
                find.Initialize()
                find.Show()
                find.TxtCriteria.Text = "TUERCA"
                ' TUERCA has no stock, so its search only reports that.
                KeyUp(find, Keys.Enter)

                ' The queued answers are used in order by the MARTILLO search: 0 is refused as
                ' invalid, 9 exceeds the stock of 8, and 8 is accepted.
                OnDialog(Of FrmInputBox)(Sub(box) Enter(box.TxtInput, "0"))
                OnDialog(Of FrmInputBox)(Sub(box) Enter(box.TxtInput, "9"))
                OnDialog(Of FrmInputBox)(Sub(box) Enter(box.TxtInput, "8"))
                find.TxtCriteria.Text = "MARTILLO"
                KeyUp(find, Keys.Enter)
                Assert.Equal("8 Productos", find.LblSummary.Text)

                ' A second attempt for 1 more counts the 8 already taken, so 9 is refused again.
                ' The cancelled prompt adds nothing, and the summary stays at 8.
                OnDialog(Of FrmInputBox)(Sub(box) Enter(box.TxtInput, "1"))
                OnDialog(Of FrmInputBox)(Sub(box) box.Cancel_Button.PerformClick())
                find.TxtCriteria.Text = "MARTILLO"
                KeyUp(find, Keys.Enter)
                Assert.Equal("8 Productos", find.LblSummary.Text)
                Assert.Equal({"El producto no tiene Stock disponible",
                              "Cantidad no valida",
                              "El stock disponible (8) es menor a las unidades solicitadas (9)",
                              "El stock disponible (8) es menor a las unidades solicitadas (9)"}, Messages)
                find.Close()
            End Sub)
    End Sub
End Class
