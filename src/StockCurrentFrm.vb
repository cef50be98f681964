''' <summary>
''' A search-and-pick form for stock items. Initialize resets the fields and installs the grid
''' column style. Pressing Enter in the criteria box runs Find, which asks RESTClient for matching
''' items and binds them to the grid as an array. Moving to the detail tab, or getting exactly one
''' hit, fills the read-only text boxes from the current grid row. The select menu item stores that
''' row in CurrentRow and closes the form with DialogResult OK for the caller to read.
''' </summary>
Public Class StockCurrentFrm
    Inherits System.Windows.Forms.Form

    Private RESTClient As New RESTClient

    ''' <summary>
    ''' Nothing means no search result is loaded, and the tab-change and select handlers do nothing
    ''' while it is Nothing. Clear resets it before every search.
    ''' </summary>
    Private StockCurrent As List(Of VMTN_ITEMS_VO2)

    ''' <summary>
    ''' Set only by the select handler, just before the form closes with OK.
    ''' </summary>
    Public CurrentRow As VMTN_ITEMS_VO2

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Text = My.Resources.MobileLang.AppName
    End Sub

    Public Sub Initialize()

        Try

            Authorize()

            Clear()

            AddCustomDataTableStyle()

            ' An empty array, not Nothing, keeps the data source castable to VMTN_ITEMS_VO2() in
            ' DataGridGetCurrentRow. Its type name also matches the table style mapping.
            DataGrid1.DataSource = New List(Of VMTN_ITEMS_VO2)().ToArray

            'Focus
            TxtCriteria.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Public Sub Authorize()
    End Sub

    Private Sub StockCurrentFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Clear()

        Me.StockCurrent = Nothing

        'DataGrid
        Me.TctData.Visible = False

        'Inputs
        TxtCriteria.Text = String.Empty

        'Texts
        TxtCode.Text = String.Empty
        TxtReference.Text = String.Empty
        TxtName.Text = String.Empty
        TxtCategory.Text = String.Empty
        TxtStock.Text = String.Empty
        TxtPrice.Text = String.Empty
        TxtUdm.Text = String.Empty

        'DataGrid
        LblRecordsCount.Text = String.Empty
        DataGrid1.DataSource = New List(Of VMTN_ITEMS_VO2)().ToArray

    End Sub

    Private Sub BackForm_Action()

        Clear()

        Close()

    End Sub

    Private Sub MitBackForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitBackForm.Click

        BackForm_Action()

    End Sub

    Private Sub TxtCriteria_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCriteria.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                Find()
            Case Else

        End Select

    End Sub

    Private Sub AddCustomDataTableStyle()

        Dim ts1 As New DataGridTableStyle
        ' Must equal the type name of the bound array, which is why every data source is converted
        ' with ToArray. Otherwise the grid would ignore these two columns.
        ts1.MappingName = "VMTN_ITEMS_VO2[]"

        'Colocar las columnas

        ts1.GridColumnStyles.Add(Util.TSColumn(DataGrid1, "Descripcion", "ITM_NAME", 72, Nothing))
        ts1.GridColumnStyles.Add(Util.TSColumn(DataGrid1, "Cant.", "ITM_STOCK", 28, "N2"))

        Me.DataGrid1.TableStyles.Clear()

        Me.DataGrid1.TableStyles.Add(ts1)

    End Sub

    Private Sub Find()

        Try

            Dim Criteria As String = TxtCriteria.Text.Trim()

            ' A blank or whitespace-only criteria returns without clearing, so the previous
            ' results stay on screen.
            If Criteria = "" Then
                Return
            End If

            Cursor.Current = Cursors.WaitCursor

            'Clear
            Clear()

            ' Clear already ran, so if this call throws, the catch leaves an empty grid and
            ' StockCurrent stays Nothing.
            StockCurrent = RESTClient.GetItemsByCriteria(Criteria)

            Cursor.Current = Cursors.Default

            'Process the result
            If Not (StockCurrent Is Nothing) Then

                DataGrid1.DataSource = StockCurrent.ToArray()

                LblRecordsCount.Text = StockCurrent.Count.ToString() + " Registros"

                ' With zero rows the tabs stay hidden, because Clear hid them. One row opens the
                ' detail tab directly. Several rows show the list tab.
                Select Case StockCurrent.Count
                    Case 0
                        Return
                    Case 1
                        ' Filled explicitly because the detail tab is still hidden and the grid's
                        ' current cell may not be set yet.
                        InitializeForm(StockCurrent(0))
                        TctData.SelectedIndex = 1
                        TctData.Visible = True
                    Case Else
                        TctData.SelectedIndex = 0
                        TctData.Visible = True
                End Select

                'Focus
                TxtCriteria.Focus()

            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub InitializeForm(ByVal o As VMTN_ITEMS_VO2)

        Try

            If o Is Nothing Then
                Exit Sub
            End If

            TxtCode.Text = o.ITM_CODE
            TxtReference.Text = o.ITM_REFERENCE2
            TxtName.Text = o.ITM_NAME
            TxtStock.Text = o.ITM_STOCK.ToString("N2")
            TxtCategory.Text = o.ITC_NAME

            Dim PriceWithTax As Decimal = o.ITM_PRICESELL

            ' The rate is applied as a fraction. For example, a price of 100 with a rate of 0.19
            ' shows 119. A zero or negative rate leaves the price as it is.
            If o.ITM_TAXCAT_RATE > 0 Then
                PriceWithTax = PriceWithTax + (PriceWithTax * o.ITM_TAXCAT_RATE)
            End If

            TxtPrice.Text = PriceWithTax.ToString("C")
            TxtUdm.Text = o.ITM_UOM_NAME

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub TxtControls_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TxtStock.GotFocus, TxtPrice.GotFocus, TxtName.GotFocus, TxtReference.GotFocus, TxtCategory.GotFocus, _
        TxtUdm.GotFocus
        ' The detail boxes are display only, so focus is sent back to the criteria box, ready for
        ' the next Enter.
        TxtCriteria.Focus()
    End Sub

    Private Sub TctData_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TctData.SelectedIndexChanged

        If Not (Me.StockCurrent Is Nothing) Then
            Select Case TctData.SelectedIndex
                Case 0
                    'List Case
                Case 1
                    'Form Case
                    InitializeForm(DataGridGetCurrentRow())
            End Select

            'Focus
            TxtCriteria.Focus()

        End If

    End Sub

    Public Function DataGridGetCurrentRow() As VMTN_ITEMS_VO2

        Dim DataSource As VMTN_ITEMS_VO2() = CType(DataGrid1.DataSource, VMTN_ITEMS_VO2())

        ' Returns the item behind the grid's current cell, or Nothing when the bound array is
        ' empty.
        If DataSource.Length > 0 And DataGrid1.CurrentCell.RowNumber >= 0 Then
            Return DataSource(DataGrid1.CurrentCell.RowNumber)
        End If

        Return Nothing

    End Function

    Private Sub MITSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MITSelect.Click

        ' Without a search result the select item does nothing, so the form stays open and
        ' CurrentRow keeps its old value.
        If Not (Me.StockCurrent Is Nothing) Then
            Me.CurrentRow = DataGridGetCurrentRow()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            'Close Form
            Me.Close()
        End If

    End Sub

End Class
