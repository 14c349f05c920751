' Fills the theatre surgery request page from data-layer results. LoadPatientInfo finds the
' patient and admission, fills the header and doctor fields, and writes the patient id into
' txtpatientId. FillRepeater then reads that field to fetch master data, so patient info must be
' loaded first for the details grid to match the patient. FillRepeater binds the surgery repeater
' from an existing request or from the empty _DtList, and puts the distinct request details in
' RptItemDetails. BindDataTableColumns shapes _DtAllData for saving, and ShowMessage and the catch
' blocks report to the browser through registered scripts instead of throwing.
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class Theatre_TheatreSurgeryRequest
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Binds the surgery and details repeaters. With DtApList, the page shows an existing request;
    ''' with Nothing, the surgery repeater is bound to the empty _DtList.
    ''' </summary>
    Private Sub FillRepeater(Optional DtApList As DataTable = Nothing)
        Dim bll As New TheaterBLL()
        Try
            ' These columns give _DtList the schema that the surgery repeater binds against when
            ' no request table is passed in.
            _DtList.Columns.Add("SurgeryType")
            _DtList.Columns.Add("SurgeryTypeCode")
            _DtList.Columns.Add("SurgeryName")
            _DtList.Columns.Add("SurgeryCode")
            _DtList.Columns.Add("AnsType")
            _DtList.Columns.Add("AnsTypeCode")
            _DtList.Columns.Add("Remarks")
            _DtList.Columns.Add("Saved")
            If (DtApList IsNot Nothing) Then
                RptAddSurgery.DataSource = DtApList
                RptAddSurgery.DataBind()

                ' Only the first request row feeds the header fields and the assigned
                ' anaesthesiologist, so every surgery in the request shares them.
                If DtApList.Rows.Count > 0 Then
                    TxtAnaesthesiaType.Value = DtApList.Rows(0)("AnsType").ToString()
                    hdnAnasthTypecode.Value = DtApList.Rows(0)("AnsTypeCode").ToString()
                    txtPreOperative.Value = DtApList.Rows(0)("PreOperativeInstruct").ToString()
                    Dim DtAsgndResource As DataTable = bll.GetResourceAssignDet(DtApList.Rows(0)("ReqNo").ToString())
                    ' The filter keeps resources of type 'AN', sorted by SRN_ORDER.
                    ' CopyToDataTable throws on an empty row array, so the Length check must come
                    ' before it.
                    If DtAsgndResource.Select("TBC_TYPE='AN'", "SRN_ORDER").Length > 0 Then
                        Dim DtAnaAsgndResource As DataTable = DtAsgndResource.Select("TBC_TYPE='AN'", "SRN_ORDER").CopyToDataTable()
                        If DtAnaAsgndResource.Rows.Count > 0 Then
                            ' With SRN_ORDER sorting, row 0 is the anaesthesia resource with the
                            ' lowest order value.
                            TxtAnaesthesiologist.Value = DtAnaAsgndResource.Rows(0)("DOC_NAME").ToString()
                            hdnanasthCode.Value = DtAnaAsgndResource.Rows(0)("DO_CODE").ToString()
                        End If
                    End If
                End If

                ' The apply-all image appears only when at least one surgery row was bound.
                If RptAddSurgery.Items.Count > 0 Then

                    _genFun.RunScript(Me, "$('#imgApplyAll').show();", True)
                Else
                    _genFun.RunScript(Me, "$('#imgApplyAll').hide();", True)
                End If

                With RptAddSurgery
                    Dim i As Integer
                    ' Each repeater row gets the same priority, wound level, payment type,
                    ' position and anticoagulant values, all taken from the first request row.
                    ' With three bound surgeries, all three dropdown sets show row 0's values.
                    For i = 0 To RptAddSurgery.Items.Count - 1

                        DirectCast(.Items(i).FindControl("DdlSurPriority"), DropDownList).SelectedValue = DtApList.Rows(0)("Priority").ToString()
                        DirectCast(.Items(i).FindControl("cmbHeadPriority"), HtmlSelect).Value = DtApList.Rows(0)("PrioritySlno").ToString()
                        DirectCast(.Items(i).FindControl("cmbWoundLevel"), DropDownList).SelectedValue = DtApList.Rows(0)("WoundLevel").ToString()
                        DirectCast(.Items(i).FindControl("cmbPaymentType"), DropDownList).SelectedValue = DtApList.Rows(0)("PaymentType").ToString()
                        DirectCast(.Items(i).FindControl("cmbSurPosition"), DropDownList).SelectedValue = DtApList.Rows(0)("SS_CODE").ToString()

                        ' Any value other than "Y", including blank, selects No. Exactly one of
                        ' the two radio buttons ends up checked.
                        If DtApList.Rows(0)("Prc_Anticoagmedication").ToString() = "Y" Then
                            DirectCast(.Items(i).FindControl("rdoYes"), RadioButton).Checked = True
                            DirectCast(.Items(i).FindControl("rdoNo"), RadioButton).Checked = False
                        Else
                            DirectCast(.Items(i).FindControl("rdoYes"), RadioButton).Checked = False
                            DirectCast(.Items(i).FindControl("rdoNo"), RadioButton).Checked = True
                        End If
                        ' This is registered after the radios are set, so the client-side
                        ' anticoagulant handling sees the state chosen here. It is registered once
                        ' per row.
                        _genFun.RunScript(Me, "AnticoagulantCheck();", True)

                    Next
                End With
            Else
                ' With no request, the repeater binds to the empty _DtList and renders no rows.
                RptAddSurgery.DataSource = _DtList
                RptAddSurgery.DataBind()
            End If


            Dim dTable As DataTable

            ' The lookup uses the trimmed patient id from the page field, which LoadPatientInfo
            ' fills, so an empty field means the lookup runs without a patient id.
            dTable = bll.GetMasterData("", txtpatientId.Value.Trim, "", "", "")
            If (dTable.Rows.Count > 0) Then
                ' DBNull doctor values become empty strings before upper-casing, so a missing
                ' doctor clears the field instead of failing.
                txtReq_Docname.Value = StrConv(IIf(IsDBNull(dTable.Rows(0)("DoctorName")) = True, "", dTable.Rows(0)("DoctorName")), vbUpperCase)
                hiddocode.Value = IIf(IsDBNull(dTable.Rows(0)("DoctorCode")) = True, "", dTable.Rows(0)("DoctorCode"))
            End If

            'Grid Other Details
            Dim DtItemDetails As DataTable = dTable.Copy()
            Dim DistinctColumns() As String = {"ReqNo", "SurgeryName", "SurgeryCode", "SurgeryType", "SurgeryTypeCode", "DoctorCode",
                                               "DoctorName", "Priority", "AnsType", "SurgeryDate", "AnsTypeCode",
                                               "Remarks", "Saved", "Removed", "RQ_STATUS", "RequestStatus",
                                               "WoundLevel", "PaymentType", "SurgeryDuration", "SurgeryCptCode",
                                               "Assessmentstatus", "SRC_ASSESSTATUS",
                                               "SurgeryAliasName", "Reschedule", "Medical", "Surgical", "Obs", "AdmsnOthers",
                                               "AdmsnOthersDetails", "SRC_ACCOMODATIONTYPE", "Site", "Side",
                                               "SurgicalAssistant", "IsolationRoom", "PreAnaesthesiaApp",
                                               "BloodRequired", "NoofUnits", "Type", "BloodInvestigation",
                                               "SignificantMedical", "SS_CODE", "OtherDiagnosis", "PrioritySlno",
                                               "Prn_Stopmedicinedays", "Prc_Anticoagmedication", "Prc_Medicines", "TBD_DATE", "SurgeryFreeText", "cnt", "bookcnt"}

            Dim DistinctView As DataView = New DataView(DtItemDetails)
            ' ToTable with distinct=True keeps one row per unique combination of the listed
            ' columns. Two master rows that differ only in some other column collapse into one
            ' details row. Every listed column must exist in dTable, or ToTable throws and the
            ' catch below handles it.
            Dim DtDistinctList As DataTable = DistinctView.ToTable(True, DistinctColumns)

            ' The full, non-distinct master table is kept in ViewState so it survives postbacks.
            ' The grid only gets the distinct view.
            Me.ViewState("DataContent") = dTable

            RptItemDetails.DataSource = DtDistinctList
            RptItemDetails.DataBind()


        Catch ex As Exception
            ' Any failure above is logged with the method name and request URL, and the user sees
            ' only a generic error. Bindings done before the failure stay in place.
            Dim StrExp As String
            Dim _genFun As New GenFunction()
            StrExp = "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl
            _genFun.AddToLogFile(StrExp, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the save-request columns only while _DtAllData has none, so repeated calls leave the
    ''' schema unchanged instead of adding duplicate columns.
    ''' </summary>
    Sub BindDataTableColumns()
        If _DtAllData.Columns.Count = 0 Then
            'Create data table for save request
            _DtAllData.Columns.Add("Slno")
            _DtAllData.Columns.Add("ReqNo")
            _DtAllData.Columns.Add("SurgeryName")
            _DtAllData.Columns.Add("SurgeryCode")
            _DtAllData.Columns.Add("SurgeryType")
            _DtAllData.Columns.Add("SurgeryTypeCode")
            _DtAllData.Columns.Add("DoctorCode")
            _DtAllData.Columns.Add("DoctorName")
            _DtAllData.Columns.Add("Priority")
            _DtAllData.Columns.Add("AnsType")
            _DtAllData.Columns.Add("SurgeryDate")
            _DtAllData.Columns.Add("AnsTypeCode")
            _DtAllData.Columns.Add("Remarks")
            _DtAllData.Columns.Add("Saved")
            _DtAllData.Columns.Add("Removed")
            _DtAllData.Columns.Add("RQ_STATUS")
            _DtAllData.Columns.Add("RequestStatus")


            _DtAllData.Columns.Add("WoundLevel")
            _DtAllData.Columns.Add("PaymentType")
            _DtAllData.Columns.Add("SurgeryDuration")
            _DtAllData.Columns.Add("SurgeryCptCode")
            _DtAllData.Columns.Add("SurgeryAliasName")
            _DtAllData.Columns.Add("Reschedule")
            'Diagnosis
            _DtAllData.Columns.Add("Medical")
            _DtAllData.Columns.Add("Surgical")
            _DtAllData.Columns.Add("Obs")
            _DtAllData.Columns.Add("AdmsnOthers")
            _DtAllData.Columns.Add("AdmsnOthersDetails")
            _DtAllData.Columns.Add("SurgicalAssistant")
            _DtAllData.Columns.Add("IsolationRoom")
            _DtAllData.Columns.Add("PreAnaesthesiaApp")
            _DtAllData.Columns.Add("BloodRequired")
            _DtAllData.Columns.Add("BloodInvestigation")
            _DtAllData.Columns.Add("NoofUnits")
            _DtAllData.Columns.Add("Type")
            _DtAllData.Columns.Add("Site")
            _DtAllData.Columns.Add("Side")
            _DtAllData.Columns.Add("SignificantMedical")
            ' This column is named SSCODE here, while the request data read elsewhere uses
            ' SS_CODE.
            _DtAllData.Columns.Add("SSCODE")
            _DtAllData.Columns.Add("OtherDiagnosis")
            _DtAllData.Columns.Add("PrioritySlno")
            _DtAllData.Columns.Add("Prn_Stopmedicinedays")
            _DtAllData.Columns.Add("Prc_Anticoagmedication")
            _DtAllData.Columns.Add("Prc_Medicines")
            _DtAllData.Columns.Add("SurgeryFreeText")
            _DtAllData.Columns.Add("SurgeonName")
            _DtAllData.Columns.Add("Anaesthesiologist")
            _DtAllData.Columns.Add("PrimarySurgery")
            _DtAllData.Columns.Add("PreOperativeInstruct")

        End If
    End Sub

    ''' <summary>
    ''' An empty message clears and hides the message div. Any other message is shown, and by
    ''' default it fades out after six seconds.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim sMessageHTML As String
        Dim genFn As New GenFunction()

        If sMessage = "" Then
            sMessageHTML = "$('#divMessage').html('').hide();"
        Else
            ' JavaScriptStringEncode escapes quotes and control characters, so the message fits
            ' inside the single-quoted script literal. A message such as It's done does not end
            ' the string early.
            sMessageHTML = "$('#divMessage').html('" & HttpUtility.JavaScriptStringEncode(sMessage) & "');$('#divMessage').show();"

            If bAutoHide = True Then
                sMessageHTML = sMessageHTML & "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If

        ' This registers the built script through the GenFunction helper for the page.
        genFn.RunScript(Me, sMessageHTML, False)
    End Sub

    ''' <summary>
    ''' Fills the header for a patient. Without Ptno, the patient and IP number come
    ''' from the query string. With Ptno, the IP number is the patient's current admission.
    ''' </summary>
    Private Sub LoadPatientInfo(Optional ByVal SurgeryDate As Object = Nothing, Optional ByVal Reqno As String = "", Optional ByVal Removed As String = "", Optional ByVal Ptno As String = "")

        Dim sPatientName As String
        Dim sPatientGender As String = ""
        Dim sBedNumber As String
        Dim sIPNumber As String = ""
        Dim sSurgeon As String
        Dim sNursingStation As String

        Dim objPatientBLL As PatientBLL = New PatientBLL()
        Dim objInPatientBLL As InPatientBLL = New InPatientBLL()

        Dim dtTable As DataTable = New DataTable()
        Dim dtPatientInfo As DataTable = New DataTable()

        Dim sPatientId As String
        ' With no Ptno, both ids come from the query string, and missing keys become empty
        ' strings. With Ptno, the IP number is looked up, and a result of "N" leaves it empty, so
        ' bed details are skipped.
        If Ptno = "" Then
            sPatientId = IIf(IsNothing(Request("Pt_No")) = True, "", Request("Pt_No"))
            sIPNumber = IIf(IsNothing(Request("IpNo")) = True, "", Request("IpNo"))
        Else
            sPatientId = Ptno
            Dim iptNumber As String
            iptNumber = New InPatientBLL().GetCurrentIpNumber(sPatientId, Session("HoCode"))
            If iptNumber <> "N" Then
                sIPNumber = iptNumber
            End If

        End If

        Dim dtConDetails As New DataTable

        Try
            ' A blank patient id skips all lookups except the request date and surgery date
            ' handling below, and moves focus to the patient id box.
            If sPatientId.Trim().Length > 0 Then

                dtTable = objPatientBLL.GetPatientById(sPatientId, "", "", "", "")


                If (dtTable.Rows.Count > 0) Then
                    ' Consultation data sets the first doctor values. Later steps may overwrite
                    ' them: the patient's own doctor, then the admission doctor. The last source
                    ' that has data wins.
                    dtConDetails = New TheaterBLL().GetConsultationData(sPatientId, Session("HoCode").ToString())
                    If Not IsNothing(dtConDetails) AndAlso dtConDetails.Rows.Count > 0 Then
                        hidOpnKey.Value = (dtConDetails.Rows(0)("OPN_KEY"))
                        hidVscslno.Value = (dtConDetails.Rows(0)("VSC_SLNO"))
                        hidConDocode.Value = (dtConDetails.Rows(0)("DO_CODE"))
                        hidType.Value = (dtConDetails.Rows(0)("TYP"))
                        hdnLastSaveReqDoCode.Value = (dtConDetails.Rows(0)("DO_CODE"))

                        Dim objDoctorBll As New DoctorBLL
                        Dim dtDocDetails As DataTable = objDoctorBll.GetDatatable("", "", "", "")
                        If Not IsNothing(dtDocDetails) Then
                            ' Single quotes in the code are doubled so the DataTable filter
                            ' expression stays valid.
                            Dim slist = dtDocDetails.Select("[DoCode]='" & dtConDetails.Rows(0)("DO_CODE").ToString().Trim().Replace("'", "''") & "'")
                            If slist.Count > 0 Then
                                hiddocode.Value = dtConDetails.Rows(0)("DO_CODE")
                                txtReq_Docname.Value = StrConv(slist(0)("DocName"), vbUpperCase)
                            End If
                        End If

                    End If
                    hdnID.Value = sPatientId
                    sPatientName = StrConv(dtTable.Rows(0)("PTC_PTNAME"), VbStrConv.ProperCase)
                    txtpatientId.Value = sPatientId
                    Div_IP_Number.InnerText = sIPNumber

                    'Accessing the gender of the patient.
                    Select Case dtTable.Rows(0)("PTC_SEX")
                        Case "M"
                            sPatientGender = "Male"
                        Case "F"
                            sPatientGender = "Female"
                        Case "T"
                            sPatientGender = "Transgender"
                        Case "O"
                            sPatientGender = "Other"
                        Case Else
                            sPatientGender = "Other"
                    End Select
                    ' Zero parts of the age are skipped. A male aged 34 years, 2 months and 0 days
                    ' becomes "Male / 34Y 2M".
                    If dtTable.Rows(0)("PTN_YEARAGE") > 0 Then
                        If sPatientGender <> "" Then sPatientGender += " / "
                        sPatientGender = sPatientGender & dtTable.Rows(0)("PTN_YEARAGE") & "Y"
                    End If
                    If dtTable.Rows(0)("PTN_MONTHAGE") > 0 Then
                        If sPatientGender <> "" Then sPatientGender += " "
                        sPatientGender = sPatientGender & dtTable.Rows(0)("PTN_MONTHAGE") & "M"
                    End If
                    If dtTable.Rows(0)("PTN_DAYAGE") > 0 Then
                        If sPatientGender <> "" Then sPatientGender += " "
                        sPatientGender = sPatientGender & dtTable.Rows(0)("PTN_DAYAGE") & "D"
                    End If
                    ' Only the data is encoded. The &nbsp; separators and the span are meant as
                    ' markup.
                    Div_Patient_Name.InnerHtml = HttpUtility.HtmlEncode(sPatientName) + "&nbsp;,&nbsp;  <span>" + HttpUtility.HtmlEncode(sPatientGender) + "</span>"


                    ' A DBNull patient doctor clears the name field but keeps any doctor code set
                    ' from the consultation.
                    If Not IsDBNull(dtTable.Rows(0)("Doc_Name")) Then
                        txtReq_Docname.Value = StrConv(dtTable.Rows(0)("Doc_Name"), vbUpperCase)
                        hiddocode.Value = dtTable.Rows(0)("doctorcode")
                    Else
                        txtReq_Docname.Value = ""
                    End If


                    ' hidFocus holds the selector of the field that should get focus on the
                    ' client. It moves to the surgery date once a patient is found.
                    hidFocus.Value = "#txtSurDate"

                    Dim objdo As New DoctorBLL
                    Dim dt As DataTable = objdo.GetDatatable("", "", "", "")
                    If Not IsNothing(dt) Then
                        ' The last visited doctor is matched by name, not code. A match sets both
                        ' the consultation doctor code and the last-saved-request doctor code.
                        Dim slist = dt.Select("[DocName]='" & dtTable.Rows(0)("LastVisitedDoctor").ToString().Trim().Replace("'", "''") & "'")
                        If slist.Count > 0 Then
                            hidConDocode.Value = slist(0)("DoCode")
                            hdnLastSaveReqDoCode.Value = slist(0)("DoCode")
                        End If
                    End If

                Else
                    ' For an unknown patient id, the method warns and exits early, so the bed
                    ' info, request date and surgery date below are not filled.
                    _genFun.RunScript(Me, "ShowError('Warning','Invalid patient id');", False)
                    txtpatientId.Focus()
                    hidFocus.Value = "#txtpatientId"
                    Exit Sub
                End If
            Else
                hidFocus.Value = "#txtpatientId"
            End If

            ' Bed and admission details load only when an IP number is known. A matching admission
            ' overrides the doctor fields set earlier.
            If IsNothing(sIPNumber) = False AndAlso sIPNumber.Length > 0 Then
                dtPatientInfo = objInPatientBLL.GetPatientBedInfoById(sIPNumber, "")

                If dtPatientInfo.Rows.Count > 0 Then

                    Div_Admission_Date.InnerText = _genFun.GetDateString(CDate(dtPatientInfo.Rows(0)("Admission_Date")), "dd/MM/yyyy hh:mm:ss tt")
                    sSurgeon = dtPatientInfo.Rows(0)("Doctor_Name")
                    hiddocode.Value = dtPatientInfo.Rows(0)("Doctor_Code")
                    hdnLastSaveReqDoCode.Value = dtPatientInfo.Rows(0)("Doctor_Code")
                    txtReq_Docname.Value = StrConv(sSurgeon, vbUpperCase)
                    sNursingStation = dtPatientInfo.Rows(0)("Nursing_Station")
                    Div_Nursing_Station.InnerText = StrConv(sNursingStation, vbProperCase)

                    sBedNumber = dtPatientInfo.Rows(0)("Bed_Number")
                    Div_Bed_Number.InnerText = sBedNumber
                    hdnBdCode.Value = dtPatientInfo.Rows(0)("BdCode")

                    Dim RoomType As String = dtPatientInfo.Rows(0)("Room_Type")
                    Div_Room_Type.InnerText = StrConv(RoomType, vbProperCase)
                    Div_Sur_Req_Admis_Reason.InnerText = StrConv(dtPatientInfo.Rows(0)("AdmissionReason"), vbProperCase)
                    hidFocus.Value = "#txtSurDate"
                End If
            End If

            ' The request date always shows the current server time, not a stored request date.
            Div_Sur_Req_ReqDate.InnerText = DateTime.Now.ToString("dd/MM/yyyy hh:mm tt")

            ' A given surgery date fills the field and clears the non-confirmed flag. A blank date
            ' clears the field and checks the flag, but only when the checkbox is visible.
            If SurgeryDate <> "" Then
                txtSurDate.Value = _genFun.GetDateString(CDate(SurgeryDate), "dd/MM/yyyy hh:mm tt")
                chkNonConfirmed.Checked = False
            Else

                txtSurDate.Value = ""
                If chkNonConfirmed.Visible = True Then chkNonConfirmed.Checked = True

            End If
            ' Blank Reqno or Removed leave the hidden fields unchanged, so values from an earlier
            ' postback are kept.
            If Reqno <> "" Then
                hidPrevSlno.Value = Reqno
            End If
            If Removed <> "" Then
                hidRemovedVal.Value = Removed
            End If
            ' The DoCode query value is used only as a last fallback, when no earlier step set a
            ' doctor code for the last saved request.
            If hdnLastSaveReqDoCode.Value.Trim().Length = 0 Then
                If Not IsNothing(Request("DoCode")) Then
                    hdnLastSaveReqDoCode.Value = Request("DoCode")

                End If

            End If
        Catch ex As Exception
            Dim StrExp As String
            Dim _genFun As New GenFunction()
            StrExp = "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl
            _genFun.AddToLogFile(StrExp, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)

        End Try
    End Sub

End Class
