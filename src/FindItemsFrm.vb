' Searches items by a typed criterion through RESTClient, shows the hits in DataGrid1, and builds
' a selection list in dst that DataGrid2 displays. Find runs on Enter or a click on the search
' image, and a search with exactly one hit goes straight to AddAction. AddAction asks for a
' quantity, checks it against stock minus units already chosen, and hands the row to AddProduct,
' which merges it into dst by ITM_ID. dst stays Nothing until Initialize runs, so Initialize must
' be called before any add. On selected rows ITM_STOCK holds the chosen quantity, not stock.
#Region "Imports statements"

Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Collections.Generic

#End Region

Public Class FindItemsFrm

#Region "Attributes"

    Private RESTClient As New RESTClient
    ''' <summary>
    ''' Selected items, one per ITM_ID, with ITM_STOCK holding the units chosen; DataGrid2 shows an
    ''' array copy that is rebound after every change.
    ''' </summary>
    Private dst As List(Of VMTN_ITEMS_VO2)

#End Region

#Region "Constructors"

    Public Sub New()

        InitializeComponent()

        Me.Text = My.Resources.MobileLang.AppName
    End Sub

#End Region

#Region "Public methods"

    Public Sub Initialize()

        Me.TxtCriteria.Text = String.Empty
        Me.MitSelect.Enabled = False

        AddCustomDataTableStyle1()
        AddCustomDataTableStyle2()

        ' Binding arrays rather than lists matches the "VMTN_ITEMS_VO2[]" mapping name of the
        ' table styles, and GetDataGrid1CurrentRow reads DataSource back as an array.
        Me.DataGrid1.DataSource = (New List(Of VMTN_ITEMS_VO2)).ToArray
        dst = New List(Of VMTN_ITEMS_VO2)
        Me.DataGrid2.DataSource = dst.ToArray

        Me.LblSummary.Text = String.Empty
        Me.TxtCriteria.Focus()
    End Sub

    Private Sub AddCustomDataTableStyle1()

        Dim ts As New DataGridTableStyle
        ' The mapping name matches the array type bound as DataSource, which is why every binding
        ' in this form calls ToArray.
        ts.MappingName = "VMTN_ITEMS_VO2[]"

        ts.GridColumnStyles.Add(Util.TSColumn(DataGrid1, "Code", "ITM_REFERENCE2", 15, Nothing))
        ts.GridColumnStyles.Add(Util.TSColumn(DataGrid1, "Name", "ITM_NAME", 50, Nothing))
        ts.GridColumnStyles.Add(Util.TSColumn(DataGrid1, "Units", "ITM_STOCK", 8, Nothing))
        ts.GridColumnStyles.Add(Util.TSColumn(DataGrid1, "Price", "ITM_PRICESELL", 25, Nothing))

        Me.DataGrid1.TableStyles.Clear()
        Me.DataGrid1.TableStyles.Add(ts)
    End Sub

    Private Sub AddCustomDataTableStyle2()

        Dim ts As New DataGridTableStyle
        ts.MappingName = "VMTN_ITEMS_VO2[]"

        ts.GridColumnStyles.Add(Util.TSColumn(DataGrid2, "Code", "ITM_REFERENCE2", 15, Nothing))
        ts.GridColumnStyles.Add(Util.TSColumn(DataGrid2, "Name", "ITM_NAME", 50, Nothing))
        ts.GridColumnStyles.Add(Util.TSColumn(DataGrid2, "Units", "ITM_STOCK", 8, Nothing))
        ts.GridColumnStyles.Add(Util.TSColumn(DataGrid2, "Price", "ITM_PRICESELL", 25, Nothing))

        Me.DataGrid2.TableStyles.Clear()
        Me.DataGrid2.TableStyles.Add(ts)
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Enter Then
            Find()
        Else
            ' nothing
        End If
    End Sub

    Private Sub Find()

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim Results As List(Of VMTN_ITEMS_VO2) = RESTClient.GetItemsByCriteria(TxtCriteria.Text)
            System.Windows.Forms.Cursor.Current = Cursors.Default

            ' New results replace whatever DataGrid1 showed before.
            Me.DataGrid1.DataSource = Results.ToArray
            Me.BtnAdd.Enabled = Results.Count > 0

            ' A single hit is added without a click, using the current row of the freshly bound
            ' grid.
            If (Results.Count = 1) Then AddAction()

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.BtnAdd.Enabled = False

            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally
            ' The criterion is cleared whether the search works or fails, ready for the next
            ' entry.
            Me.TxtCriteria.Text = ""
            Me.TxtCriteria.Focus()
        End Try
    End Sub

    Public Function GetDataGrid1CurrentRow() As VMTN_ITEMS_VO2
        Dim rows As VMTN_ITEMS_VO2()
        rows = DataGrid1.DataSource

        ' Gives Nothing when the grid is empty or has no current row.
        If (rows.Length > 0) And DataGrid1.CurrentCell.RowNumber >= 0 Then

            Return rows(DataGrid1.CurrentCell.RowNumber)

        Else

            Return Nothing

        End If
    End Function

#End Region

#Region "Private methods"

    Private Sub MitBackForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MitBackForm.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub MitSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MitSelect.Click
        SelectAction()
    End Sub

    Private Sub SelectAction()

        ' Setting DialogResult on a modal form closes it; OK tells the caller to read
        ' GetDataGrid2Rows.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub PbxSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PbxSearch.Click
        Find()
    End Sub

    Private Sub AddAction()

        Try

            Dim Entity As VMTN_ITEMS_VO2 = GetDataGrid1CurrentRow()

            If Entity IsNot Nothing Then

                ' A zero-stock item is refused before any prompt, and its message goes to the
                ' outer Catch.
                If Entity.ITM_STOCK = 0 Then Throw New Exception("El producto no tiene Stock disponible")

                Dim InputBox As New FrmInputBox(Entity.ITM_CODE, Entity.ITM_NAME + ControlChars.Lf + ControlChars.Lf + " - Ingrese la cantidad.", 1)

                ' Each invalid entry is shown by the inner Catch and the prompt repeats, until a
                ' valid quantity or Cancel.
                While True
                    Try
                        Dim NumberStr As String = InputBox.ShowDialog

                        If InputBox.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        ElseIf NumberStr = Nothing Then
                            Throw New Exception("Cantidad no valida")
                        End If

                        Dim numberInt As Integer = Integer.Parse(NumberStr)
                        If numberInt <= 0 Then Throw New Exception("Cantidad no valida")

                        ' Counts units already chosen. With stock 10 and 4 already added, a
                        ' request of 7 gives 11 > 10 and is refused; a request of 6 gives 10 and
                        ' passes.
                        If Entity.ITM_STOCK < (numberInt + GetProductCountAdded(Entity.ITM_ID)) Then
                            Throw New Exception(String.Format("El stock disponible ({0}) es menor a las unidades solicitadas ({1})", Entity.ITM_STOCK, numberInt + GetProductCountAdded(Entity.ITM_ID)))
                        Else

                            ' The search row is reused as the selection row, so its stock is
                            ' overwritten with the requested quantity.
                            Entity.ITM_STOCK = numberInt
                            Exit While

                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    End Try
                End While

                AddProduct(Entity)

            Else
                ' view was not selected
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.TxtCriteria.Text = ""
            Me.TxtCriteria.Focus()
        End Try
    End Sub

    Private Sub RefreshCountRecords()

        ' Nothing for a Decimal starts the total at 0.
        Dim TotalProducts As Decimal = Nothing

        For Each Entity As VMTN_ITEMS_VO2 In dst
            TotalProducts = TotalProducts + Entity.ITM_STOCK
        Next

        Me.LblSummary.Text = CStr(TotalProducts) + " Productos"

        ' Select is enabled only once some units have been chosen.
        Me.MitSelect.Enabled = TotalProducts > 0

    End Sub

    Private Sub AddProduct(ByVal Item As VMTN_ITEMS_VO2)

        Dim Found As Boolean = False

        For Each Entity As VMTN_ITEMS_VO2 In dst

            ' A row already in dst gets the new units added to its quantity, so each ITM_ID
            ' appears once.
            If Entity.ITM_ID = Item.ITM_ID Then

                Entity.ITM_STOCK = Entity.ITM_STOCK + Item.ITM_STOCK
                Found = True

            End If

        Next

        If Not Found Then

            dst.Add(Item)

        End If

        ' The search grid is emptied after each add, so the next item needs a new search.
        Me.DataGrid1.DataSource = (New List(Of VMTN_ITEMS_VO2)).ToArray
        Me.DataGrid2.DataSource = dst.ToArray

        RefreshCountRecords()

    End Sub

    Private Function GetProductCountAdded(ByVal Id As Long) As Decimal

        ' DataGrid2 is rebound from dst after each change, so its array and dst hold the same
        ' rows.
        Dim ds As VMTN_ITEMS_VO2() = Me.DataGrid2.DataSource
        Dim Units As Decimal = Nothing

        For Each Entity As VMTN_ITEMS_VO2 In ds
            If Entity.ITM_ID = Id Then Units = Units + Entity.ITM_STOCK
        Next

        Return Units

    End Function

    Public Function GetDataGrid2Rows() As List(Of VMTN_ITEMS_VO2)

        ' Returns the live list, so the caller sees the same objects the form edits.
        Return dst
    End Function

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        AddAction()
    End Sub

#End Region

End Class
