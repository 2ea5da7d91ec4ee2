''' <summary>A medicine and its quantity chosen: its batches, and a scheme's co-payment for it.</summary>
Public Class BatchTests
    Inherits IssueTest

    ''' <summary>
    ''' Seven units of PARA500 are more than the earliest-expiring batch holds, so the server fills
    ''' P-SOON first and puts the rest on P-LATE: 5 then 2, with exactly two tick boxes listed.
    ''' </summary>
    <Fact>
    Public Sub TheQuantityIsSpreadOverTheBatchesFirstExpiringFirst()
        Choose("PARA500", "7")
        Dim form As Dictionary(Of String, String) = Page.Fields()
        Assert.Equal({"5", "2"}, form.Where(Function(f) f.Key.EndsWith("$TxtBQty")).Select(Function(f) f.Value).ToArray())
        Assert.Equal(2, form.Keys.Where(Function(k) k.EndsWith("$chksel")).Count())
        ' The batches are rendered in order of expiry, so P-SOON must appear in the HTML before
        ' P-LATE.
        Assert.True(Page.Html.IndexOf(">P-SOON<") < Page.Html.IndexOf(">P-LATE<"))
        Assert.Equal("5.00", Page.Value("hidSalesTax"))
    End Sub

    ''' <summary>
    ''' Each case meets one refusal the server gives while listing batches. The PARA500 case gives
    ''' no quantity and 11 loose units, which is more than the breakable quantity allows.
    ''' </summary>
    <Theory>
    <InlineData("INSUL", "1", "", "Stock Not Found")>
    <InlineData("CETZ", "1", "", "Expired Medicine")>
    <InlineData("GAUZE", "1", "", "Rate cannot be zero")>
    <InlineData("AMOX250", "101", "", "Stock Not Available")>
    <InlineData("PARA500", "", "11", "Qty is greater than breakable qty")>
    Public Sub AMedicineThatCannotBeIssuedIsRefused(itCode As String, qty As String, loose As String, message As String)
        Choose(itCode, qty, loose)
        Assert.Contains("ShowError('Warning','" & message & "')", Page.Scripts())
    End Sub

    <Fact>
    Public Sub TheSchemesCopaymentAndDiscountReachTheEntryRow()
        ' The scheme patient IP1002 is opened, and the co-payment postback carries the chosen item
        ' in hidITCODE. AMOX250 comes back with 20.00 co-payment, scheme flag Y and 5.00 discount.
        ' VITC, posted with hidCoparPer 0, turns the flag to N and the discount to 0.00.
        Page.Open("/NS/IssuetoPatients.aspx?IpNo=IP1002&Pt_No=PT1002&AdmitDate=10/12/2026")
        Page.Click("btnCopayDummy", New Dictionary(Of String, String) From {{"hidITCODE", "AMOX250"}})
        Assert.Equal("20.00", Page.Value(Page.Footer().Replace("$", "_") & "txtCoper"))
        Assert.Equal("Y", Page.Value(Page.Footer().Replace("$", "_") & "hidFootScheme"))
        Assert.Equal("5.00", Page.Value(Page.Footer().Replace("$", "_") & "txtDiscountPer"))
        Page.Click("btnCopayDummy", New Dictionary(Of String, String) From {{"hidITCODE", "VITC"}, {"hidCoparPer", "0"}})
        Assert.Equal("N", Page.Value(Page.Footer().Replace("$", "_") & "hidFootScheme"))
        Assert.Equal("0.00", Page.Value(Page.Footer().Replace("$", "_") & "txtDiscountPer"))
    End Sub

End Class
