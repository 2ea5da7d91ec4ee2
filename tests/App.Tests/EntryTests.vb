''' <summary>The issue's list of medicines: add, edit, take off and clear.</summary>
Public Class EntryTests
    Inherits IssueTest

    <Fact>
    Public Sub AMedicineIsAddedWithTheTotals()
        ' Seven PARA500 at a gross of 14.00 give 0.70 tax (5%) and 14.70 final. The entry row's
        ' medicine code is empty again after Add.
        Choose("PARA500", "7")
        Add()
        Dim row As String = Assert.Single(Rows())
        Dim form As Dictionary(Of String, String) = Page.Fields()
        Assert.Equal("PARA500", form(row & "hidMedCode"))
        Assert.Equal("7", form(row & "hdnQty"))
        Assert.Equal(14D, CDec(Page.Value("txtgrosssales")))
        Assert.Equal(0.7D, CDec(Page.Value("txtsalestax")))
        Assert.Equal(14.7D, CDec(Page.Value("txtfinalamt")))
        Assert.Equal("", form(Page.Footer() & "hidMedCode"))
    End Sub

    <Fact>
    Public Sub AnEntryThatIsNotCompleteIsRefused()
        ' The refusals come in turn: no medicine, a blank quantity, then no batch ticked, done by
        ' overriding every tick box with Nothing in the posted figures. Last, the same medicine
        ' added a second time is refused, and only one row remains.
        Add()
        Assert.Contains("ShowError('Warning','Enter Valid Medicine Name');", Page.Scripts())
        Choose("AMOX250", "")
        Add()
        Assert.Contains("ShowError('Warning','Quantity cannot be blank');", Page.Scripts())
        Choose("AMOX250", "2")
        Dim unticked = Figures()
        For Each box In Page.Fields().Keys.Where(Function(k) k.EndsWith("$chksel")).ToList()
            unticked(box) = Nothing
        Next
        Page.Click(Page.Footer() & "imgAdd", unticked)
        Assert.Contains("ShowError('Warning','Please select a valid batch');", Page.Scripts())
        Choose("AMOX250", "2")
        Add()
        Choose("AMOX250", "1")
        Add()
        Assert.Contains("ShowError('Warning','Medicine Already added');", Page.Scripts())
        Assert.Single(Rows())
    End Sub

    <Fact>
    Public Sub AnEditedMedicineReplacesItsRow()
        Choose("AMOX250", "2")
        ' The batch's cess is kept before Add so that, after Edit, the relisted batch can be
        ' checked for the same cess.
        Dim cess As String = Page.Fields().First(Function(f) f.Key.StartsWith("RptBatchDet$") AndAlso f.Key.EndsWith("$txtCessAmount")).Value
        Add()
        Choose("VITC", "4")
        Add()
        ' Edit sets hdnMode to E and loads quantity 2 back into the entry row. Adding 3 then
        ' replaces the AMOX250 row instead of adding a third one.
        Page.Click(Rows()(0) & "imgEdit")
        Assert.Equal("E", Page.Value("hdnMode"))
        Assert.Equal("2", Page.Value(Page.Footer().Replace("$", "_") & "TxtQty"))
        Assert.Equal(CDec(cess), CDec(Page.Fields().First(Function(f) f.Key.StartsWith("RptBatchDet$") AndAlso f.Key.EndsWith("$txtCessAmount")).Value))
        Choose("AMOX250", "3")
        Add()
        Dim row As String = Rows().First(Function(r) Page.Fields()(r & "hidMedCode") = "AMOX250")
        Assert.Equal(2, Rows().Count)
        Assert.Equal("3", Page.Fields()(row & "hdnQty"))
        Assert.Equal(12D, CDec(Page.Fields()(row & "hidMedTax")))
    End Sub

    <Fact>
    Public Sub AMedicineIsTakenOffAndTheEntryRowCleared()
        Choose("AMOX250", "2")
        Add()
        Choose("VITC", "4")
        Add()
        Assert.Equal(2, Rows().Count)
        ' Taking off the first row (AMOX250) leaves VITC alone, with a gross of 8.00. ImgClear
        ' then empties the entry row and removes the listed batches.
        Page.Click(Rows()(0) & "ImgDelete")
        Dim row As String = Assert.Single(Rows())
        Assert.Equal("VITC", Page.Fields()(row & "hidMedCode"))
        Assert.Equal(8D, CDec(Page.Value("txtgrosssales")))
        Choose("PARA500", "1")
        Page.Click(Page.Footer() & "ImgClear")
        Assert.Equal("", Page.Fields()(Page.Footer() & "hidMedCode"))
        Assert.DoesNotContain(Page.Fields().Keys, Function(k) k.EndsWith("$chksel"))
    End Sub

End Class
