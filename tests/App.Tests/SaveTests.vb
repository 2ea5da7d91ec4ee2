Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>Saving the issue: stored, stock taken, next number; its refusals; the GST split.</summary>
Public Class SaveTests
    Inherits IssueTest

    ''' <summary>
    ''' Covers a full save: the issue master stores gross, discount and net (14.00 less 2.00 gives
    ''' 12.00), stock rows change, and the page moves on to the next number with an empty grid.
    ''' </summary>
    <Fact>
    Public Sub ASavedIssueIsStoredTakesTheStockAndShowsTheNextNumber()
        Choose("PARA500", "7")
        Add(discount:=2)
        ' A discount is only saved together with a discount authority, so both the shown name and
        ' its hidden code are posted.
        Save(New Dictionary(Of String, String) From {{"txtDisAuthority", "Medical Superintendent"}, {"hidDisAuth", "DA1"}})
        Assert.Contains("ShowError('Info','Data saved successfully. ')", Page.Scripts())
        Assert.Equal("14.00 2.00 12.00", Value("SELECT bmn_gramt || ' ' || bmn_disamt || ' ' || bmn_netamt FROM issue_master WHERE bm_no = 'IP1001'"))
        Assert.Equal("0/4", Stock("P-SOON"))
        Assert.Equal("18/0", Stock("P-LATE"))
        ' After IP1001 is saved, the page offers IP1002.
        Assert.Equal("IP1002", Page.Text("Div_Issue_Number"))
        Assert.Empty(Rows())
        Assert.Equal("IP1001 D1 ASHA NURSE 2", Value("SELECT m.ip_no || ' ' || m.do_code || ' ' || m.bmc_issuedperson || ' ' || COUNT(*) FROM issue_master m JOIN issue_detail d USING (req_no) WHERE m.bm_no = 'IP1001' GROUP BY m.req_no"))
    End Sub

    ''' <summary>
    ''' Each refusal is checked on a fresh page, and the final count proves that none of the three
    ''' attempts stored an issue.
    ''' </summary>
    <Fact>
    Public Sub AnIssueThatBreaksARuleIsNotSaved()
        Page.Open("/NS/IssuetoPatients.aspx?IpNo=IP1003&Pt_No=PT1003&AdmitDate=05/12/2026")
        Save()
        Assert.Contains("ShowError('Error','Patient Already Discharged');", Page.Scripts())
        Page.Open(PageClient.SamplePatient)
        ' Blanking the hidden doctor code posts the form as if no doctor had been chosen.
        Save(New Dictionary(Of String, String) From {{"HidDocCode", ""}})
        Assert.Contains("ShowError('Warning','Please Select a Doctor');", Page.Scripts())
        ' The invariant culture keeps the posted date text the same whatever the test machine's
        ' culture is.
        Save(New Dictionary(Of String, String) From {{"txtissueDate", Date.Now.AddDays(1).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)}})
        Assert.Contains("ShowError('Error','Issue date cannot be greater than current date');", Page.Scripts())
        Assert.Equal(3L, Value("SELECT COUNT(*) FROM issue_master"))
    End Sub

    ''' <summary>
    ''' Patient IP1002 is refused outright at its 100.00 limit, while IP1001, with its limit lowered
    ''' to 30, gets a confirmation that lets the save go on.
    ''' </summary>
    <Fact>
    Public Sub PastTheCreditLimitTheSaveIsBlockedOrAsksFirst()
        Page.Open("/NS/IssuetoPatients.aspx?IpNo=IP1002&Pt_No=PT1002&AdmitDate=10/12/2026")
        Choose("AMOX250", "30")
        Add()
        Save()
        Assert.Contains("ShowError('Warning','Credit limit 100.00 exceeded. Balance 100.00');", Page.Scripts())
        ' Lowering the limit to 30 makes a seven-unit PARA500 issue pass it with a balance of
        ' 6.00.
        Value("UPDATE admission SET credit_limit = 30 WHERE ip_no = 'IP1001'")
        Page.Open(PageClient.SamplePatient)
        Choose("PARA500", "7")
        Add()
        Save()
        Assert.Contains("UserMsgBox('Credit limit 30.00 exceeded. Balance 6.00','Save Confirmation')", Page.Scripts())
        Assert.Equal("ContinueSave", Page.Value("hdnActionState"))
        ' Answering the confirmation makes the server ask the browser to click btSave again.
        Page.Click("MsgButton")
        Assert.Contains("$('#btSave').trigger('click');", Page.Scripts())
        ' The browser runs btSave's onclick as rendered: SaveIssue() posts btDeleteBillDetl, else its own postback.
        Dim onclick As String = HttpUtility.HtmlDecode(Regex.Match(Page.Html, "<input[^>]*onclick=""([^""]*)""[^>]*id=""btSave""").Groups(1).Value)
        ' The second save follows whatever btSave renders: either the client-side SaveIssue path
        ' or a postback to the target named in __doPostBack.
        If onclick.StartsWith("return SaveIssue();") Then Save() Else Page.PostBack(Regex.Match(onclick, "__doPostBack\('([^']*)'").Groups(1).Value)
        Assert.Contains("ShowError('Info','Data saved successfully. ')", Page.Scripts())
    End Sub

    <Fact>
    Public Sub ADiscountPastThePatientsLimitIsRefused()
        ' With a limit of 1, the discount of 2 given below must be refused.
        Value("UPDATE disc_limit SET limit_amt = 1 WHERE limit_no = 'DL1'")
        Page.Open(PageClient.SamplePatient)
        Choose("PARA500", "7")
        Add(discount:=2)
        Save(New Dictionary(Of String, String) From {{"txtDisAuthority", "Medical Superintendent"}, {"hidDisAuth", "DA1"}})
        Assert.Contains("ShowError('Info','Given discount is not within the limit, Maximum Discount Limit is:1')", Page.Scripts())
        Assert.Equal(3L, Value("SELECT COUNT(*) FROM issue_master"))
    End Sub

    <Fact>
    Public Sub TheTaxIsSplitIntoCgstAndSgstAndTheInsuredPatientsShare()
        Page.Open("/NS/IssuetoPatients.aspx?IpNo=IP1002&Pt_No=PT1002&AdmitDate=10/12/2026")
        ' The copay button is posted with AMOX250 first, so the saved row carries a 20 percent
        ' patient share.
        Page.Click("btnCopayDummy", New Dictionary(Of String, String) From {{"hidITCODE", "AMOX250"}})
        Choose("AMOX250", "2")
        Add()
        Save()
        Assert.Contains("ShowError('Info','Data saved successfully. ')", Page.Scripts())
        Dim row As String() = CStr(Value("SELECT concat_ws('|', d.bmn_saletax, d.bmc_cgst, d.bmc_sgst, d.bmc_cgstper, d.bmc_taxsplit1ch, d.bmc_taxsplit1cr, d.bmc_taxsplit2ch, d.bmc_taxsplit2cr, d.rpn_copaymentper) " &
                                         "FROM issue_detail d JOIN issue_master m USING (req_no) WHERE m.bm_no = 'IP1001'")).Split("|"c)
        Dim tax As Decimal = CDec(row(0)), cgst As Decimal = CDec(row(1)), sgst As Decimal = CDec(row(2))
        Assert.True(tax > 0)
        ' The tax in paise must be even, so halving it is exact; for example, 0.24 splits into
        ' 0.12 CGST and 0.12 SGST.
        Assert.Equal(0D, tax * 100 Mod 2)
        Assert.Equal(tax, cgst + sgst)
        Assert.Equal(Math.Round(tax / 2, 2), cgst)
        Assert.Equal(6D, CDec(row(3)))
        Assert.Equal(20D, CDec(row(8)))
        ' Each half is split again into the patient's 20 percent and the rest; for example, an
        ' SGST of 0.12 gives round(0.024, 2) = 0.02 and 0.10.
        Assert.Equal(Math.Round(sgst * 20 / 100, 2), CDec(row(4)))
        Assert.Equal(sgst - CDec(row(4)), CDec(row(5)))
        Assert.Equal(Math.Round(cgst * 20 / 100, 2), CDec(row(6)))
        Assert.Equal(cgst - CDec(row(6)), CDec(row(7)))
    End Sub

    <Fact>
    Public Sub AnEvenTaxStaysEvenAndAnItemWithoutItsGstSplitIsSaved()
        ' PARA500's GST percentages are cleared, so that item must still save, with no CGST.
        Value("UPDATE item SET itn_cgstper = NULL, itn_sgstper = NULL WHERE it_code = 'PARA500'")
        Choose("VITC", "11")
        Add()
        Assert.Equal(1.1D, CDec(Page.Value("txtsalestax")))
        Choose("PARA500", "7")
        Add()
        Choose("AMOX250", "2")
        Add()
        ' VITC alone brings 1.10, so PARA500 and AMOX250 together add 2.02 to the total.
        Assert.Equal(3.12D, CDec(Page.Value("txtsalestax")))
        Save()
        Assert.Contains("ShowError('Info','Data saved successfully. ')", Page.Scripts())
        Dim issued As String = "FROM issue_detail d JOIN issue_master m USING (req_no) WHERE m.bm_no = 'IP1001' AND d.it_code = "
        Assert.Equal(1.1D, CDec(Value("SELECT bmn_saletax " & issued & "'VITC'")))
        Assert.Equal(0D, CDec(Value("SELECT SUM(bmc_cgst) " & issued & "'PARA500'")))
    End Sub

End Class
