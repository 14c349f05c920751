Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' A browser of the Surgery Request page over HTTP, as started by scripts/start.sh: signs in through
''' the stand-in, opens the page, and posts it back with the fields the last response rendered.
''' </summary>
Public Class PageClient
    Public Const BaseUrl As String = "http://127.0.0.1:8080"
    Public Const PagePath As String = "/Theatre/TheatreSurgeryRequest.aspx"

    Private ReadOnly _client As HttpClient
    Public Property Html As String = ""
    Public Property Query As String = ""

    Public Sub New()
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(BaseUrl)}
    End Sub

    Public Sub SignIn(Optional ByVal hoCode As String = "HO1", Optional ByVal userCode As String = "U1", Optional ByVal outletCode As String = "OU1")
        Dim r = _client.PostAsync("/SignIn.ashx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {
            {"UserCode", userCode}, {"HoCode", hoCode}, {"OutletCode", outletCode}})).Result
        Assert.Equal(HttpStatusCode.Found, r.StatusCode)
    End Sub

    Public Function Open(Optional ByVal query As String = "") As HttpResponseMessage
        Me.Query = query
        Dim r = _client.GetAsync(PagePath & query).Result
        Html = r.Content.ReadAsStringAsync().Result
        Return r
    End Function

    ''' <summary>Posts the form back with its current fields, changed by the given ones.</summary>
    Public Function PostBack(ByVal changes As Dictionary(Of String, String), Optional ByVal eventTarget As String = "") As String
        Dim fields = FormFields()
        For Each kv In changes
            If kv.Value Is Nothing Then fields.Remove(kv.Key) Else fields(kv.Key) = kv.Value
        Next
        fields("__EVENTTARGET") = eventTarget
        Dim body = String.Join("&", fields.Select(Function(kv) HttpUtility.UrlEncode(kv.Key) & "=" & HttpUtility.UrlEncode(kv.Value)))
        Dim r = _client.PostAsync(PagePath & Query, New StringContent(body, Text.Encoding.UTF8, "application/x-www-form-urlencoded")).Result
        Html = r.Content.ReadAsStringAsync().Result
        Assert.Equal(HttpStatusCode.OK, r.StatusCode)
        Return Html
    End Function

    ''' <summary>Presses a submit button (its name) with the given field changes.</summary>
    Public Function Click(ByVal buttonName As String, Optional ByVal changes As Dictionary(Of String, String) = Nothing) As String
        Dim all As New Dictionary(Of String, String)(If(changes, New Dictionary(Of String, String)))
        all(buttonName) = "x"
        Return PostBack(all)
    End Function

    ''' <summary>Presses an image button (its name) with the given field changes.</summary>
    Public Function ClickImage(ByVal buttonName As String, Optional ByVal changes As Dictionary(Of String, String) = Nothing) As String
        Dim all As New Dictionary(Of String, String)(If(changes, New Dictionary(Of String, String)))
        all(buttonName & ".x") = "1"
        all(buttonName & ".y") = "1"
        Return PostBack(all)
    End Function

    Public Function PostJson(ByVal method As String, ByVal json As String) As String
        Dim r = _client.PostAsync(PagePath & "/" & method, New StringContent(json, Text.Encoding.UTF8, "application/json")).Result
        Return r.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>The fields a browser would post: inputs, checked boxes, text areas, selected options.</summary>
    Public Function FormFields() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim tag = m.Value, name = Attr(tag, "name"), type = If(Attr(tag, "type"), "text").ToLower()
            If name Is Nothing OrElse type = "submit" OrElse type = "image" OrElse type = "button" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not Regex.IsMatch(tag, "\schecked\b", RegexOptions.IgnoreCase) Then Continue For
            fields(name) = If(Attr(tag, "value"), If(type = "checkbox" OrElse type = "radio", "on", ""))
        Next
        For Each m As Match In Regex.Matches(Html, "<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim name = Attr(m.Groups(1).Value, "name")
            If name IsNot Nothing Then fields(name) = HttpUtility.HtmlDecode(m.Groups(2).Value.TrimStart(ChrW(13), ChrW(10)))
        Next
        For Each m As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim name = Attr(m.Groups(1).Value, "name")
            Dim options = Regex.Matches(m.Groups(2).Value, "<option\b[^>]*>", RegexOptions.IgnoreCase).Cast(Of Match)().Select(Function(o) o.Value).ToList()
            Dim chosen = If(options.FirstOrDefault(Function(o) o.Contains("selected")), options.FirstOrDefault())
            If name IsNot Nothing AndAlso chosen IsNot Nothing Then fields(name) = Attr(chosen, "value")
        Next
        Return fields
    End Function

    ''' <summary>The name of the first rendered element whose name ends with the given text.</summary>
    Public Function NameOf_(ByVal suffix As String, Optional ByVal index As Integer = 0) As String
        Dim names = Regex.Matches(Html, "name=""([^""]*" & Regex.Escape(suffix) & ")""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).Distinct().ToList()
        Return names(index)
    End Function

    ''' <summary>The value of the rendered element with this id, or its inner text.</summary>
    Public Function ValueOf(ByVal id As String) As String
        Dim m = Regex.Match(Html, "<(\w+)\b[^>]*\bid=""" & Regex.Escape(id) & """[^>]*>", RegexOptions.IgnoreCase)
        If Not m.Success Then Return Nothing
        Dim value = Attr(m.Value, "value")
        If value IsNot Nothing OrElse m.Groups(1).Value.ToLower() = "input" Then Return If(value, "")
        Dim inner = Regex.Match(Html.Substring(m.Index + m.Length), "^(.*?)</" & m.Groups(1).Value & ">", RegexOptions.Singleline)
        Return HttpUtility.HtmlDecode(Regex.Replace(inner.Groups(1).Value, "<[^>]*>", "")).Trim()
    End Function

    ''' <summary>The inner texts of the elements whose id starts with idStart, in page order.</summary>
    Public Function Texts(ByVal idStart As String) As List(Of String)
        Return Regex.Matches(Html, "<(span|label|div)\b[^>]*\bid=""" & Regex.Escape(idStart) & "[^""]*""[^>]*>([^<]*)<").Cast(Of Match)().Select(Function(m) HttpUtility.HtmlDecode(m.Groups(2).Value).Trim()).ToList()
    End Function

    ''' <summary>The values of the inputs whose name ends with nameEnd, in page order.</summary>
    Public Function Values(ByVal nameEnd As String) As List(Of String)
        Return Regex.Matches(Html, "<input\b[^>]*\bname=""[^""]*" & Regex.Escape(nameEnd) & """[^>]*>").Cast(Of Match)().Select(Function(m) If(Attr(m.Value, "value"), "")).ToList()
    End Function

    ''' <summary>The value of the selected option of each select whose name ends with nameEnd.</summary>
    Public Function Selected(ByVal nameEnd As String) As List(Of String)
        Return FormFields().Where(Function(kv) kv.Key.EndsWith(nameEnd) AndAlso Html.Contains("<select name=""" & kv.Key & """")).Select(Function(kv) kv.Value).ToList()
    End Function

    Private Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        Dim m = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(m.Success, HttpUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function
End Class
