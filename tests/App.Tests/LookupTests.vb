Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json.Linq

''' <summary>The lookups the page's inputs call (page methods).</summary>
Public Class LookupTests
    Inherits DatabaseTest

    <Fact>
    Public Sub MedicineLookupAnswersPartOfANameWithStockOfTheOutletOnly()
        ' The page method is called directly with a JSON body, as the page's script would call it.
        Dim request As New StringContent("{""prefix"":""in"",""outlet"":""OU1""}", Encoding.UTF8, "application/json")
        Dim response As HttpResponseMessage = New HttpClient().PostAsync(PageClient.Site & "/NS/IssuetoPatients.aspx/SearchMedicine", request).Result
        ' The answer's "d" member holds a JSON string, which is parsed a second time as the array
        ' of rows.
        Dim rows As JArray = JArray.Parse(JObject.Parse(response.Content.ReadAsStringAsync().Result)("d").ToString())
        Dim codes = rows.Select(Function(r) r("IT_CODE").ToString()).ToList()
        Assert.Contains("AMOX250", codes)
        Assert.Contains("VITC", codes)
        ' INSUL is left out even though its name would match the prefix. Per the test's name, only
        ' medicines with stock at the outlet are answered.
        Assert.DoesNotContain("INSUL", codes)
        Dim amox As JToken = rows.Single(Function(r) r("IT_CODE").ToString() = "AMOX250")
        Assert.Equal("Amoxicillin 250mg Capsule", amox("ITC_DESC").ToString())
        Assert.Equal(100, CInt(amox("QOH")))
        Assert.Equal("Y", amox("MCC_STOCKABLE").ToString())
        Assert.Equal("N", amox("PBC_ITC_BREAKABLE").ToString())
        Assert.Equal("T12", amox("TX_CODE").ToString())
    End Sub

End Class
