''' <summary>
''' Checks the current stock lookup: Lookup enters a search, and the form shows the detail tab for
''' one match or the list tab for several.
''' </summary>
Public Class StockTests

    Private Shared Function Lookup(ByVal criteria As String) As StockCurrentFrm
        Dim form As New StockCurrentFrm()
        form.Initialize()
        form.Show()
        Enter(form.TxtCriteria, criteria)
        Return form
    End Function

    <Fact>
    Public Sub OneMatchShowsTheDetailWithTaxedPrice()
        Run(Sub()
                Dim form As StockCurrentFrm = Lookup("martillo")
                Assert.Equal(1, form.TctData.SelectedIndex)
                Assert.Equal("2001", form.TxtCode.Text)
                Assert.Equal("HERRAMIENTAS", form.TxtCategory.Text)
                ' The price shown includes tax: 35 x 1.19 = 41.65, in currency form.
                Assert.Equal((35D * 1.19D).ToString("C"), form.TxtPrice.Text)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub SeveralMatchesShowTheList()
        Run(Sub()
                Dim form As StockCurrentFrm = Lookup("1/4")
                Assert.Equal(0, form.TctData.SelectedIndex)
                Assert.Equal("2 Registros", form.LblRecordsCount.Text)
                ' The grid is bound to an array of the matching items, two here.
                Assert.Equal(2, CType(form.DataGrid1.DataSource, VMTN_ITEMS_VO2()).Length)
                form.Close()
            End Sub)
    End Sub
End Class
