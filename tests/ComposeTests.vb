''' <summary>Composing a request: surgeries, surgeons, anaesthetists, diagnoses, equipment, apply to all.</summary>
Public Class ComposeTests
    ''' <summary>
    ''' Post-back name prefix of the repeater's header row (ctl00), which holds the add-surgery
    ''' inputs; element ids use "_" where names use "$".
    ''' </summary>
    Private Const Header As String = "RptAddSurgery$ctl00$"

    ''' <summary>A page signed in for the hospital, with an admitted patient (requesting doctor "DR REQ ...") searched.</summary>
    Friend Shared Function PageWithPatient(Optional ByVal hoCode As String = "HO1") As PageClient
        ' The requesting doctor gets a unique "Dr Req ..." name, which later tests read from
        ' txtReq_Docname as the default chief surgeon.
        Dim ptNo = Patient("pat", "M", Date.Today.AddYears(-30))
        Admission(ptNo, hoCode, Doctor(Key("Dr Req ")))
        Dim page As New PageClient()
        page.SignIn(hoCode)
        ' The page must be signed in and opened before btnsearch can post the patient number.
        page.Open()
        page.Click("btnsearch", New Dictionary(Of String, String) From {{"txtpatientId", ptNo}})
        Return page
    End Function

    Friend Shared Function Surgery() As String
        Dim code = Key("S")
        ' Each call inserts a surgery with a unique code, the name "Surgery " plus that code, and
        ' a NULL duration.
        Sql("INSERT INTO surgery VALUES (@p0, @p1, NULL, '44950', 'alias')", code, "Surgery " & code)
        Return code
    End Function

    ''' <summary>
    ''' Posts a full add-row form with type, name, code, a duration of 45, anaesthesia type and
    ''' anaesthesiologist, and returns the response HTML so tests can look for ShowError calls.
    ''' </summary>
    Friend Shared Function AddSurgery(ByVal page As PageClient, ByVal code As String, ByVal name As String, Optional ByVal more As Dictionary(Of String, String) = Nothing) As String
        Dim fields As New Dictionary(Of String, String) From {{"RptAddSurgery_TxtSurgeryType", "General"}, {"RptAddSurgery_TxtSurgeryName", name},
            {Header & "hidSurgeryCode", code}, {Header & "hidSurgeryDuration", "45"}, {"TxtAnaesthesiaType", "General"}, {"hdnAnasthTypecode", ""},
            {"TxtAnaesthesiologist", "Dr Anaes"}, {"hdnanasthCode", Doctor("Dr Anaes")}}
        ' Entries in more replace defaults by key or add new ones; for example
        ' {"TxtAnaesthesiaType", ""} blanks the anaesthesia type.
        If more IsNot Nothing Then
            For Each kv In more
                fields(kv.Key) = kv.Value
            Next
        End If
        Return page.ClickImage(Header & "imgAdd", fields)
    End Function

    ''' <summary>
    ''' Added rows start after the header row at ctl00: item 0 gives "RptAddSurgery$ctl01$" and item
    ''' 9 gives "RptAddSurgery$ctl10$".
    ''' </summary>
    Private Shared Function Row(ByVal item As Integer) As String
        Return "RptAddSurgery$ctl" & (item + 1).ToString("00") & "$"
    End Function

    <Fact>
    Public Sub AddsACodedSurgeryWithTheChiefSurgeonAnaesthesiologistAndLists()
        Dim page = PageWithPatient(Hospital("N", "N", "N", "Y", "Y", "N", "Y"))
        Dim code = Surgery()
        AddSurgery(page, code, "Surgery " & code)
        Assert.Equal({"Surgery " & code}, page.Texts("RptAddSurgery_ctl01_lblSurName"))
        ' The first row's single surgeon is the requesting doctor, typed as chief surgeon, with
        ' the posted anaesthesiologist.
        Assert.Equal({page.ValueOf("txtReq_Docname")}, page.Texts("RptAddSurgery_ctl01_RptSurgens"))
        Assert.Equal({"CHEIFSURG"}, page.Selected("RptSurgens$ctl01$cmbSurDoctorType"))
        Assert.Equal({"Dr Anaes"}, page.Texts("RptAddSurgery_ctl01_RptAnsDoc"))
        ' The three option lists are checked by one known entry each in the rendered HTML.
        Assert.Contains("<option value=""CC"">Clean-Contaminated</option>", page.Html)
        Assert.Contains("<option value=""IN"">Insurance</option>", page.Html)
        Assert.Contains("<option value=""LI"">Lithotomy</option>", page.Html)
        ' The one added row is marked primary.
        Assert.Equal({"Y"}, page.Values("hdnPrimary"))
    End Sub

    <Fact>
    Public Sub AddsAFreeTextSurgery()
        Dim page = PageWithPatient()
        ' Code and name are empty, and chkFreeText with txtSurgeryText supplies the surgery, which
        ' leaves an empty code on the row.
        AddSurgery(page, "", "", New Dictionary(Of String, String) From {{"chkFreeText", "on"}, {"txtSurgeryText", "Arthroscopy of the knee"}})
        Assert.Contains("Arthroscopy of the knee</textarea>", page.Html)
        Assert.Equal({""}, page.Values("hidSurNameCode"))
    End Sub

    <Fact>
    Public Sub AddSurgeryWarnings()
        Dim page = PageWithPatient()
        ' A typed name without a code is rejected; with free text on, a blank text is rejected.
        Assert.Contains("ShowError('Warning','Select a valid surgery');", AddSurgery(page, "", "Knee scope"))
        Assert.Contains("ShowError('Warning','Surgery name cannot be blank');", AddSurgery(page, "", "", New Dictionary(Of String, String) From {{"chkFreeText", "on"}}))
        Dim code = Surgery()
        ' Answering yes in ReqHead then requires first the medicine name and then the
        ' stop-medicine entry.
        Assert.Contains("ShowError('Warning','Please enter anticoagulant medicine name');", AddSurgery(page, code, "Knee", New Dictionary(Of String, String) From {{"ReqHead", "optYesHead"}}))
        Assert.Contains("ShowError('Warning','Please enter Stop medicine before surgery');", AddSurgery(page, code, "Knee", New Dictionary(Of String, String) From {{"ReqHead", "optYesHead"}, {"txtMedicineNameHead", "Warfarin"}}))
        ' None of the four warnings added a row.
        Assert.Empty(page.Values("hidSurNameCode"))
        Dim no As New Dictionary(Of String, String) From {{"ReqHead", "optNoHead"}}
        AddSurgery(page, code, "Knee", no)
        ' Adding the same code again is refused, so only one row remains.
        Assert.Contains("ShowError('Warning','Surgery already added');", AddSurgery(page, code, "Knee", no))
        Assert.Single(page.Values("hidSurNameCode"))
    End Sub

    <Fact>
    Public Sub AddSurgeryRequiresAnaesthesiaWhenTheHospitalDoes()
        Dim page = PageWithPatient(Hospital("N", "Y", "N", "Y", "Y", "N", "N"))
        Dim code = Surgery()
        ' Under these hospital flags a blank anaesthesia type or anaesthesiologist blocks the add.
        Assert.Contains("ShowError('Warning','Anaesthesia Type cannot be blank');", AddSurgery(page, code, "Knee", New Dictionary(Of String, String) From {{"TxtAnaesthesiaType", ""}}))
        Assert.Contains("ShowError('Warning','Anaesthesiologist cannot be blank');", AddSurgery(page, code, "Knee", New Dictionary(Of String, String) From {{"TxtAnaesthesiologist", ""}}))
        Assert.Empty(page.Values("hidSurNameCode"))
    End Sub

    <Fact>
    Public Sub SurgeonsAreAddedOnceAndDeleted()
        Dim page = PageWithPatient()
        AddSurgery(page, Surgery(), "Knee")
        Dim doc = Doctor("Dr Second")
        ' A surgeon name without hidSurDocCode is reported as blank, so the hidden code is what
        ' counts.
        Assert.Contains("ShowError('Warning','Surgeon name cannot be blank');", page.Click(Row(0) & "btnaddSurgens", New Dictionary(Of String, String) From {{Row(0) & "txtDSurName", "Dr Second"}}))
        Dim add As New Dictionary(Of String, String) From {{Row(0) & "txtDSurName", "Dr Second"}, {Row(0) & "hidSurDocCode", doc}}
        page.Click(Row(0) & "btnaddSurgens", add)
        Assert.Equal(2, page.Texts("RptAddSurgery_ctl01_RptSurgens").Count)
        ' Serial numbers run 1, 2 in order of adding, and deleting the second (ctl02) leaves only
        ' 1.
        Assert.Equal({"1", "2"}, page.Values("hidSurItemSlno"))
        Assert.Contains("ShowError('Warning','Doctor already exist');", page.Click(Row(0) & "btnaddSurgens", add))
        page.ClickImage(Row(0) & "RptSurgens$ctl02$ImgSDelete")
        Assert.Equal({"1"}, page.Values("hidSurItemSlno"))
        Dim bare = PageWithPatient()
        ' Posting a blank txtReq_Docname with the first add leaves the row without the default
        ' chief surgeon.
        AddSurgery(bare, Surgery(), "Hip", New Dictionary(Of String, String) From {{"txtReq_Docname", ""}})
        ' On that row, a code with no name gets "Please add a doctor" instead of the blank-name
        ' warning.
        Assert.Contains("ShowError('Warning','Please add a doctor');", bare.Click(Row(0) & "btnaddSurgens", New Dictionary(Of String, String) From {{Row(0) & "hidSurDocCode", doc}}))
    End Sub

    <Fact>
    Public Sub AnaesthetistsAreAddedOnceAndDeleted()
        Dim page = PageWithPatient()
        AddSurgery(page, Surgery(), "Knee", New Dictionary(Of String, String) From {{"hdnanasthCode", Doctor("Dr Anaes")}})
        Dim add As New Dictionary(Of String, String) From {{Row(0) & "TxtDAnsName", "Dr Gas"}, {Row(0) & "hidAnsDocCode", Doctor("Dr Gas")}}
        page.Click(Row(0) & "btnaddans", add)
        ' The posted anaesthesiologist comes first, then the added one; deleting ctl01 removes the
        ' first.
        Assert.Equal({"Dr Anaes", "Dr Gas"}, page.Texts("RptAddSurgery_ctl01_RptAnsDoc"))
        Assert.Contains("ShowError('Warning','Doctor already exist');", page.Click(Row(0) & "btnaddans", add))
        page.ClickImage(Row(0) & "RptAnsDoc$ctl01$imgaDelete")
        Assert.Equal({"Dr Gas"}, page.Texts("RptAddSurgery_ctl01_RptAnsDoc"))
    End Sub

    <Fact>
    Public Sub DiagnosesAreAddedOnceDeletedAndLoaded()
        Dim page = PageWithPatient()
        AddSurgery(page, Surgery(), "Knee")
        ' ON CONFLICT DO NOTHING lets every test insert K35 without failing on an existing row.
        Sql("INSERT INTO diagnosis_master VALUES ('K35', '10', 'Acute appendicitis') ON CONFLICT DO NOTHING")
        Assert.Contains("ShowError('Warning','Diagnosis name cannot be blank');", page.Click(Row(0) & "btnAddDiagnosis"))
        Dim add As New Dictionary(Of String, String) From {{Row(0) & "txtDiagnosisName", "Acute appendicitis"}, {Row(0) & "hidDiagnosisCode", "K35"}, {Row(0) & "hidMainDiagVersion", "10"}}
        page.Click(Row(0) & "btnAddDiagnosis", add)
        Assert.Equal({"Acute appendicitis"}, page.Values("hiDiagName"))
        Assert.Contains("ShowError('Warning','Diagnosis already exists')", page.Click(Row(0) & "btnAddDiagnosis", add))
        page.ClickImage(Row(0) & "RptDiagnosis$ctl01$imgDiagDelete")
        Assert.Empty(page.Values("hiDiagName"))
        Assert.Contains("ShowError('Warning','No diagnosis to add');", page.Click(Row(0) & "btnLoadOp"))
        Dim ptNo = page.ValueOf("txtpatientId")
        ' A diagnosis is written for each inpatient row of this patient, with level 1 and type 2,
        ' for btnLoadIp to load.
        Sql("INSERT INTO patient_diagnosis (pt_no, ho_code, ip_no, ic_code, icc_version, pd_level, pd_type) " &
            "SELECT pt_no, ho_code, ip_no, 'K35', '10', '1', '2' FROM inpatient WHERE pt_no = @p0", ptNo)
        page.Click(Row(0) & "btnLoadIp")
        Assert.Equal({"Acute appendicitis"}, page.Values("hiDiagName"))
        Assert.Equal({"1"}, page.Selected("cmbDiagLevel"))
        ' Loading fills the name and selects the stored level and type in the row's lists.
        Assert.Equal({"2"}, page.Selected("cmbDiagType"))
    End Sub

    <Fact>
    Public Sub EquipmentIsAddedOnceAndDeleted()
        Dim page = PageWithPatient()
        AddSurgery(page, Surgery(), "Knee")
        Dim eq = Key("E")
        Sql("INSERT INTO equipment VALUES (@p0, 'C-Arm')", eq)
        Dim add As New Dictionary(Of String, String) From {{Row(0) & "txtEquipment", "C-Arm"}, {Row(0) & "hdnEQCODE", eq}, {"hidSlno", "1"}}
        page.Click(Row(0) & "btnaddEquipment", add)
        ' The second add of the same equipment code leaves a single entry.
        page.Click(Row(0) & "btnaddEquipment", add)
        Assert.Equal({"C-Arm"}, page.Texts("RptAddSurgery_ctl01_rptEquipmentHead"))
        page.ClickImage(Row(0) & "rptEquipmentHead$ctl01$ImgSDelete")
        Assert.Empty(page.Texts("RptAddSurgery_ctl01_rptEquipmentHead"))
    End Sub

    <Fact>
    Public Sub ASecondRowKeepsTheFirstRowsSurgeonsDiagnosesAndSelections()
        Dim page = PageWithPatient()
        AddSurgery(page, Surgery(), "Knee")
        Sql("INSERT INTO diagnosis_master VALUES ('K35', '10', 'Acute appendicitis') ON CONFLICT DO NOTHING")
        page.Click(Row(0) & "btnaddSurgens", New Dictionary(Of String, String) From {{Row(0) & "txtDSurName", "Dr Assist"}, {Row(0) & "hidSurDocCode", Doctor("Dr Assist")}})
        page.Click(Row(0) & "btnAddDiagnosis", New Dictionary(Of String, String) From {{Row(0) & "txtDiagnosisName", "Acute appendicitis"}, {Row(0) & "hidDiagnosisCode", "K35"}, {Row(0) & "hidMainDiagVersion", "10"}})
        ' The second AddSurgery also posts the first row's edits, a wound level D and a
        ' second-surgeon type ASTSURG01; the asserts show they survive the re-render.
        AddSurgery(page, Surgery(), "Hip", New Dictionary(Of String, String) From {{Row(0) & "cmbWoundLevel", "D"}, {Row(0) & "RptSurgens$ctl02$cmbSurDoctorType", "ASTSURG01"}})
        Assert.Equal(2, page.Values("hidSurNameCode").Count)
        Assert.Equal({page.ValueOf("txtReq_Docname"), "Dr Assist"}, page.Texts("RptAddSurgery_ctl01_RptSurgens"))
        ' The two surgeons keep their order and types: CHEIFSURG for the requesting doctor,
        ' ASTSURG01 for the added one.
        Assert.Equal({"CHEIFSURG", "ASTSURG01"}, page.Selected("RptAddSurgery$ctl01$RptSurgens$ctl01$cmbSurDoctorType").Concat(page.Selected("RptAddSurgery$ctl01$RptSurgens$ctl02$cmbSurDoctorType")))
        Assert.Equal({"Acute appendicitis"}, page.Values("hiDiagName"))
        Assert.Equal("D", page.Selected(Row(0) & "cmbWoundLevel").Single())
    End Sub

    <Fact>
    Public Sub TheSurgeonsSummaryListsOnlyChiefSurgeonsNotRemoved()
        Dim page = PageWithPatient()
        AddSurgery(page, Surgery(), "Knee")
        Dim chief = page.ValueOf("txtReq_Docname")
        page.Click(Row(0) & "btnaddSurgens", New Dictionary(Of String, String) From {{Row(0) & "txtDSurName", "Dr Chief Two"}, {Row(0) & "hidSurDocCode", Doctor("Dr Chief Two")}})
        page.Click(Row(0) & "btnaddSurgens", New Dictionary(Of String, String) From {{Row(0) & "txtDSurName", "Dr Assist"}, {Row(0) & "hidSurDocCode", Doctor("Dr Assist")}})
        ' Making the second surgeon a chief lists both chiefs joined by a comma in the summary,
        ' while the assistant is left out.
        AddSurgery(page, Surgery(), "Hip", New Dictionary(Of String, String) From {{Row(0) & "RptSurgens$ctl02$cmbSurDoctorType", "CHEIFSURG"}, {Row(0) & "RptSurgens$ctl03$cmbSurDoctorType", "ASTSURG01"}})
        Assert.Contains(chief & ",Dr Chief Two", page.Html)
        ' Flagging that second surgeon as removed drops it from the summary.
        AddSurgery(page, Surgery(), "Elbow", New Dictionary(Of String, String) From {{Row(0) & "RptSurgens$ctl02$hidSurRemoved", "1"}})
        Assert.DoesNotContain(chief & ",Dr Chief Two", page.Html)
    End Sub

    <Fact>
    Public Sub ApplyAllCopiesThePrimarysDetailsToEveryRow()
        Dim page = PageWithPatient()
        AddSurgery(page, Surgery(), "Knee")
        page.Click(Row(0) & "btnaddSurgens", New Dictionary(Of String, String) From {{Row(0) & "txtDSurName", "Dr Assist"}, {Row(0) & "hidSurDocCode", Doctor("Dr Assist")}})
        AddSurgery(page, Surgery(), "Hip")
        ' A new row starts with just the default surgeon, so apply-all has something to copy.
        Assert.Equal(1, page.Texts("RptAddSurgery_ctl02_RptSurgens").Count)
        ' The first row's wound level and remarks are posted together with the btnApplyAll
        ' post-back.
        Dim html = page.PostBack(New Dictionary(Of String, String) From {{Row(0) & "cmbWoundLevel", "CO"}, {Row(0) & "txtremarks", "fasting"}}, "btnApplyAll")
        Assert.Contains("ShowError('Info','Primary surgery details applied to all other surgery');", html)
        Assert.Equal(page.Texts("RptAddSurgery_ctl01_RptSurgens"), page.Texts("RptAddSurgery_ctl02_RptSurgens"))
        Assert.Equal({"CO", "CO"}, page.Selected("cmbWoundLevel"))
        ' The remarks must end up in both rows' textareas, hence two matches.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(html, ">\s*fasting</textarea>").Count)
    End Sub
End Class
