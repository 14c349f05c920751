Imports ComposeTests

''' <summary>Saving a request; listing, opening, editing and deleting earlier ones; the surgery-details web method.</summary>
Public Class RequestTests
    ''' <summary>
    ''' Every Save posts this value and the reopen test expects it back exactly; the database check
    ''' shows the day comes before the month.
    ''' </summary>
    Private Const SurDate As String = "20/12/2026 09:30 AM"

    ''' <summary>A patient's page with two coded surgeries, a diagnosis and an equipment item on the first, ready to save.</summary>
    Private Shared Function Composed(Optional ByVal hoCode As String = "HO1", Optional ByVal query As String = "") As PageClient
        ' The query is set after the page opens, so it only affects later postbacks, which
        ' PostBack sends to PagePath plus Query.
        Dim page = PageWithPatient(hoCode)
        If query <> "" Then page.Query = query
        Dim no As New Dictionary(Of String, String) From {{"ReqHead", "optNoHead"}}
        AddSurgery(page, Surgery(), "Knee", no)
        AddSurgery(page, Surgery(), "Hip", no)
        Sql("INSERT INTO diagnosis_master VALUES ('K35', '10', 'Acute appendicitis') ON CONFLICT DO NOTHING")
        ' The diagnosis row is inserted before the click so the posted code and version match a
        ' stored row; ON CONFLICT DO NOTHING lets later runs reuse it.
        page.Click("RptAddSurgery$ctl01$btnAddDiagnosis", New Dictionary(Of String, String) From {
            {"RptAddSurgery$ctl01$txtDiagnosisName", "Acute appendicitis"}, {"RptAddSurgery$ctl01$hidDiagnosisCode", "K35"}, {"RptAddSurgery$ctl01$hidMainDiagVersion", "10"}})
        Dim eq = Key("E")
        ' The equipment row is stored under the Key value before the click, so the posted
        ' hdnEQCODE names an existing row.
        Sql("INSERT INTO equipment VALUES (@p0, 'C-Arm')", eq)
        page.Click("RptAddSurgery$ctl01$btnaddEquipment", New Dictionary(Of String, String) From {{"RptAddSurgery$ctl01$txtEquipment", "C-Arm"}, {"RptAddSurgery$ctl01$hdnEQCODE", eq}, {"hidSlno", "1"}})
        Return page
    End Function

    ''' <summary>
    ''' Starts from the fixed surgery date and lets changes override or add fields; a Nothing value
    ''' reaches PostBack, which drops that field from the post.
    ''' </summary>
    Private Shared Function Save(ByVal page As PageClient, Optional ByVal changes As Dictionary(Of String, String) = Nothing) As String
        Dim fields As New Dictionary(Of String, String) From {{"txtSurDate", SurDate}}
        If changes IsNot Nothing Then
            For Each kv In changes
                fields(kv.Key) = kv.Value
            Next
        End If
        Return page.Click("btSave", fields)
    End Function

    ''' <summary>
    ''' Only rows with removed = 0 are counted, so a deleted request drops out even if its row
    ''' stays.
    ''' </summary>
    Private Shared Function Requests(ByVal ptNo As String) As Long
        Return CLng(Sql("SELECT count(*) FROM surgery_request WHERE pt_no = @p0 AND removed = 0", ptNo))
    End Function

    ''' <summary>
    ''' Searching first reloads the patient, so btnView lists that patient's requests; it returns
    ''' the list HTML.
    ''' </summary>
    Private Shared Function ViewList(ByVal page As PageClient, ByVal ptNo As String) As String
        page.Click("btnsearch", New Dictionary(Of String, String) From {{"txtpatientId", ptNo}})
        Return page.Click("btnView")
    End Function

    <Fact>
    Public Sub SavesANewRequestWithItsSurgeriesAndClearsThePage()
        Dim page = Composed()
        Dim ptNo = page.ValueOf("txtpatientId")
        ' The apostrophe in the pre-operative text checks that it reaches the database unchanged.
        Assert.Contains("ShowError('Info','Surgery request saved successfully')", Save(page, New Dictionary(Of String, String) From {{"RptAddSurgery$ctl01$txtPreOperative", "Patient's consent"}}))
        Dim reqNo = Sql("SELECT sr_slno FROM surgery_request WHERE pt_no = @p0", ptNo)
        Assert.Equal("Patient's consent", Sql("SELECT preop_instruct FROM surgery_request_line WHERE sr_slno = @p0 ORDER BY srl_slno LIMIT 1", reqNo))
        ' 09:30 AM in SurDate must come back as 9:30, with the day read before the month.
        Assert.Equal(New Date(2026, 12, 20, 9, 30, 0), Sql("SELECT surgery_date FROM surgery_request WHERE sr_slno = @p0", reqNo))
        ' One line for each of the two surgeries Composed added.
        Assert.Equal(2L, Sql("SELECT count(*) FROM surgery_request_line WHERE sr_slno = @p0", reqNo))
        ' string_agg joins the first line's resources in serial order into one string of
        ' type:resource pairs, so a single assertion checks them all; EQ has an empty resource
        ' type.
        Assert.Equal("SR:CHEIFSURG,AN:NONE,EQ:", Sql("SELECT string_agg(x.src_type || ':' || x.src_resourcetype, ',' ORDER BY x.srr_slno) FROM surgery_request_resource x " &
            "JOIN surgery_request_line l USING (srl_slno) WHERE l.sr_slno = @p0 AND l.srl_slno = (SELECT min(srl_slno) FROM surgery_request_line WHERE sr_slno = @p0)", reqNo))
        Assert.Equal("K35", Sql("SELECT g.ic_code FROM surgery_request_diagnosis g JOIN surgery_request_line l USING (srl_slno) WHERE l.sr_slno = @p0", reqNo))
        ' After the save the surgery rows and patient id are cleared, while hdnLastSaveSrSlno
        ' keeps the new request number.
        Assert.Empty(page.Values("hidSurNameCode"))
        Assert.Equal("", page.ValueOf("txtpatientId"))
        Assert.Equal(reqNo.ToString(), page.ValueOf("hdnLastSaveSrSlno"))
    End Sub

    <Fact>
    Public Sub InTheTheatreModuleTheSavedRequestIsNotKept()
        Dim page = Composed(query:="?Module=TH")
        Assert.Contains("ShowError('Info','Surgery request saved successfully')", Save(page))
        ' Under Module=TH neither hidden field keeps the saved request number.
        Assert.Equal("", page.ValueOf("hdnLastSaveSrSlno"))
        Assert.Equal("", page.ValueOf("hidPrevSlno"))
    End Sub

    <Fact>
    Public Sub ValidatePageRefusesAnIncompleteRequest()
        Dim page = Composed()
        Dim ptNo = page.ValueOf("txtpatientId")
        ' Each warning is paired with the changes that should cause it; Nothing removes
        ' chkNonConfirmed from the post, so the empty date is not excused.
        Dim refusals As New Dictionary(Of String, Dictionary(Of String, String)) From {
            {"Please enter patient id", New Dictionary(Of String, String) From {{"txtpatientId", ""}}},
            {"Please select requested doctor", New Dictionary(Of String, String) From {{"txtReq_Docname", ""}}},
            {"Please select surgery date", New Dictionary(Of String, String) From {{"txtSurDate", ""}, {"chkNonConfirmed", Nothing}}},
            {"Please enter Surgery", New Dictionary(Of String, String) From {{"RptAddSurgery$ctl02$TxtItemSurgeryName", ""}}},
            {"Please enter anticoagulant medicine name", New Dictionary(Of String, String) From {{"RptAddSurgery$ctl01$Req", "rdoYes"}}},
            {"Please enter Stop medicine before surgery", New Dictionary(Of String, String) From {{"RptAddSurgery$ctl01$Req", "rdoYes"}, {"RptAddSurgery$ctl01$txtMedicineName", "Warfarin"}}}}
        ' The doctor is read once, before any refused save, so every attempt reposts the same
        ' patient and doctor.
        Dim doctor = page.ValueOf("txtReq_Docname")
        For Each refusal In refusals
            ' Each attempt starts again from the valid patient and doctor, so only the current
            ' refusal's fields differ.
            Dim fields As New Dictionary(Of String, String) From {{"txtpatientId", ptNo}, {"txtReq_Docname", doctor}}
            For Each kv In refusal.Value
                fields(kv.Key) = kv.Value
            Next
            Assert.Contains("ShowError('Warning','" & refusal.Key & "');", Save(page, fields))
        Next
        ' Deleting the first listed surgeon of the first surgery row should make the next save
        ' fail on the surgeons check.
        page.ClickImage("RptAddSurgery$ctl01$RptSurgens$ctl01$ImgSDelete")
        Assert.Contains("ShowError('Warning','Please add surgeons');", Save(page))
        ' None of the refused saves may have written a request.
        Assert.Equal(0L, Requests(ptNo))
        ' A fresh page with no surgery added gets a different warning from one whose surgery name
        ' was blanked.
        Dim empty = PageWithPatient()
        Assert.Contains("ShowError('Warning','Please add surgery type and surgery name');", Save(empty))
    End Sub

    <Fact>
    Public Sub ValidatePageRefusesWhatTheHospitalRequires()
        ' Under this hospital's settings a save also needs an anaesthesia type, a diagnosis and an
        ' anaesthesiologist; each step supplies or removes one to reach the next warning.
        Dim page = Composed(Hospital("N", "Y", "Y", "Y", "Y", "N", "N"))
        Assert.Contains("ShowError('Warning','Please add anaesthesia Type');", Save(page))
        ' With the type code set on both rows, the save gets past the type check to the diagnosis
        ' check; Composed gave only the first row a diagnosis.
        Dim typed As New Dictionary(Of String, String) From {{"RptAddSurgery$ctl01$hidAnsTypeCode", "GA"}, {"RptAddSurgery$ctl02$hidAnsTypeCode", "GA"}}
        Assert.Contains("ShowError('Warning','Please add diagnosis');", Save(page, typed))
        ' The types stay posted, so removing the first row's first anaesthetist leads to the
        ' anaesthesiologist warning.
        page.ClickImage("RptAddSurgery$ctl01$RptAnsDoc$ctl01$imgaDelete")
        Assert.Contains("ShowError('Warning','Please add anaesthesiologist');", Save(page, typed))
    End Sub

    <Fact>
    Public Sub RefusesToSaveForAPatientWhoseStateStopsIt()
        Dim page = Composed()
        Dim ptNo = page.ValueOf("txtpatientId")
        ' Expiry is set after the page is composed, so the refusal comes from the check made when
        ' saving.
        Sql("UPDATE patient SET ptd_expired = now() WHERE pt_no = @p0", ptNo)
        Assert.Contains("ShowError('Error','Surgery request not saved/udpdated, patient is expired');", Save(page))
        Assert.Equal(0L, Requests(ptNo))
    End Sub

    <Fact>
    Public Sub ListsTheRequestsOfThePatient()
        Dim page = Composed()
        Dim ptNo = page.ValueOf("txtpatientId")
        ' Saved as non-confirmed with no date; both surgeries of the one request are listed, hence
        ' each count of 2.
        Save(page, New Dictionary(Of String, String) From {{"txtSurDate", ""}, {"chkNonConfirmed", "on"}})
        Dim html = ViewList(page, ptNo)
        Assert.Contains("$( '#divPrevious' ).css( 'display','inherit' );", html)
        Assert.Equal(2, page.Values("hidReqNo").Count)
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(html, "white-space: initial;"">\s*Non-Confirmed").Count)
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(html, "title=""Multiple Surgery Request"" class=""Legend "" style='display:block").Count)
        Assert.Equal(2, page.Values("imgView").Count)
        ' Setting rq_status to S in the database keeps both rows listed but removes their view and
        ' delete buttons.
        Sql("UPDATE surgery_request SET rq_status = 'S' WHERE pt_no = @p0", ptNo)
        ViewList(page, ptNo)
        Assert.Equal(2, page.Values("hidReqNo").Count)
        Assert.Empty(page.Values("imgView"))
        Assert.Empty(page.Values("ImgbtnDel"))
        ' A client that never searched a patient is refused the list.
        Dim nobody As New PageClient()
        nobody.SignIn()
        nobody.Open()
        Assert.Contains("ShowError('Warning','Please select a patient');", nobody.Click("btnView"))
    End Sub

    <Fact>
    Public Sub OpensAnEarlierRequestAndSavesItAgainAsAnUpdate()
        Dim page = Composed(Hospital("N", "N", "N", "Y", "Y", "N", "Y"))
        Dim ptNo = page.ValueOf("txtpatientId")
        ' These values are posted already HTML-encoded; FormFields decodes once on reading, so
        ' getting these strings back shows the entities were stored as typed.
        Dim texts As New Dictionary(Of String, String) From {{"RptAddSurgery$ctl01$txtremarks", "Fasting &amp; consent"},
            {"RptAddSurgery$ctl01$txtPreOperative", "Nil &lt; 6h"}, {"RptAddSurgery$ctl01$txtSigMedProbs", "Asthma &amp; COPD"}}
        Save(page, texts)
        Dim reqNo = Sql("SELECT sr_slno FROM surgery_request WHERE pt_no = @p0", ptNo).ToString()
        ViewList(page, ptNo)
        ' The first row's view image opens the request, and both surgery rows then carry its
        ' serial in hdnSrSlno.
        page.ClickImage("RptItemDetails$ctl01$imgView")
        Assert.Equal({reqNo, reqNo}, page.Values("hdnSrSlno"))
        Assert.Equal(SurDate, page.ValueOf("txtSurDate"))
        Assert.Equal("Dr Anaes", page.ValueOf("TxtAnaesthesiologist"))
        ' Surgeons of both rows are summed, so only the total of two is fixed, not which row holds
        ' them.
        Assert.Equal(2, page.Texts("RptAddSurgery_ctl02_RptSurgens").Count + page.Texts("RptAddSurgery_ctl01_RptSurgens").Count)
        Assert.Equal({"C-Arm"}, page.Texts("RptAddSurgery_ctl01_rptEquipmentHead"))
        Assert.Equal(texts.Values, texts.Keys.Select(Function(name) page.FormFields()(name)))
        ' Saving an opened request updates it: the count stays at one and the new remark reaches
        ' its lines.
        Assert.Contains("ShowError('Info','Surgery request updated successfully')", Save(page, New Dictionary(Of String, String) From {{"RptAddSurgery$ctl02$txtremarks", "second look"}}))
        Assert.Equal(1L, Requests(ptNo))
        ' sr_slno is cast to text because reqNo was made a string.
        Assert.Equal("second look", Sql("SELECT max(remarks) FROM surgery_request_line WHERE sr_slno::text = @p0", reqNo))
    End Sub

    <Fact>
    Public Sub TenSurgeonsAndAnaesthetistsKeepTheirTypesWhenAddedAndOpenedAgain()
        ' All doctors below go to the first surgery row; posted names use dollar signs, while the
        ' ids Texts reads use underscores.
        Const Row As String = "RptAddSurgery$ctl01$"
        Dim page = PageWithPatient()
        Dim ptNo = page.ValueOf("txtpatientId")
        AddSurgery(page, Surgery(), "Knee", New Dictionary(Of String, String) From {{"ReqHead", "optNoHead"}})
        ' Nine of each are added, Dr S2 to Dr S10 and Dr A2 to Dr A10, one postback per doctor.
        For n = 2 To 10
            Dim surgeon As New Dictionary(Of String, String) From {{Row & "txtDSurName", "Dr S" & n}, {Row & "hidSurDocCode", Doctor("Dr S" & n)}}
            ' At n = 3 the types of the second listed surgeon and anaesthetist, ctl02, change with
            ' the add; the asserts expect these to be Dr S2 and Dr A2, kept through all later
            ' adds.
            If n = 3 Then
                surgeon(Row & "RptSurgens$ctl02$cmbSurDoctorType") = "ASTSURG01"
                surgeon(Row & "RptAnsDoc$ctl02$cmbAnesDoctorType") = "SECONDANAS"
            End If
            page.Click(Row & "btnaddSurgens", surgeon)
            page.Click(Row & "btnaddans", New Dictionary(Of String, String) From {{Row & "TxtDAnsName", "Dr A" & n}, {Row & "hidAnsDocCode", Doctor("Dr A" & n)}})
        Next
        ' typeFor takes the doctor's position among the rendered names and reads the selected type
        ' at that position, relying on both lists following page order; an unrendered name gives
        ' index -1 and throws.
        Dim typeFor = Function(list As String, dropDown As String, name As String) page.Selected(dropDown)(page.Texts("RptAddSurgery_ctl01_" & list).IndexOf(name))
        Dim types = Function() {typeFor("RptSurgens", "cmbSurDoctorType", "Dr S2"), typeFor("RptSurgens", "cmbSurDoctorType", "Dr S10"),
                                typeFor("RptAnsDoc", "cmbAnesDoctorType", "Dr A2"), typeFor("RptAnsDoc", "cmbAnesDoctorType", "Dr A10")}
        ' Only the rows changed at n = 3 differ; the last added keeps NONE.
        Assert.Equal({"ASTSURG01", "NONE", "SECONDANAS", "NONE"}, types())
        Save(page)
        ViewList(page, ptNo)
        page.ClickImage("RptItemDetails$ctl01$imgView")
        ' The same four types must return after saving and reopening.
        Assert.Equal({"ASTSURG01", "NONE", "SECONDANAS", "NONE"}, types())
    End Sub

    <Fact>
    Public Sub DeletesAnEarlierRequestAfterConfirmation()
        Dim page = Composed()
        Dim ptNo = page.ValueOf("txtpatientId")
        Save(page)
        ViewList(page, ptNo)
        ' Pressing delete only asks for confirmation; the request still counts until the
        ' confirming postback.
        Dim html = page.ClickImage("RptItemDetails$ctl01$ImgbtnDel")
        Assert.Matches("Confirmation\('Are you sure to Delete Surgery Request No:\d+, Surgery:Surgery S\w+'\);", html)
        Assert.Equal(1L, Requests(ptNo))
        ' The confirmation is answered by a postback whose __EVENTTARGET is btnCancel, with no
        ' field changes, and that deletes the request.
        Assert.Contains("ShowError('Info','Surgery request deleted successfully')", page.PostBack(New Dictionary(Of String, String), "btnCancel"))
        Assert.Equal(0L, Requests(ptNo))
        ViewList(page, ptNo)
        Assert.Empty(page.Values("hidReqNo"))
    End Sub

    <Fact>
    Public Sub CheckSurgeryDetailsWebMethodListsThePatientsRequests()
        Dim page = Composed()
        Dim ptNo = page.ValueOf("txtpatientId")
        Save(page)
        ' The patient number goes inside paramData under the key Pt_No.
        Dim json = page.PostJson("CheckSurgeryDetails", "{""paramData"":{""Pt_No"":""" & ptNo & """}}")
        Assert.StartsWith("{""d"":{""success"":""True"",""Detail"":""\u003ctable id=\u0027tblSurgery\u0027", json)
        Assert.Contains("Normal", json)
        Assert.EndsWith(",""Count"":""1""}}", json)
        ' An unknown patient gets only the success message, with no Detail or Count.
        Assert.Equal("{""d"":{""success"":""No data found..""}}", page.PostJson("CheckSurgeryDetails", "{""paramData"":{""Pt_No"":""" & Key("NONE") & """}}"))
    End Sub
End Class
