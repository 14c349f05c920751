''' <summary>The page opens in its host: signed in, with its controls; without sign-in, sent to sign in.</summary>
Public Class PageTests

    ''' <summary>
    ''' Each test uses its own PageClient, so its cookie container starts empty and the sign-in
    ''' below is the only session it holds.
    ''' </summary>
    <Fact>
    Public Sub OpensSignedInWithItsControls()
        Dim page As New PageClient()
        page.SignIn()
        ' Open keeps the body in page.Html for the checks below and returns the response so its
        ' status can be tested directly.
        Assert.Equal(Net.HttpStatusCode.OK, page.Open().StatusCode)
        Assert.Contains("<form method=""post"" action=""TheatreSurgeryRequest.aspx"" id=""form1"">", page.Html)
        Assert.NotNull(page.ValueOf("txtpatientId"))
        ' The regex needs name and id in this order before readonly, so the surgery date box must
        ' render that way.
        Assert.Matches("<input name=""txtSurDate"" id=""txtSurDate"" [^>]*readonly=""readonly""", page.Html)
        ' Singleline lets the lazy .*? cross line breaks and stop at this dropdown's own closing
        ' tag.
        Dim accommodation = Text.RegularExpressions.Regex.Match(page.Html, "<select name=""cmbAccomodationType"".*?</select>", Text.RegularExpressions.RegexOptions.Singleline).Value
        ' Assert.Equal compares element by element, so the options must also render in this order.
        Assert.Equal({"WD", "VI", "IN", "SS"}, Text.RegularExpressions.Regex.Matches(accommodation, "value=""(\w+)""").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToArray())
    End Sub

    <Fact>
    Public Sub NonConfirmedFollowsTheHospitalsSetting()
        ' The two hospitals differ only in the fifth setting, so the checkbox's presence follows
        ' from that one flag.
        Dim allowed As New PageClient()
        allowed.SignIn(Hospital("N", "N", "N", "Y", "Y", "N", "N"))
        allowed.Open()
        Assert.NotNull(allowed.ValueOf("chkNonConfirmed"))
        Dim refused As New PageClient()
        refused.SignIn(Hospital("N", "N", "N", "Y", "N", "N", "N"))
        refused.Open()
        ' ValueOf returns Nothing only when no element has that id, so this means the checkbox is
        ' absent, not unchecked.
        Assert.Null(refused.ValueOf("chkNonConfirmed"))
        Assert.Contains("$( '#txtSurDate' ).addClass( 'Mandatory' );", refused.Html)
    End Sub

    <Fact>
    Public Sub WithoutSignInSendsToSignIn()
        ' The handler does not follow redirects, so the 302 itself comes back with its Location.
        Dim r = New PageClient().Open()
        Assert.Equal(Net.HttpStatusCode.Found, r.StatusCode)
        Assert.StartsWith("/SignIn.ashx?ReturnUrl=", r.Headers.Location.OriginalString)
    End Sub
End Class

''' <summary>The page's static markup, read from its string resource.</summary>
Public Class MarkupTests

    <Fact>
    Public Sub HoldsTheElementsAndLabelsOfItsStaticMarkup()
        Dim page As New PageClient()
        page.SignIn()
        page.Open()
        For Each id In {"imgApplyAll", "divMessage", "divSelect", "divSelectFoot", "tblSurgeryDetails", "DivRightCloseButton", "btConfirmYes", "btConfirmNo"}
            ' Assert.Single needs exactly one match, so a duplicated id fails like a missing one.
            Assert.Single(Text.RegularExpressions.Regex.Matches(page.Html, "\bid=""" & id & """"))
        Next
        For Each label In {"Patient ID", "IP #", "Patient Name", "Nursing Station", "Admission Reason", "Admission Date", "Request Date", "Bed No",
                           "Room Type", "Request By", "Surgery Date", "Accommodation Type", "Surgery Type", "Surgery Name"}
            ' Whitespace beside tag brackets is stripped first, so a label indented or split over
            ' lines still matches.
            Assert.Contains(">" & label & "<", Text.RegularExpressions.Regex.Replace(page.Html, ">\s+|\s+<", Function(m) m.Value.Trim()))
        Next
    End Sub
End Class
