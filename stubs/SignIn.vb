' STAND-IN: the hospital system's sign-in service, which is not part of this code. It only lets the
' page run: it asks for a user code, hospital code and outlet code, puts them in the session as
' Session("UserCode"), Session("HoCode") and Session("OutletCode"), and returns to ReturnUrl.
' It checks no password and knows no users.
Namespace Stubs

    Public Class SignIn
        Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim returnUrl As String = If(context.Request("ReturnUrl"), "/Theatre/TheatreSurgeryRequest.aspx")
            If context.Request.HttpMethod = "POST" AndAlso context.Request.Form("UserCode") <> "" Then
                context.Session("UserCode") = context.Request.Form("UserCode")
                context.Session("HoCode") = context.Request.Form("HoCode")
                context.Session("OutletCode") = context.Request.Form("OutletCode")
                context.Response.Redirect(returnUrl, False)
                Return
            End If
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
                "<form method=""post"" action=""/SignIn.ashx?ReturnUrl=" & HttpUtility.HtmlAttributeEncode(HttpUtility.UrlEncode(returnUrl)) & """>" &
                "<p>User code <input id=""UserCode"" name=""UserCode"" /></p>" &
                "<p>Hospital code <input id=""HoCode"" name=""HoCode"" value=""HO1"" /></p>" &
                "<p>Outlet code <input id=""OutletCode"" name=""OutletCode"" /></p>" &
                "<p><input type=""submit"" id=""SignInButton"" value=""Sign in"" /></p></form></body></html>")
        End Sub

    End Class

End Namespace
