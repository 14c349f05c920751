Imports System.Configuration
Imports System.Globalization
Imports System.IO

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Helpers shared by the pages: session check, client scripts, logging and date text.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sends a request that has no signed-in user to the sign-in address (setting "SignInUrl"),
        ''' with the page's address to come back to.
        ''' </summary>
        Public Sub CheckSession()
            Dim ctx As HttpContext = HttpContext.Current
            If ctx.Session Is Nothing OrElse ctx.Session("UserCode") Is Nothing Then
                ctx.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(ctx.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>
        ''' Registers a script to run in the browser after this response, a full page or a partial
        ''' postback alike. Each call gets its own key, so every script of a response runs, in the
        ''' order registered. Callers pass plain script either way of the flag.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal flag As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        ''' <summary>
        ''' Appends the message and the exception to the log file (setting "LogFile"). The end of a
        ''' response by a redirect (ThreadAbortException) is no fault and is not logged.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal moduleName As String)
            If TypeOf ex Is System.Threading.ThreadAbortException Then Return
            Dim path As String = ConfigurationManager.AppSettings("LogFile")
            If String.IsNullOrEmpty(path) Then path = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data/error.log")
            Directory.CreateDirectory(System.IO.Path.GetDirectoryName(path))
            File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & userCode & " " & moduleName & " " & message & Environment.NewLine & If(ex Is Nothing, "", ex.ToString() & Environment.NewLine))
        End Sub

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Reads text written in the given format into value; False, and value left as it was, when
        ''' the text is not such a date.
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

    End Class

End Namespace
