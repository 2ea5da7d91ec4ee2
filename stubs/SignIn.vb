''' <summary>
''' STAND-IN for the hospital system's sign-in module, which is not part of this program. A plain
''' form takes the user code and name, the hospital, the outlet and the casualty outlet, puts them
''' into the session under the names the page reads, and sends the browser back to the address it
''' came from (ReturnUrl). It checks no password.
''' </summary>
Public Class SignIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Private Shared ReadOnly Fields As String(,) = {{"UserCode", "User code", "U1"}, {"UserName", "User name", "Asha Nurse"},
        {"HoCode", "Hospital", "H1"}, {"OutletCode", "Outlet", "OU1"}, {"CAPHOuCode", "Casualty outlet", "OU2"}}

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = context.Request("ReturnUrl")
        If String.IsNullOrEmpty(returnUrl) OrElse Not returnUrl.StartsWith("/") Then returnUrl = "/"
        If context.Request.HttpMethod = "POST" Then
            For i As Integer = 0 To Fields.GetLength(0) - 1
                context.Session(Fields(i, 0)) = context.Request.Form(Fields(i, 0))
            Next
            context.Response.Redirect(returnUrl, False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h3>Sign in (stand-in)</h3>" &
                               "<form method=""post"" action=""/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(returnUrl) & """>")
        For i As Integer = 0 To Fields.GetLength(0) - 1
            context.Response.Write("<p><label>" & Fields(i, 1) & " <input name=""" & Fields(i, 0) & """ value=""" & Fields(i, 2) & """></label></p>")
        Next
        context.Response.Write("<p><input type=""submit"" id=""SignIn"" value=""Sign in""></p></form></body></html>")
    End Sub

End Class
