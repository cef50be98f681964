''' <summary>
''' Exercises the stock counting screens end to end. Each test runs inside Harness.Run, sets a fresh
''' Ctx as the logged-in user, opens a form the way the program does, plays keys and menu clicks,
''' and checks lists, enabled menus, message box texts and values read back. The expected documents,
''' codes and quantities come from the server's seed data. Counts saved here stay in the server's
''' memory for the rest of the run.
''' </summary>
Public Class CountingTests

    Private Shared Function Countings(ByVal userId As Long) As StockCountingFrm
        ' A new Ctx drops any user left by an earlier test; the form is shown before Initialize
        ' fills it.
        Ctx = New Context()
        Ctx.UserId = userId
        Ctx.UserName = "user" & userId
        Dim form As New StockCountingFrm()
        form.Show()
        form.Initialize()
        Return form
    End Function

    ''' <summary>
    ''' Selects the row of the counting and opens the menu "Conteo", returning which counts it
    ''' offers.
    ''' </summary>
    Private Shared Function Offered(ByVal form As StockCountingFrm, ByVal document As String) As Boolean()
        For Each row As ListViewItem In form.ListView1.Items
            row.Selected = (row.Text = document)
        Next
        ' The enabled state of the count items is read after invoking the protected OnPopup
        ' through reflection, so it is what a user opening the menu would see.
        GetType(MenuItem).GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.MitCount, New Object() {EventArgs.Empty})
        Return {form.MitCount1.Enabled, form.MitCount2.Enabled}
    End Function

    <Fact>
    Public Sub CounterSeesItsCountingsAndOnlyItsCounts()
        Run(Sub()
                Dim form As StockCountingFrm = Countings(2)
                ' User 2 sees only CNT-0001 and may give only its second count. User 1 sees both
                ' countings: only count 1 on CNT-0001, and both counts on CNT-0002.
                Assert.Equal({"CNT-0001"}, form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                Assert.Equal({False, True}, Offered(form, "CNT-0001"))
                form.Close()

                form = Countings(1)
                Assert.Equal(2, form.ListView1.Items.Count)
                Assert.Equal({True, False}, Offered(form, "CNT-0001"))
                Assert.Equal({True, True}, Offered(form, "CNT-0002"))
                form.Close()
            End Sub)
    End Sub

    Private Shared Function LineForm(ByVal id As Long, ByVal count As Integer) As StockCountingLineFrm
        Ctx = New Context()
        Ctx.UserId = 1
        Ctx.UserName = "ana"
        ' The counting comes through RESTClient, as in the program, and is picked by STC_ID.
        Dim counting As TSTK_STOCK_COUNTING = New RESTClient().GetStockCountingByUser(1).First(Function(c) c.STC_ID = id)
        Dim form As New StockCountingLineFrm()
        form.Show()
        form.Initialize(counting, count)
        Return form
    End Function

    <Fact>
    Public Sub CountIsSavedAndReadBack()
        Run(Sub()
                Dim form As StockCountingLineFrm = LineForm(1, 1)
                Assert.False(form.TxtCriteria.Visible)
                ' Saving before any bin is entered must raise "Ingrese la ubicacion", which the
                ' harness answers.
                form.MitSave.PerformClick()
                Enter(form.TxtStorageBin, "P1A-1-10")
                ' The handler must be registered before the click that opens the modal lookup,
                ' since it is matched when that form shows.
                OnDialog(Of StockCurrentFrm)(
                    Sub(lookup)
                        Enter(lookup.TxtCriteria, "martillo")
                        lookup.MITSelect.PerformClick()
                    End Sub)
                Click(form.BtnFindAndSelectItem)
                Assert.True(form.TabControlItem.Visible)
                Assert.StartsWith("2001" & vbCrLf & "REF-2001", form.TxtDescription.Text)
                ' The quantity is typed with a decimal comma, and reading the line back by code
                ' 2001 must give a balance of 6.5.
                Enter(form.TxtCount, "6,5")
                Assert.Equal({"Ingrese la ubicacion", "Conteo registrado correctamente"}, Messages)
                Assert.Equal("P1A-1-10", form.TxtStorageBin.Text)

                Enter(form.TxtCriteria, "2001")
                Assert.Equal(6.5D, CDec(form.TxtBalance.Text))
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub CountingWithoutBinsSearchesAtOnce()
        Run(Sub()
                Dim form As StockCountingLineFrm = LineForm(2, 2)
                ' In counting 2 the bin is read-only and the code box is visible at once. Code
                ' 2001 is not in it, so the item tab stays hidden.
                Assert.True(form.TxtStorageBin.ReadOnly)
                Assert.True(form.TxtCriteria.Visible)
                Enter(form.TxtCriteria, "2001")
                Assert.False(form.TabControlItem.Visible)
                form.MitSave.PerformClick()
                Enter(form.TxtCriteria, "1002")
                Enter(form.TxtCount, "3")
                Assert.Equal({"Consulte el codigo", "Conteo registrado correctamente"}, Messages)
                Enter(form.TxtCriteria, "1002")
                Assert.Equal("3", form.TxtBalance.Text)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub QuantityOutsideItsRangeIsRefused()
        Run(Sub()
                Dim form As StockCountingLineFrm = LineForm(2, 1)
                Enter(form.TxtCriteria, "1002")
                form.TxtCount.Text = "99,9"
                KeyUp(form.TxtCount, Keys.D9)
                Assert.Equal(99.9D, CDec(form.LblCount.Text))
                ' Each of "0", "1000000" and "abc" clears the label and is refused on Enter. The
                ' expected messages show "abc" reported as [0].
                For Each text As String In {"0", "1000000", "abc"}
                    form.TxtCount.Text = text
                    KeyUp(form.TxtCount, Keys.D0)
                    Assert.Equal("", form.LblCount.Text)
                    KeyUp(form.TxtCount, Keys.Enter)
                Next
                Assert.Equal({"Cantidad no permitida [0]!", "Cantidad no permitida [1000000]!", "Cantidad no permitida [0]!"}, Messages)
                form.Close()
            End Sub)
    End Sub
End Class
