''' <summary>Picking the patient: search by id, the page opened for a patient, the number web method.</summary>
Public Class PatientTests

    ''' <summary>
    ''' Search types the id and presses btnsearch in one postback, returning the HTML so tests can
    ''' look for the warning scripts.
    ''' </summary>
    Private Shared Function Search(ByVal page As PageClient, ByVal ptNo As String) As String
        Return page.Click("btnsearch", New Dictionary(Of String, String) From {{"txtpatientId", ptNo}})
    End Function

    <Fact>
    Public Sub SearchFillsTheHeaderOfAnAdmittedPatient()
        ' The birth date is 34 years and 2 months back, which is why the header's age reads 34Y
        ' 2M.
        Dim doc = Doctor("Dr Ann Lee"), ptNo = Patient("john mathew", "M", Date.Today.AddYears(-34).AddMonths(-2))
        Dim ipNo = Admission(ptNo, "HO1", doc)
        Dim page As New PageClient()
        page.SignIn()
        page.Open()
        ' The id is searched in lower case, yet the box is expected to show ptNo as created.
        Search(page, ptNo.ToLower())
        Assert.Equal(ptNo, page.ValueOf("txtpatientId"))
        ' Runs of spaces and non-breaking spaces collapse to one space, so only the words and
        ' separators are compared.
        Assert.Equal("John Mathew , Male / 34Y 2M", Text.RegularExpressions.Regex.Replace(page.ValueOf("Div_Patient_Name"), "[\s\u00A0]+", " "))
        Assert.Equal(ipNo, page.ValueOf("Div_IP_Number"))
        Assert.Equal("Ward One", page.ValueOf("Div_Nursing_Station"))
        Assert.Equal("12A", page.ValueOf("Div_Bed_Number"))
        Assert.Equal("Semi Private", page.ValueOf("Div_Room_Type"))
        Assert.Equal("Fracture", page.ValueOf("Div_Sur_Req_Admis_Reason"))
        Assert.Equal("04/03/2026 09:30:00 AM", page.ValueOf("Div_Admission_Date"))
        ' The name shows in upper case, while hiddocode holds the code that Doctor returned.
        Assert.Equal("DR ANN LEE", page.ValueOf("txtReq_Docname"))
        Assert.Equal(doc, page.ValueOf("hiddocode"))
    End Sub

    <Fact>
    Public Sub SearchWarnsOnAnEmptyOrUnknownId()
        Dim page As New PageClient()
        page.SignIn()
        page.Open()
        ' A lone space counts as an empty id and gets a different warning from an id that is not
        ' found.
        Assert.Contains("ShowError('Warning','Please enter a valid patient id ');", Search(page, " "))
        Assert.Contains("ShowError('Warning','Invalid patient id');", Search(page, Key("NOPE")))
        ' After both failed searches the header name cell must still be empty.
        Assert.Equal("", page.ValueOf("Div_Patient_Name"))
    End Sub

    <Fact>
    Public Sub SearchLeavesTheIpNumberEmptyWhenNotAdmitted()
        Dim ptNo = Patient("mary joseph", "F", Date.Today.AddYears(-40))
        Dim page As New PageClient()
        page.SignIn()
        page.Open()
        Search(page, ptNo)
        ' Only the text before the first comma is compared, with non-breaking spaces made plain,
        ' leaving out gender and age.
        Assert.Equal("Mary Joseph", page.ValueOf("Div_Patient_Name").Split(","c)(0).Replace(ChrW(160), " ").Trim())
        Assert.Equal("", page.ValueOf("Div_IP_Number"))
        Assert.Equal("", page.ValueOf("Div_Nursing_Station"))
    End Sub

    <Fact>
    Public Sub OpensForAPatientGivenInTheQueryString()
        Dim doc = Doctor("Dr Ken Roy"), ptNo = Patient("asha", "F", Date.Today.AddYears(-20))
        Dim ipNo = Admission(ptNo, "HO1", doc)
        Dim page As New PageClient()
        page.SignIn()
        ' The query is kept in page.Query, so later postbacks go to the same address with these
        ' parameters.
        page.Open("?Pt_No=" & ptNo & "&IpNo=" & ipNo & "&AdmitDate=04/04/2026&DoCode=" & doc)
        ' Opened this way, no patient id box is rendered; the number appears in lblPtno instead.
        Assert.Null(page.ValueOf("txtpatientId"))
        Assert.Equal(ptNo, page.ValueOf("lblPtno"))
        Assert.Equal(ipNo, page.ValueOf("Div_IP_Number"))
        Assert.Equal("DR KEN ROY", page.ValueOf("txtReq_Docname"))
        Assert.Contains("ConfirmSurgeryRequest('" & ptNo & "');", page.Html)
    End Sub

    <Fact>
    Public Sub PatientNumberConvertWebMethodGivesTheStoredForm()
        Dim page As New PageClient()
        page.SignIn()
        ' The value posted is spaced and lower case; the reply wraps the result in a d property,
        ' as ASP.NET page methods do.
        Assert.Equal("{""d"":""P1""}", page.PostJson("PatientNumberConvert", "{""value"":"" p1 ""}"))
    End Sub

    <Fact>
    Public Sub GenderAndAgeTextShowsOnlyTheNonZeroParts()
        Dim page As New PageClient()
        page.SignIn()
        page.Open()
        ' Five months and twelve days give no year part, so the text has no slash after the
        ' gender.
        Search(page, Patient("baby", "F", Date.Today.AddMonths(-5).AddDays(-12)))
        Assert.EndsWith("Female 5M 12D", page.ValueOf("Div_Patient_Name"))
        Search(page, Patient("sam", "T", Date.Today.AddYears(-3)))
        Assert.EndsWith("Transgender / 3Y", page.ValueOf("Div_Patient_Name"))
        Search(page, Patient("alex", "X", Date.Today.AddYears(-50)))
        Assert.EndsWith("Other / 50Y", page.ValueOf("Div_Patient_Name"))
    End Sub

    <Fact>
    Public Sub RequestingDoctorIsTheAdmittingOverThePatientsOverTheConsultations()
        ' The three patients add, in turn, a consultation, their own doctor and an admission, and
        ' each later source must win.
        Dim consultant = Doctor(Key("Dr C")), own = Doctor("Dr Own"), admitting = Doctor("Dr Admitting")
        Dim page As New PageClient()
        page.SignIn()
        page.Open()
        Dim onlyConsulted = Patient("one", "M", Date.Today.AddYears(-30))
        Consultation(onlyConsulted, "HO1", consultant)
        Search(page, onlyConsulted)
        ' With only a consultation, both the requesting and the consulting hidden fields hold the
        ' consultant's code.
        Assert.Equal(consultant, page.ValueOf("hiddocode"))
        Assert.Equal(consultant, page.ValueOf("hidConDocode"))
        Dim withOwn = Patient("two", "M", Date.Today.AddYears(-30), own)
        Consultation(withOwn, "HO1", consultant)
        Search(page, withOwn)
        Assert.Equal("DR OWN", page.ValueOf("txtReq_Docname"))
        Assert.Equal(own, page.ValueOf("hiddocode"))
        Dim admitted = Patient("three", "M", Date.Today.AddYears(-30), own)
        Consultation(admitted, "HO1", consultant)
        Admission(admitted, "HO1", admitting)
        Search(page, admitted)
        Assert.Equal("DR ADMITTING", page.ValueOf("txtReq_Docname"))
        Assert.Equal(admitting, page.ValueOf("hiddocode"))
    End Sub
End Class
