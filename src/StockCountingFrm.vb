''' <summary>
''' Shows the stock countings assigned to the current user in ListView1. Each row keeps its
''' TSTK_STOCK_COUNTING record in Tag, and the selected row is opened in the shared
''' StockCountingLineFrm as count 1 or count 2. When the MitCount menu pops up, it enables only the
''' count items that match the user's counter slots on that row. Initialize fills the list from the
''' REST service, and the back item returns to the inventory menu by hiding this form rather than
''' closing it.
''' </summary>
Public Class StockCountingFrm

    Dim ServiceApp As New RESTClient
    ''' <summary>
    ''' Set on each menu popup: 1 or 2 when the user holds only that counter slot, -1 when the user
    ''' holds both slots or neither.
    ''' </summary>
    Private Count As Integer

    Sub New()
        InitializeComponent()
        Me.Text = My.Resources.MobileLang.AppName
    End Sub

    Public Sub Initialize()
        Try
            'Inicializa el formulario
            Authorize()
            ' The wait cursor is reset on both the success path and the error path, so a failed
            ' service call doesn't leave it showing.
            Cursor.Current = Cursors.WaitCursor
            ListView1.Items.Clear()
            Dim ItmX As ListViewItem

            ' Adds one row per record, with sub-items in column order: name, progress, remarks.
            For Each item As TSTK_STOCK_COUNTING In ServiceApp.GetStockCountingByUser(_Definitions.Ctx.UserId)
                ItmX = New ListViewItem
                ItmX.ImageIndex = 0
                ItmX.Text = item.STC_DOCUMENT_NUMBER
                ItmX.SubItems.Add(item.SCT_NAME)
                ItmX.SubItems.Add(CStr(item.STC_PROGRESS))
                ItmX.SubItems.Add(item.STC_REMARKS)
                ' Keeping the record here lets GetCurrentRow return it without another service
                ' call.
                ItmX.Tag = item
                ListView1.Items.Add(ItmX)
            Next
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Sub Authorize()

    End Sub

    Private Sub StockCountingFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BackForm_Action()
        ' Reuses the shared menu form instance, and this form is only hidden, so Initialize can
        ' refill it later.
        _Definitions._frmInventoryMenu.Show()
        Me.Hide()
    End Sub

    Private Sub MitBackForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitBackForm.Click
        Call BackForm_Action()
    End Sub

    ''' <summary>
    ''' Returns the record of the first selected row. It returns Nothing when no row is selected, or
    ''' after showing a message on error.
    ''' </summary>
    Private Function GetCurrentRow() As TSTK_STOCK_COUNTING
        Try
            If ListView1.SelectedIndices.Count > 0 Then
                Dim itm As ListViewItem = ListView1.Items(ListView1.SelectedIndices(0))
                Return itm.Tag
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return Nothing
        End Try
    End Function

    Private Sub MitCount1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitCount1.Click
        Try
            If GetCurrentRow() Is Nothing Then Exit Sub
            ' The line form is created once and reused. It is shown and refreshed before
            ' Initialize, so it is visible while loading.
            If _Definitions._StockCountingLineFrm Is Nothing Then _Definitions._StockCountingLineFrm = New StockCountingLineFrm
            _Definitions._StockCountingLineFrm.Show()
            _Definitions._StockCountingLineFrm.Refresh()
            _Definitions._StockCountingLineFrm.Initialize(GetCurrentRow(), 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub MitCount2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitCount2.Click
        Try
            If GetCurrentRow() Is Nothing Then Exit Sub
            If _Definitions._StockCountingLineFrm Is Nothing Then _Definitions._StockCountingLineFrm = New StockCountingLineFrm
            _Definitions._StockCountingLineFrm.Show()
            _Definitions._StockCountingLineFrm.Refresh()
            ' Same as the count 1 handler, but passes 2 as the count number.
            _Definitions._StockCountingLineFrm.Initialize(GetCurrentRow(), 2)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub MitCount_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitCount.Popup
        Try
            Dim CurrentRow As TSTK_STOCK_COUNTING = GetCurrentRow()

            ' With no selection, the menu items keep whatever state the previous popup left.
            If CurrentRow Is Nothing Then Exit Sub
            Count = -1
            MitCount1.Enabled = False
            MitCount2.Enabled = False
            ' If counter 1 and counter 2 are both the user, both items are enabled and Count stays
            ' -1. If only counter 1 matches, Count becomes 1. If neither matches, both items stay
            ' disabled.
            If CurrentRow.STC_COUNTER1_ID = _Definitions.Ctx.UserId And CurrentRow.STC_COUNTER1_ID = CurrentRow.STC_COUNTER2_ID Then
                MitCount1.Enabled = True
                MitCount2.Enabled = True
            ElseIf CurrentRow.STC_COUNTER1_ID = _Definitions.Ctx.UserId Then
                Count = 1
                MitCount1.Enabled = True
            ElseIf CurrentRow.STC_COUNTER2_ID = _Definitions.Ctx.UserId Then
                Count = 2
                MitCount2.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

End Class
