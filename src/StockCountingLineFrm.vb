''' <summary>
''' Records one counted quantity for one line of a stock counting, where the count number (1 or 2)
''' and the counting come from Initialize, which must run first because Clear reads StockCounting.
''' When the counting has STC_STORAGEBIN_CONTROL "Y", the user enters a storage bin first, and only
''' then are the item search controls shown. Find or the item picker fetches the line through
''' RESTClient.GetStockCountingLine into the shared Line field. TxtCount previews the typed
''' quantity, and save validates the bin, Line and the quantity before posting it with
''' SetCountingQtyCount. After a successful post, Clear resets the form for the next item.
''' </summary>
Public Class StockCountingLineFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A single client instance is created with the form and used for both the line lookup and the
    ''' quantity post.
    ''' </summary>
    Private RESTClient As New RESTClient

    Private StockCounting As TSTK_STOCK_COUNTING
    ''' <summary>
    ''' Holds the line found by Find. Clear sets it back to Nothing, and save refuses to post while
    ''' it is Nothing.
    ''' </summary>
    Private Line As TSTK_STOCK_COUNTING_LINES
    ''' <summary>
    ''' The count number. Find reads SCL_QTY_COUNT1 or SCL_QTY_COUNT2 from it, and save sends it
    ''' with the quantity.
    ''' </summary>
    Private Count As Integer
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        Text = My.Resources.MobileLang.AppName
    End Sub
#End Region

#Region "    INITS    "
    ''' <summary>
    ''' The counting and the count are stored before Clear because Clear reads StockCounting. The
    ''' bin is emptied first so that Clear's visibility test sees no bin and hides the search
    ''' controls when bins are controlled.
    ''' </summary>
    Public Sub Initialize(ByVal StockCounting As TSTK_STOCK_COUNTING, ByVal Count As Integer)
        Authorize()

        Me.StockCounting = StockCounting
        Me.Count = Count

        TxtStorageBin.Text = String.Empty

        Clear()
        If StockCounting.STC_STORAGEBIN_CONTROL = "Y" Then
            TxtStorageBin.ReadOnly = False
        Else
            TxtStorageBin.ReadOnly = True
        End If
        TxtStorageBin.Focus()

    End Sub
    Public Sub Authorize()


    End Sub
    Private Sub StockCountingLineFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Empties the item fields and drops Line. It shows the search controls only if a bin is
    ''' entered or the counting does not control bins.
    ''' </summary>
    Private Sub Clear()
        TxtCriteria.Text = String.Empty
        TxtDescription.Text = String.Empty
        ' The storage bin is kept between items unless STC_STORAGEBIN_CONTROL_ARI is "Y". The
        ' search controls below need the bin text when the counting controls bins, so they are
        ' set after this step.
        If StockCounting.STC_STORAGEBIN_CONTROL_ARI = "Y" Then
            TxtStorageBin.Text = String.Empty
        End If
        TxtHU.Text = String.Empty
        TxtPrice.Text = String.Empty
        TxtBalance.Text = String.Empty
        TxtCount.Text = String.Empty
        LblCount.Text = String.Empty
        Line = Nothing

        ' Example: with control "Y" and an empty bin, both sides are False and the controls hide.
        ' With control "N", they show whatever the bin holds.
        LblCriteria.Visible = Not String.IsNullOrEmpty(TxtStorageBin.Text) Or StockCounting.STC_STORAGEBIN_CONTROL <> "Y"
        TxtCriteria.Visible = Not String.IsNullOrEmpty(TxtStorageBin.Text) Or StockCounting.STC_STORAGEBIN_CONTROL <> "Y"
        BtnFindAndSelectItem.Visible = Not String.IsNullOrEmpty(TxtStorageBin.Text) Or StockCounting.STC_STORAGEBIN_CONTROL <> "Y"

        ' Line was just set to Nothing, so the item tabs are always hidden after Clear.
        TabControlItem.Visible = Not (Line Is Nothing)

    End Sub
#End Region

    Private Sub BackForm_Action()
        _StockCountingFrm.Show()
        Hide()
    End Sub

    Private Sub MitBackForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitBackForm.Click
        BackForm_Action()
    End Sub

    Private Sub TxtCriteria_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCriteria.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Find()
        Else


        End If
    End Sub

    ''' <summary>
    ''' The criteria text is copied before Clear, because Clear empties TxtCriteria.
    ''' </summary>
    Private Sub Find()
        Try
            If TxtCriteria.Text.Trim = "" Then Exit Sub

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim CriteriaTmp As String
            CriteriaTmp = TxtCriteria.Text
            Clear()
            Line = RESTClient.GetStockCountingLine(StockCounting.STC_ID, CriteriaTmp)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            If Not Line Is Nothing Then

                TxtDescription.Text = Line.SCL_ITEM_CODE & vbCrLf & Line.SCL_ITEM_REFERENCE & vbCrLf & _
                Line.SCL_ITEM_NAME
                TxtPrice.Text = Line.SCL_ITEM_PRICE

                ' A stored quantity of zero, or a count other than 1 or 2, leaves the balance box
                ' empty.
                If Count = 1 Then
                    If Line.SCL_QTY_COUNT1 <> 0 Then
                        TxtBalance.Text = Line.SCL_QTY_COUNT1
                    End If
                ElseIf Count = 2 Then
                    If Line.SCL_QTY_COUNT2 <> 0 Then
                        TxtBalance.Text = Line.SCL_QTY_COUNT2
                    End If
                End If
                ' When bins are controlled and none is entered, focus goes to the bin instead of
                ' the quantity. Exit Sub skips the tab visibility update, so the tabs stay hidden
                ' here.
                If StockCounting.STC_STORAGEBIN_CONTROL = "Y" And String.IsNullOrEmpty(TxtStorageBin.Text) Then
                    TxtStorageBin.Focus()
                    Exit Sub
                End If
                TxtCount.Focus()
            End If

            TabControlItem.Visible = Not (Line Is Nothing)

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub MitSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitSave.Click
        save()
    End Sub

    ''' <summary>
    ''' Keys other than Enter give a live preview in LblCount. The preview is blank whenever the
    ''' quantity would fail save's range check.
    ''' </summary>
    Private Sub TxtCount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCount.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            save()
        Else
            Try
                LblCount.Text = String.Empty
                Dim QTY As Decimal
                QTY = GetCantidad()

                If QTY <= 0 Or QTY > 999999 Then
                    LblCount.Text = String.Empty
                    Exit Sub
                End If
                LblCount.Text = QTY
            Catch ex As Exception
                LblCount.Text = String.Empty
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Commas become dots and the text is parsed with en-US rules. For example, "2,5" gives 2.5,
    ''' while "1.234,5" becomes "1.234.5", fails to parse and returns 0. Because 0 fails every range
    ''' check, bad input is rejected rather than thrown.
    ''' </summary>
    Private Function GetCantidad() As Decimal

        Try
            Dim txt As String = TxtCount.Text.Trim.Replace(",", ".")
            Dim nfi As System.Globalization.NumberFormatInfo = _
                  New System.Globalization.CultureInfo("en-US", False). _
                  NumberFormat
            Return Decimal.Parse(txt, nfi)
        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' The checks run in order: bin required when controlled, then a found line, then a quantity in
    ''' (0, 999999]. The first failing check shows an alert and stops.
    ''' </summary>
    Private Sub save()
        Try

            If StockCounting.STC_STORAGEBIN_CONTROL = "Y" And String.IsNullOrEmpty(TxtStorageBin.Text) Then
                System.Windows.Forms.MessageBox.Show("Ingrese la ubicacion", "Alerta")
                Exit Sub
            End If

            If Line Is Nothing Then
                System.Windows.Forms.MessageBox.Show("Consulte el codigo", "Alerta")
                Exit Sub
            End If

            Dim cantidad As Decimal
            Try
                cantidad = GetCantidad()

                If cantidad <= 0 Or cantidad > 999999 Then
                    System.Windows.Forms.MessageBox.Show("Cantidad no permitida [" & cantidad & "]!", "Alerta")
                    Exit Sub
                End If

            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show("Cantidad no permitida!", "Alerta")
                Exit Sub
            End Try

            If Not Line Is Nothing And TxtCount.Text.Trim <> "" Then

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' Sends the trimmed bin and handling unit together with the count number and the
                ' validated quantity.
                RESTClient.SetCountingQtyCount(_Definitions.Ctx.OrganizationId, Line.SCL_ID, TxtStorageBin.Text.Trim, TxtHU.Text.Trim, Count, cantidad, _Definitions.Ctx.UserName)

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                ' The form is cleared only after the post succeeds. A failure reaches the catch
                ' and keeps the entered data on screen.
                Clear()
                TxtCriteria.Focus()
                System.Windows.Forms.MessageBox.Show("Conteo registrado correctamente", "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)

            End If
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            System.Windows.Forms.MessageBox.Show(ex.Message)

        End Try

    End Sub


    ''' <summary>
    ''' Opens the stock picker modally. On OK, the chosen item's code is placed in the criteria box
    ''' and searched exactly as if it were typed.
    ''' </summary>
    Private Sub BtnFindAndSelectItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFindAndSelectItem.Click

        Dim stockCurrent As StockCurrentFrm = New StockCurrentFrm
        stockCurrent.Initialize()

        stockCurrent.MITSelect.Enabled = True
        If (stockCurrent.ShowDialog() = DialogResult.OK) Then
            Dim RowSelected As VMTN_ITEMS_VO2 = stockCurrent.CurrentRow

            TxtCriteria.Text = RowSelected.ITM_CODE
            TxtCriteria.Focus()
            Find()

        End If
        ' The dialog is disposed on every path, whether OK or cancelled.
        stockCurrent.Dispose()
    End Sub

    ''' <summary>
    ''' Enter in a non-empty bin box shows the search controls and moves focus to the criteria.
    ''' </summary>
    Private Sub TxtStorageBin_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtStorageBin.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If Not String.IsNullOrEmpty(TxtStorageBin.Text) Then
                LblCriteria.Visible = Not String.IsNullOrEmpty(TxtStorageBin.Text)
                TxtCriteria.Visible = Not String.IsNullOrEmpty(TxtStorageBin.Text)
                BtnFindAndSelectItem.Visible = Not String.IsNullOrEmpty(TxtStorageBin.Text)
                TxtCriteria.Focus()
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' The bin is emptied before Clear, so Clear hides the search controls again when bins are
    ''' controlled.
    ''' </summary>
    Private Sub BtnStoragebinClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStoragebinClear.Click
        TxtStorageBin.Text = String.Empty
        Clear()
        TxtStorageBin.Focus()
    End Sub

    ''' <summary>
    ''' Tab 0 focuses the quantity box, and tab 1 focuses the handling unit box.
    ''' </summary>
    Private Sub TabControlItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlItem.SelectedIndexChanged
        Select Case TabControlItem.SelectedIndex
            Case 0
                TxtCount.Focus()
            Case 1
                TxtHU.Focus()
        End Select

    End Sub
End Class
