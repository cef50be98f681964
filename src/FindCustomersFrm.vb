''' <summary>
''' A customer lookup dialog. Initialize clears the criteria and binds an empty ListItemDto array so
''' the grid's table style applies. Find queries RESTClient with the typed text and rebinds the
''' grid. Selecting (Shift+Enter or the Select item) sets DialogResult to OK only when a current row
''' exists, and callers can read that row through the public DataGridGetCurrentRow.
''' </summary>
Public Class FindCustomersFrm
    Inherits System.Windows.Forms.Form
    Dim RESTClient As New RESTClient

    Public Sub New()
        InitializeComponent()
        Me.Text = My.Resources.MobileLang.AppName
    End Sub

    Public Sub Initialize()
        Me.TxtCriteria.Text = String.Empty
        MitSelect.Enabled = False


        AddCustomDataTableStyle()
        ' Binding an empty array rather than Nothing keeps the cast in DataGridGetCurrentRow valid
        ' before any search.
        DataGrid1.DataSource = (New List(Of ListItemDto)).ToArray
        LblRecordsCount.Text = String.Empty

        TxtCriteria.Focus()

    End Sub

    Private Sub AddCustomDataTableStyle()
        Dim ts As New DataGridTableStyle()
        ' Matches the type name of a ListItemDto array, so the style applies only while the grid
        ' is bound to such an array.
        ts.MappingName = "ListItemDto[]"

        ts.GridColumnStyles.Add(Util.TSColumn(DataGrid1, "Name", "Value", 100, Nothing))

        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(ts)
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Shift+Enter confirms the current row, while Enter alone runs a search.
        If (e.KeyCode = Keys.Enter And e.Shift = True) Then
            If Not DataGridGetCurrentRow() Is Nothing Then Me.DialogResult = Windows.Forms.DialogResult.OK
        ElseIf e.KeyCode = Keys.Enter Then
            Find()
        Else

        End If
    End Sub

    Private Sub Find()
        Try
            Dim customeritems As List(Of ListItemDto)
            Try
                Cursor.Current = Cursors.WaitCursor
                customeritems = RESTClient.GetCustomerListItems(TxtCriteria.Text)
                Cursor.Current = Cursors.Default

                DataGrid1.DataSource = customeritems.ToArray
                ' A search with zero results leaves Select disabled.
                MitSelect.Enabled = customeritems.Count > 0
                LblRecordsCount.Text = customeritems.Count.ToString & " Registros"
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                MessageBox.Show(ex.Message)
            End Try
        Finally
            ' Runs after both success and failure, so the criteria box is always empty and ready
            ' for the next search.
            TxtCriteria.Text = ""
            TxtCriteria.Focus()
        End Try
    End Sub

    Public Function DataGridGetCurrentRow() As ListItemDto
        Dim Rows As ListItemDto() = CType(Me.DataGrid1.DataSource, ListItemDto())
        ' Both conditions are evaluated because And does not short-circuit. The length check keeps
        ' an empty result from being indexed.
        If Rows.Length > 0 And Me.DataGrid1.CurrentCell.RowNumber >= 0 Then
            Return Rows(Me.DataGrid1.CurrentCell.RowNumber)
        Else
            Return Nothing
        End If
    End Function

    Private Sub MitBackForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitBackForm.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub MitSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitSelect.Click
        If Not DataGridGetCurrentRow() Is Nothing Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub PbxSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PbxSearch.Click
        Find()
    End Sub
End Class
