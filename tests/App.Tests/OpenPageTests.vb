Imports System.Net
Imports System.Net.Http

''' <summary>Opening the page: from the ward, from the main menu, and the sign-in it needs.</summary>
Public Class OpenPageTests
    Inherits DatabaseTest

    <Fact>
    Public Sub FromTheWardThePatientAdmissionAndIssueNumberReachThePage()
        ' The default client is signed in at OU1. From the ward it shows the patient, admission
        ' IP1001 and the next issue number IP1001, today's date, and the doctor. It also shows
        ' counter C1, the decimal settings, a discount balance of 500.00 and a credit limit of
        ' 5000.00 with 4976.00 left.
        Dim page As New PageClient()
        page.Open(PageClient.SamplePatient)
        Assert.Equal("Ravi Kumar", page.Text("Div_Patient_Name"))
        Assert.Equal("IP1001", page.Text("divLbl_IpNo"))
        Assert.Equal("IP1001", page.Text("Div_Issue_Number"))
        Assert.StartsWith(Date.Now.ToString("dd/MM/yyyy"), page.Value("txtissueDate"))
        Assert.Equal("Dr. Suresh Menon", page.Value("txtDoc"))
        Assert.Equal("D1", page.Value("HidDocCode"))
        Assert.Equal("C1", page.Value("hidPC_CNTRCODE"))
        Assert.Equal("Y", page.Value("hidMhcGst"))
        Assert.Equal("2", page.Value("hdndecimalcount"))
        Assert.Equal("3", page.Value("hidInvdecimalcount"))
        Assert.Equal("Y", page.Value("hdnAuthorMand"))
        Assert.Equal("Y", page.Value("hdnCancelRight"))
        Assert.Equal("DL1", page.Value("HidCrLmtPntNo"))
        Assert.Contains("Available discount balance : 500.00", page.Html)
        Assert.Equal("Credit limit 5000.00 Balance 4976.00", page.Text("lblCreditLimt"))
    End Sub

    <Fact>
    Public Sub AnOutletWithoutCounterIsToldToSetOne()
        ' Outlet OU3 with user U2 has no counter, so no issue number is shown and an error asks
        ' for one. That user also has no cancel right (N).
        Dim page As New PageClient(outlet:="OU3", userCode:="U2")
        page.Open(PageClient.SamplePatient)
        Assert.Equal("", page.Text("Div_Issue_Number"))
        Assert.Contains("ShowError('Error','Set Counter for Outlet');", page.Scripts())
        Assert.Equal("N", page.Value("hdnCancelRight"))
    End Sub

    <Fact>
    Public Sub FromTheMainMenuSearchLoadsThePatientByNumber()
        Dim page As New PageClient()
        ' Opened from the main menu, no patient is loaded. The HdnPatSearch postback with PT1002
        ' loads that patient with admission IP1002 and scheme S1.
        page.Open("/NS/IssuetoPatients.aspx?MenuFrom=MM")
        Assert.Equal("", page.Text("Div_Patient_Name"))
        page.PostBack("HdnPatSearch", New Dictionary(Of String, String) From {{"txtPatNo", "PT1002"}})
        Assert.Equal("Meena Nair", page.Text("Div_Patient_Name"))
        Assert.Equal("IP1002", page.Value("hdnouIpno"))
        Assert.Equal("State Health Scheme", page.Value("txtinsch"))
        Assert.Equal("S1", page.Value("hidScCode"))
        Assert.Equal("IP1001", page.Text("Div_Issue_Number"))
    End Sub

    <Fact>
    Public Sub WithoutSignInTheBrowserIsSentToSignInAndBack()
        ' A client that does not follow redirects gets 302 to /Login.aspx, with ReturnUrl holding
        ' the page's own path.
        Dim anonymous As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
        Dim response As HttpResponseMessage = anonymous.GetAsync(PageClient.Site & PageClient.SamplePatient).Result
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Dim location As String = response.Headers.Location.OriginalString
        Assert.StartsWith("/Login.aspx?", location)
        Assert.Equal(PageClient.SamplePatient, Web.HttpUtility.ParseQueryString(location.Split("?"c)(1))("ReturnUrl"))
        Dim page As New PageClient()
        ' Posting the sign-in fields to that address answers 302 again, back to the page, which is
        ' then opened.
        Assert.Equal(HttpStatusCode.Found, page.Send(HttpMethod.Post, location, New Dictionary(Of String, String) From {
                     {"UserCode", "U1"}, {"UserName", "Asha Nurse"}, {"HoCode", "H1"}, {"OutletCode", "OU1"}, {"CAPHOuCode", "OU2"}}).StatusCode)
        page.Open(PageClient.SamplePatient)
    End Sub

End Class
