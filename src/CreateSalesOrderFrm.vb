' Builds a sales order in memory and submits it to the server. The Document field holds the order
' being edited. The customer actions fill in its customer ID and name. Item picking adds lines to
' its line list or merges picks into existing lines. DataGridRefresh rebinds the grid and
' recomputes the totals after each change. Saving validates the order, asks for confirmation,
' submits it through RESTClient, prints it and then calls Initialize to start a fresh order;
' Document stays Nothing until Initialize first runs, so Initialize must be called before any
' action that touches it.
Imports Newtonsoft.Json

Public Class CreateSalesOrderFrm
    ''' <summary>
    ''' Category passed to the server when loading the document types shown in the combo box.
    ''' </summary>
    Private Const CategoryId As Long = 5
    Private RESTClient As New RESTClient
    Private SQLClient As New SQLClient
    ''' <summary>
    ''' The order being edited; it is replaced by a new empty one each time Initialize runs,
    ''' including after every successful save.
    ''' </summary>
    Private Document As TSLS_SALES_ORDERS

    Public Sub New()
        InitializeComponent()
        Me.Text = My.Resources.MobileLang.AppName
    End Sub

    ''' <summary>
    ''' Resets the form for a new order: clears the customer text, swaps in an empty Document and
    ''' rebinds the grid so the labels show zero totals; any error is shown to the user rather than
    ''' thrown.
    ''' </summary>
    Public Sub Initialize()
        Try
            Me.TxtCustomer.Text = String.Empty
            Document = New TSLS_SALES_ORDERS
            DataGridRefresh()
            Me.CmbDocumentType.Focus()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub AddCustomDataTableStyle()
        Dim MyTableStyle As New DataGridTableStyle
        ' Binding an array makes the grid look for a style named after the array type, so this
        ' name must match the TDCT_DOCUMENT_LINES array that DataGridRefresh binds for these four
        ' columns to apply.
        MyTableStyle.MappingName = "TDCT_DOCUMENT_LINES[]"
        MyTableStyle.GridColumnStyles.Add(Util.TSColumn(Me.DataGridItems, "Code", "DCL_ITEM_REFERENCE2", 15, Nothing))
        MyTableStyle.GridColumnStyles.Add(Util.TSColumn(Me.DataGridItems, "Name", "DCL_ITEM_NAME", 50, Nothing))
        MyTableStyle.GridColumnStyles.Add(Util.TSColumn(Me.DataGridItems, "Units", "DCL_QTY", 8, Nothing))
        MyTableStyle.GridColumnStyles.Add(Util.TSColumn(Me.DataGridItems, "Price", "DCL_SUBTOTAL", 25, Nothing))
        Me.DataGridItems.TableStyles.Clear()
        Me.DataGridItems.TableStyles.Add(MyTableStyle)
    End Sub

    ''' <summary>
    ''' The style is installed before any binding. DisplayMember and ValueMember are set before
    ''' DataSource, so the combo uses Key and Value from the moment the server list arrives.
    ''' </summary>
    Private Sub CreateSalesOrderFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AddCustomDataTableStyle()

            Cursor.Current = Cursors.WaitCursor

            Me.CmbDocumentType.DisplayMember = "Value"
            Me.CmbDocumentType.ValueMember = "Key"
            Me.CmbDocumentType.DataSource = Me.RESTClient.GetDocumentTypesListItems(CategoryId)

            Cursor.Current = Cursors.Default
        Catch ex As System.Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub MitBackForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitBackForm.Click
        Dim result As DialogResult = MessageBox.Show("Esta seguro de salir?", "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If (result = Windows.Forms.DialogResult.Yes) Then
            Me.Hide()
        End If

    End Sub

    ''' <summary>
    ''' The grid's row number indexes the bound array directly, because DataGridRefresh binds a copy
    ''' of the lines in list order.
    ''' </summary>
    Private Function DataGridGetCurrentRow() As TDCT_DOCUMENT_LINES
        Dim Items As TDCT_DOCUMENT_LINES() = Me.DataGridItems.DataSource
        Return Items(Me.DataGridItems.CurrentCell.RowNumber)
    End Function

    ''' <summary>
    ''' Removes by row number, relying on the bound array and the line list sharing the same order;
    ''' with no lines, RemoveAt throws and MIDelete_Click reports it.
    ''' </summary>
    Public Sub DataGridRemoveCurrentRow()
        Document.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES.RemoveAt(Me.DataGridItems.CurrentCell.RowNumber)
        DataGridRefresh()
    End Sub

    Private Sub DataGridSelectCurrentRow()
        ' Selection is skipped when the current row is not one of the lines, as on an empty grid.
        If Me.DataGridItems.CurrentRowIndex >= 0 And Me.DataGridItems.CurrentRowIndex < Document.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES.Count Then
            Me.DataGridItems.Select(Me.DataGridItems.CurrentCell.RowNumber)
        End If
        Me.DataGridItems.Focus()
    End Sub

    ''' <summary>
    ''' Binds a ToArray snapshot, so later changes to the line list only appear after the next call
    ''' here.
    ''' </summary>
    Public Sub DataGridRefresh()
        Me.DataGridItems.DataSource = Document.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES.ToArray

        DataGridSelectCurrentRow()

        Dim TotalItems As System.Decimal = 0
        Dim TotalSubtotal As System.Decimal = 0
        Dim TotalTaxes As System.Decimal = 0

        ' Example: lines with quantities 2 and 3, subtotals 10 and 15 and taxes 1.9 and 2.85 give
        ' "2L / 5 Und", a subtotal of 25, taxes of 4.75 and a total of 29.75, each formatted as
        ' currency for the current culture.
        For Each Item As TDCT_DOCUMENT_LINES In Document.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES
            TotalItems = TotalItems + Item.DCL_QTY
            TotalSubtotal = TotalSubtotal + Item.DCL_SUBTOTAL
            TotalTaxes = TotalTaxes + Item.DCL_TAXES
        Next

        Me.LblItemsCount.Text = Document.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES.Count.ToString & "L / " & TotalItems.ToString() + " Und"
        Me.LblSubtotal.Text = TotalSubtotal.ToString("C")
        Me.LblTaxes.Text = TotalTaxes.ToString("C")
        Me.LblTotal.Text = (TotalSubtotal + TotalTaxes).ToString("C")
    End Sub

    ''' <summary>
    ''' The checks run in order: document type, customer, then lines. The first check that fails
    ''' shows a message and leaves the order untouched.
    ''' </summary>
    Private Sub MitSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitSave.Click
        Try

            If Me.CmbDocumentType.SelectedValue Is Nothing Then
                MessageBox.Show("Seleccione el tipo de documento", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            ' A zero ID means no customer has been applied, since only the customer actions set
            ' this field.
            If Document.SLO_CUSTOMER_ID = 0 Then
                MessageBox.Show("Consulte el cliente", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            If Document.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES.Count = 0 Then
                MessageBox.Show("El pedido no contiene items!", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            Dim result As DialogResult = MessageBox.Show("Confirma el pedido?",
                                                            "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If (result = Windows.Forms.DialogResult.Yes) Then

                ' The document type is read from the combo only at confirmation time, so the
                ' latest selection is the one sent.
                Document.TDCT_DOCUMENTS.DOC_DOCTYPE_ID = CLng(Me.CmbDocumentType.SelectedValue)
                ' The number returned by the server is stored on the order so the message and the
                ' printout both show it.
                Document.TDCT_DOCUMENTS.DOC_NUMBER = Me.RESTClient.CreateSalesOrder(Document)
                MessageBox.Show("Pedido No. ( " + Document.TDCT_DOCUMENTS.DOC_NUMBER + " ) registrado correctamente", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                ' Initialize swaps in a new Document, so the saved lines and customer are dropped
                ' only after the server has returned a number. If CreateSalesOrder throws, the
                ' catch below keeps the order so it can be sent again. The order is printed once,
                ' on the default printer, before it is dropped; a failed print drops it too, so a
                ' numbered order is never sent again.
                Try
                    Print(SQLClient.GetDefaultPrinter())
                Finally
                    Initialize()
                End Try

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Prints one copy of the current Document; when no default printer is returned, printing is
    ''' skipped without a message.
    ''' </summary>
    Private Sub Print(printer As PmImpresoraBE)

        If printer Is Nothing Then
            Exit Sub
        End If

        Dim CustomPrinting As New Printing
        CustomPrinting.PrintSalesOrder(printer, Document, 1)

    End Sub

    Private Sub MIDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIDelete.Click
        Try
            DataGridRemoveCurrentRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' The link applies the default customer directly, while BtnSelectCustomer opens the search
    ''' form.
    ''' </summary>
    Private Sub LnkCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LnkCustomer.Click
        FindDefaultCustomerAction()
    End Sub

    ''' <summary>
    ''' Reuses one shared search form held in _Definitions, re-initialized on each use; the customer
    ''' changes only on OK with a selected row, otherwise the current one is kept.
    ''' </summary>
    Private Sub FindCustomerAction()

        If _Definitions._FindCustomersFrm Is Nothing Then
            _Definitions._FindCustomersFrm = New FindCustomersFrm()
        End If
        _Definitions._FindCustomersFrm.Initialize()

        Dim result As DialogResult = _Definitions._FindCustomersFrm.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            Dim SelectedCustomer As ListItemDto = _Definitions._FindCustomersFrm.DataGridGetCurrentRow()
            If SelectedCustomer IsNot Nothing Then
                Me.TxtCustomer.Text = SelectedCustomer.Value
                Document.SLO_CUSTOMER_ID = CLng(SelectedCustomer.Key)
                Document.TMTN_CUSTOMERS.CST_NAME = SelectedCustomer.Value
            End If
        End If

    End Sub
    ''' <summary>
    ''' Searches with a fixed value and applies the first match; with no matches, the current
    ''' customer is kept. The wait cursor is reset in both the normal path and the catch.
    ''' </summary>
    Private Sub FindDefaultCustomerAction()

        Try

            Cursor.Current = Cursors.WaitCursor
            Dim customers As List(Of ListItemDto) = Me.RESTClient.GetCustomerListItems("222222222")
            Cursor.Current = Cursors.Default

            If customers.Count > 0 Then
                With customers.Item(0)
                    Me.TxtCustomer.Text = .Value
                    Document.SLO_CUSTOMER_ID = CLng(.Key)
                    Document.TMTN_CUSTOMERS.CST_NAME = .Value
                End With
            End If

        Catch ex As System.Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Each picked item is merged into the order: if a line already has its item ID, the picked
    ''' quantity is added and the price, subtotal, taxes and total are recomputed from the item's
    ''' current price and tax rate; otherwise a new line is appended. The discount is always reset
    ''' to zero, so the tax base equals the subtotal.
    ''' </summary>
    Private Sub AddDocumentLine()

        If _Definitions._FindItemsFrm Is Nothing Then
            _Definitions._FindItemsFrm = New FindItemsFrm()
        End If

        _Definitions._FindItemsFrm.Initialize()
        Dim result As DialogResult = _Definitions._FindItemsFrm.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then

            ' ITM_STOCK on each picked item is used as the quantity to add, not as stock on hand.
            Dim SelectedItems As List(Of VMTN_ITEMS_VO2) = _Definitions._FindItemsFrm.GetDataGrid2Rows()

            For Each Item As VMTN_ITEMS_VO2 In SelectedItems

                Dim ItemFound As Boolean = False

                For Each Line As TDCT_DOCUMENT_LINES In Document.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES
                    If Line.DCL_ITEM_ID = Item.ITM_ID Then
                        ' Example: an existing quantity of 2 plus 3 picked gives 5; at a price of
                        ' 10 and a rate of 0.19, that is a subtotal of 50, taxes of 9.5 and a
                        ' total of 59.5.
                        Line.DCL_QTY = Line.DCL_QTY + Item.ITM_STOCK
                        Line.DCL_UNIT_PRICE = Item.ITM_PRICESELL
                        Line.DCL_SUBTOTAL = Item.ITM_PRICESELL * Line.DCL_QTY
                        Line.DCL_DISCOUNT = 0
                        Line.DCL_TAXBASE = Line.DCL_SUBTOTAL
                        Line.DCL_TAXES = Line.DCL_SUBTOTAL * Item.ITM_TAXCAT_RATE
                        Line.DCL_TOTAL = Line.DCL_TAXBASE + Line.DCL_TAXES
                        ItemFound = True
                        ' Stops at the first matching line, so each pick updates at most one line
                        ' and never adds a duplicate for an item already present.
                        Exit For
                    End If
                Next

                If Not ItemFound Then

                    Dim NewDocumentLine As New TDCT_DOCUMENT_LINES
                    NewDocumentLine.DCL_ITEM_ID = Item.ITM_ID
                    NewDocumentLine.DCL_ITEM_REFERENCE = Item.ITM_CODE
                    NewDocumentLine.DCL_ITEM_REFERENCE2 = Item.ITM_REFERENCE2
                    NewDocumentLine.DCL_ITEM_NAME = Item.ITM_NAME
                    NewDocumentLine.DCL_UOM_ID = Item.ITM_UOM_ID
                    NewDocumentLine.DCL_UOM_NAME = Item.ITM_UOM_NAME
                    NewDocumentLine.DCL_TAXCAT_ID = Item.ITM_TAXCAT_ID
                    NewDocumentLine.DCL_QTY = Item.ITM_STOCK
                    NewDocumentLine.DCL_UNIT_PRICE = Item.ITM_PRICESELL
                    ' Example: 4 units at 2.5 with a rate of 0.19 give a subtotal of 10, taxes of
                    ' 1.9 and a total of 11.9.
                    NewDocumentLine.DCL_SUBTOTAL = Item.ITM_PRICESELL * Item.ITM_STOCK
                    NewDocumentLine.DCL_DISCOUNT = 0
                    NewDocumentLine.DCL_TAXBASE = NewDocumentLine.DCL_SUBTOTAL
                    NewDocumentLine.DCL_TAXES = NewDocumentLine.DCL_SUBTOTAL * Item.ITM_TAXCAT_RATE
                    NewDocumentLine.DCL_TOTAL = NewDocumentLine.DCL_TAXBASE + NewDocumentLine.DCL_TAXES
                    Document.TDCT_DOCUMENTS.TDCT_DOCUMENT_LINES.Add(NewDocumentLine)

                End If

            Next

            ' Runs once after all picks are merged, so the grid and the totals update in one pass;
            ' a Cancel result leaves the order unchanged.
            DataGridRefresh()

        End If

    End Sub

    Private Sub MIAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIAdd.Click
        AddDocumentLine()
    End Sub


    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F6, Shift or Ctrl with C, or Shift with 6 on the top row or the keypad applies the
        ' default customer. F5, Shift or Ctrl with A, or Shift with 5 opens item picking.
        If (e.KeyCode = Keys.F6) Or (e.Shift And e.KeyValue = Keys.C) Or (e.Control And e.KeyValue = Keys.C) Or (e.Shift And e.KeyValue = Keys.NumPad6) Or (e.Shift And e.KeyValue = Keys.D6) Then
            FindDefaultCustomerAction()
        ElseIf (e.KeyCode = Keys.F5) Or (e.Shift And e.KeyValue = Keys.A) Or (e.Control And e.KeyValue = Keys.A) Or (e.Shift And e.KeyValue = Keys.NumPad5) Or (e.Shift And e.KeyValue = Keys.D5) Then
            AddDocumentLine()
        End If
    End Sub

    Private Sub BtnSelectCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelectCustomer.Click
        FindCustomerAction()
    End Sub

    Private Sub LlbAddItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LlbAddItem.Click
        AddDocumentLine()
    End Sub

End Class
