Imports System.Text.RegularExpressions

''' <summary>The patient's earlier issues: listed, viewed, cancelled, items taken off.</summary>
Public Class EarlierIssueTests
    Inherits IssueTest

    ''' <summary>Clicks an earlier issue's view or cancel icon.</summary>
    Private Sub ClickIssue(icon As String, issueNo As String)
        ' The input is found by a regex over the raw HTML. Its name must end in the icon's name
        ' followed by a quote, and its data-imno must equal the issue number. The click then posts
        ' under the input's name attribute.
        Dim input As Match = Regex.Matches(Page.Html, "<input[^>]*>").Cast(Of Match)().First(Function(m) m.Value.Contains("$" & icon & """") AndAlso m.Value.Contains("data-imno=""" & issueNo & """"))
        Page.Click(Regex.Match(input.Value, "name=""([^""]*)""").Groups(1).Value)
    End Sub

    <Fact>
    Public Sub ThePatientsEarlierIssuesOfTheOutletAreListed()
        ' Only the sample patient's issues at the outlet are listed. IP0904, which is opened under
        ' patient IP1004 in another test, must be absent, and a Back button is shown.
        Page.Click("BtnView")
        Assert.Contains(">IP0902<", Page.Html)
        Assert.Contains(">IP0903<", Page.Html)
        Assert.DoesNotContain(">IP0904<", Page.Html)
        Assert.Contains("value=""Back""", Page.Html)
    End Sub

    <Fact>
    Public Sub AnEarlierIssueOpensReadOnlyWithItsItemsAndTotals()
        Page.Click("BtnView")
        ' IP0903 opens with two items, gross 13, batch A-1, a disabled Save and removal mode E.
        ClickIssue("ImgView", "IP0903")
        Assert.Equal(2, Rows().Count)
        Assert.Equal("IP0903", Page.Text("Div_Issue_Number"))
        Assert.Equal(13D, CDec(Page.Value("txtgrosssales")))
        Assert.Contains(">A-1<", Page.Html)
        Assert.Matches("id=""btSave""[^>]*disabled=""disabled""|disabled=""disabled""[^>]*id=""btSave""", Page.Html)
        Assert.Equal("E", Page.Value("hidRemovedMode"))
    End Sub

    <Fact>
    Public Sub AnIssueIsCancelledWithAReasonAndItsStockReturned()
        ' Issuing 7 of PARA500 takes 5 from P-SOON and 2 from P-LATE, so the cancel below has
        ' stock to give back.
        Choose("PARA500", "7")
        Add()
        Save()
        ' From the main menu, with no patient looked up, the outlet's issues are listed.
        Page.Open("/NS/IssuetoPatients.aspx?MenuFrom=MM")
        Page.Click("BtnView")
        ClickIssue("imgDelete", "IP1001")
        ' The cancel icon sets hidRemovedMode to R. Save then cancels the issue with the reason
        ' from hfreason, and both batches return to 5/4 and 20/0.
        Assert.Equal("R", Page.Value("hidRemovedMode"))
        Save(New Dictionary(Of String, String) From {{"hfreason", "Issued to the wrong patient"}})
        Assert.Contains("ShowError('Info','Data deleted successfully. ')", Page.Scripts())
        Assert.Equal("5/4", Stock("P-SOON"))
        Assert.Equal("20/0", Stock("P-LATE"))
        Assert.Equal("Y Issued to the wrong patient", Value("SELECT bmc_cancel || ' ' || can_reason FROM issue_master WHERE bm_no = 'IP1001'"))
    End Sub

    <Fact>
    Public Sub ARefundedOrVerifiedIssueCannotBeCancelled()
        Page.Click("BtnView")
        ' The refunded IP0902 and IP0904 of patient IP1004 both refuse cancelling with their own
        ' message, and the mode is not switched to R.
        ClickIssue("imgDelete", "IP0902")
        Assert.Contains("ShowError('Error','Bill cannot be deleted , Bill is refunded');", Page.Scripts())
        Assert.NotEqual("R", Page.Value("hidRemovedMode"))
        Page.Open("/NS/IssuetoPatients.aspx?IpNo=IP1004&Pt_No=PT1004&AdmitDate=08/12/2026")
        Page.Click("BtnView")
        ClickIssue("imgDelete", "IP0904")
        Assert.Contains("Cannot delete the entry. Bill verification done upto ", Page.Scripts())
        Assert.NotEqual("R", Page.Value("hidRemovedMode"))
    End Sub

    <Fact>
    Public Sub ItemsAreTakenOffAnEarlierIssueUnlessReturned()
        Page.Click("BtnView")
        ClickIssue("ImgView", "IP0903")
        ' Value runs an UPDATE here that marks VITC returned between the click and Save, so Save
        ' is refused. Once the mark is undone, the retry succeeds, returns VITC's stock to V-1 and
        ' flags the detail cancelled.
        Page.Click(Rows()(1) & "ImgDelete")
        Value("UPDATE issue_detail SET bdn_retqty = 1 WHERE it_code = 'VITC'")
        Save()
        Assert.Contains("Refunded item exist", Page.Scripts())
        Value("UPDATE issue_detail SET bdn_retqty = 0 WHERE it_code = 'VITC'")
        Page.Click("BtnView")
        ClickIssue("ImgView", "IP0903")
        Page.Click(Rows()(1) & "ImgDelete")
        Save()
        Assert.Contains("Data deleted successfully", Page.Scripts())
        Assert.Equal("61/0", Stock("V-1"))
        Assert.Equal("Y", Value("SELECT bdc_cancel FROM issue_detail WHERE it_code = 'VITC'"))
        Page.Click("BtnView")
        ClickIssue("ImgView", "IP0903")
        ' The first row is refused as soon as its icon is clicked, with no Save needed.
        Page.Click(Rows()(0) & "ImgDelete")
        Assert.Contains("Item cannot be deleted ,Its refunded", Page.Scripts())
    End Sub

End Class
