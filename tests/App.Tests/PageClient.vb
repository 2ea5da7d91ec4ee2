Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' The page as a browser uses it: signs in through the stand-in, keeps the session cookie, and
''' posts the form back with its fields (__VIEWSTATE, __EVENTVALIDATION, __EVENTTARGET ...).
''' </summary>
Public Class PageClient

    Public Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("CAS_SITE_URL"), "http://127.0.0.1:8080")
    Public Const SamplePatient As String = "/NS/IssuetoPatients.aspx?IpNo=IP1001&Pt_No=PT1001&AdmitDate=12/12/2026"

    Private ReadOnly _http As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False})
    Private _url As String
    Public Property Html As String

    Public Sub New(Optional outlet As String = "OU1", Optional userCode As String = "U1")
        Send(HttpMethod.Post, "/Login.aspx?ReturnUrl=/", New Dictionary(Of String, String) From {
             {"UserCode", userCode}, {"UserName", "Asha Nurse"}, {"HoCode", "H1"}, {"OutletCode", outlet}, {"CAPHOuCode", "OU2"}})
    End Sub

    Public Function Send(method As HttpMethod, url As String, Optional form As Dictionary(Of String, String) = Nothing) As HttpResponseMessage
        Dim request As New HttpRequestMessage(method, Site & url)
        If form IsNot Nothing Then request.Content = New FormUrlEncodedContent(form)
        Dim response As HttpResponseMessage = _http.SendAsync(request).Result
        Html = response.Content.ReadAsStringAsync().Result
        Return response
    End Function

    Public Sub Open(url As String)
        _url = url
        Assert.Equal(HttpStatusCode.OK, Send(HttpMethod.Get, url).StatusCode)
    End Sub

    ''' <summary>Posts the form back: the fields as they are, changed by values, from the control named target.</summary>
    Public Sub PostBack(Optional target As String = "", Optional values As Dictionary(Of String, String) = Nothing)
        Dim form As Dictionary(Of String, String) = Fields()
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = ""
        If values IsNot Nothing Then
            For Each pair In values
                If pair.Value Is Nothing Then form.Remove(pair.Key) Else form(pair.Key) = pair.Value
            Next
        End If
        Assert.Equal(HttpStatusCode.OK, Send(HttpMethod.Post, _url, form).StatusCode)
    End Sub

    ''' <summary>Clicks a submit button or an image button (its name).</summary>
    Public Sub Click(name As String, Optional values As Dictionary(Of String, String) = Nothing)
        Dim all As New Dictionary(Of String, String)(If(values, New Dictionary(Of String, String)))
        If Regex.IsMatch(Html, "type=""image"" name=""" & Regex.Escape(name) & """") Then
            all(name & ".x") = "5"
            all(name & ".y") = "5"
        Else
            all(name) = "x"
        End If
        PostBack("", all)
    End Sub

    ''' <summary>The form's fields as the browser posts them: enabled inputs, ticked boxes, selects, text areas.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input([^>]*)>")
            Dim attributes As String = input.Groups(1).Value
            Dim name As String = Attribute(attributes, "name"), type As String = If(Attribute(attributes, "type"), "text").ToLower()
            If name Is Nothing OrElse {"submit", "button", "image"}.Contains(type) OrElse attributes.Contains("disabled=""disabled""") Then Continue For
            If type = "checkbox" AndAlso Not attributes.Contains("checked=""checked""") Then Continue For
            form(name) = If(Attribute(attributes, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each selectBox As Match In Regex.Matches(Html, "<select[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim chosen As Match = Regex.Match(selectBox.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not chosen.Success Then chosen = Regex.Match(selectBox.Groups(2).Value, "<option value=""([^""]*)""")
            form(selectBox.Groups(1).Value) = chosen.Groups(1).Value
        Next
        For Each area As Match In Regex.Matches(Html, "<textarea[^>]*name=""([^""]*)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            form(area.Groups(1).Value) = HttpUtility.HtmlDecode(area.Groups(2).Value)
        Next
        Return form
    End Function

    Private Shared Function Attribute(attributes As String, name As String) As String
        Dim found As Match = Regex.Match(attributes, "\b" & name & "=""([^""]*)""")
        Return If(found.Success, HttpUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The value of the input with this id (or whose id ends in _id, for a row of a repeater).</summary>
    Public Function Value(id As String) As String
        Dim input As Match = Regex.Match(Html, "<input[^>]*id=""(" & Regex.Escape(id) & "|[A-Za-z]+_ctl\d+_" & Regex.Escape(id) & ")""[^>]*>")
        Assert.True(input.Success, "no input " & id)
        Return If(Attribute(input.Value, "value"), "")
    End Function

    ''' <summary>The text of the element with this id.</summary>
    Public Function Text(id As String) As String
        Return Regex.Match(Html, "id=""" & Regex.Escape(id) & """[^>]*>([^<]*)<").Groups(1).Value.Trim()
    End Function

    ''' <summary>The name prefix of the medicine grid's entry row (its footer), as "RptMedicine$ctl01$".</summary>
    Public Function Footer() As String
        Return Regex.Match(Html, "name=""(RptMedicine\$ctl\d+\$)txtMedName""").Groups(1).Value
    End Function

    ''' <summary>The scripts the server asked the browser to run after this response.</summary>
    Public Function Scripts() As String
        Return String.Join(vbLf, Regex.Matches(Html, "<script type=""text/javascript"">//<!\[CDATA\[(.*?)//\]\]></script>", RegexOptions.Singleline).Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
    End Function

End Class
