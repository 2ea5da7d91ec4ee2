''' <summary>A direct or a surgery issue.</summary>
Public Class IssueTypeTests
    Inherits IssueTest

    <Fact>
    Public Sub ASurgeryIssueIsSavedWithItsSurgeryAndDirectClearsIt()
        ' BtnRedraw with Seltype S makes the issue a surgery one and leaves the surgery field
        ' editable. Saving stores type S with surgery code SR1.
        Page.Click("BtnRedraw", New Dictionary(Of String, String) From {{"Seltype", "S"}})
        Assert.Equal("S", Page.Value("hidTypeCode"))
        Assert.DoesNotMatch("id=""TxtSurType""[^>]*readonly", Page.Html)
        Choose("AMOX250", "2")
        Add()
        Save(New Dictionary(Of String, String) From {{"TxtSurType", "Appendectomy"}, {"hidSurCode", "SR1"}})
        Assert.Contains("ShowError('Info','Data saved successfully. ')", Page.Scripts())
        Assert.Equal("S SR1", Value("SELECT bmc_surgery || ' ' || sr_code FROM issue_master WHERE bm_no = 'IP1001'"))
        ' Redrawing with D clears hidSurCode even though SR1 was posted, and makes the surgery
        ' field read-only again.
        Page.Click("BtnRedraw", New Dictionary(Of String, String) From {{"Seltype", "D"}, {"hidSurCode", "SR1"}})
        Assert.Equal("D", Page.Value("hidTypeCode"))
        Assert.Equal("", Page.Value("hidSurCode"))
        Assert.Matches("id=""TxtSurType""[^>]*readonly=""readonly""", Page.Html)
    End Sub

End Class
