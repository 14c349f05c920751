' STAND-IN: the hospital system's patient registration, which is not part of this code. It only lets
' the page's "New" button run: a form of name, sex and date of birth; when both name and date are
' given it adds a patient row under the first number R1, R2, ... not yet used, hands that number to
' the page that opened it (funPatientpopclose of its client script) and closes. No other details.
Namespace Stubs

    Public Class PatientRegistration
        Implements IHttpHandler

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim name As String = If(context.Request.Form("Name"), "").Trim()
            Dim dob As Date
            context.Response.ContentType = "text/html"
            If context.Request.HttpMethod = "POST" AndAlso name <> "" AndAlso
                Date.TryParseExact(context.Request.Form("Dob"), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dob) Then
                Dim ptNo As String = GetTable("INSERT INTO patient (pt_no, ptc_ptname, ptc_sex, ptd_dob) " &
                    "SELECT 'R' || min(n), @p0, @p1, @p2 FROM generate_series(1, (SELECT count(*) + 1 FROM patient)) n " &
                    "WHERE NOT EXISTS (SELECT 1 FROM patient WHERE pt_no = 'R' || n) RETURNING pt_no",
                    name, context.Request.Form("Sex"), dob).Rows(0)("pt_no").ToString()
                context.Response.Write("<!DOCTYPE html><html><body><script type=""text/javascript"">window.opener.funPatientpopclose('" &
                    HttpUtility.JavaScriptStringEncode(ptNo) & "', '', '" & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss tt", Globalization.CultureInfo.InvariantCulture) &
                    "'); window.close();</script></body></html>")
                Return
            End If
            context.Response.Write("<!DOCTYPE html><html><head><title>Patient registration (stand-in)</title></head><body>" &
                If(context.Request.HttpMethod = "POST", "<p id=""RegMessage"">Enter the name and the date of birth.</p>", "") &
                "<form method=""post"" action=""/PatientRegistration.ashx"">" &
                "<p>Name <input id=""Name"" name=""Name"" value=""" & HttpUtility.HtmlAttributeEncode(name) & """ /></p>" &
                ("<p>Sex <select id=""Sex"" name=""Sex""><option value=""M"">Male</option><option value=""F"">Female</option>" &
                "<option value=""T"">Transgender</option><option value=""O"">Other</option></select></p>").Replace(
                    "value=""" & context.Request.Form("Sex") & """>", "value=""" & context.Request.Form("Sex") & """ selected>") &
                "<p>Date of birth <input type=""date"" id=""Dob"" name=""Dob"" value=""" & HttpUtility.HtmlAttributeEncode(context.Request.Form("Dob")) & """ /></p>" &
                "<p><input type=""submit"" id=""RegisterButton"" value=""Register"" /></p></form></body></html>")
        End Sub

    End Class

End Namespace
