Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The page's common helpers: session check, browser scripts, date parsing and the log.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sends a request with no signed-in user to the sign-in page (setting "LoginUrl"), with the
        ''' current address to come back to.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session Is Nothing OrElse String.IsNullOrEmpty(CStr(context.Session("UserCode"))) Then
                context.Response.Redirect(ConfigurationManager.AppSettings("LoginUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ''' <summary>
        ''' Runs the script in the browser after this response, full or partial postback. With
        ''' onReady True it waits until the document is ready, for scripts that touch elements.
        ''' </summary>
        Public Sub RunScript(page As Page, script As String, Optional onReady As Boolean = False)
            If onReady Then script = "$(function(){" & script & "});"
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString("N"), script, True)
        End Sub

        ''' <summary>
        ''' Parses text in the given format (invariant culture); leaves result as it was when the
        ''' text does not parse.
        ''' </summary>
        Public Sub ConvertToDate(text As String, ByRef result As Date, format As String)
            Dim parsed As Date
            If Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
                result = parsed
            End If
        End Sub

        ''' <summary>
        ''' Appends the message and the exception to the application's log (setting "LogFile").
        ''' </summary>
        Public Sub AddToLogFile(message As String, ex As Exception, source As String, detail As String)
            Dim path As String = ConfigurationManager.AppSettings("LogFile")
            If String.IsNullOrEmpty(path) Then path = IO.Path.Combine(IO.Path.GetTempPath(), "cas.log")
            If path.StartsWith("~") AndAlso HttpContext.Current IsNot Nothing Then path = HttpContext.Current.Server.MapPath(path)
            File.AppendAllText(path, Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & source & " " & detail & Environment.NewLine & If(ex Is Nothing, "", ex.ToString() & Environment.NewLine))
        End Sub

        ''' <summary>
        ''' The client's address: the one the front server forwarded, else the connection's.
        ''' </summary>
        Public Function GetClientIPAddress() As String
            Dim request As HttpRequest = HttpContext.Current.Request
            Dim forwarded As String = request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If Not String.IsNullOrEmpty(forwarded) Then Return forwarded.Split(","c)(0).Trim()
            Return request.UserHostAddress
        End Function

    End Class

    ''' <summary>
    ''' Search criteria for HospitalBLL.Retrieve; an empty one finds every hospital.
    ''' </summary>
    Public Class Criteria
    End Class

End Namespace
