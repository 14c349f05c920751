Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class Theatre_TheatreSurgeryRequest
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one SurgeryRequestDto per row of RptAddSurgery and sends the whole list to TheaterBLL
    ''' in a single call, or deletes instead when hidRemovedVal is set. Rows are read only after
    ''' ValidatePage passes. The Boolean or non-Boolean result then decides which message is shown
    ''' and how the form is reset.
    ''' </summary>
    Private Sub SaveSurgeryRequest()
        Dim TheatreBLL As New TheaterBLL
        Dim listSurgeryRequest As New List(Of SurgeryRequestDto)
        Dim RptSurgens As Repeater
        Dim RptAnsDoc As Repeater
        Dim RptDiagnosis As Repeater
        Try
            If ValidatePage() Then
                ' Each repeater row becomes one request, and every row shares the same header
                ' values: date, patient, IP number, outlet, requesting doctor and accommodation
                ' type. With three rows, three DTOs go into listSurgeryRequest, and they are saved
                ' or discarded together.
                For i As Integer = 0 To RptAddSurgery.Items.Count - 1
                    Dim SurgeryRequdto As New SurgeryRequestDto
                    ' The single header date box is parsed with the given 12-hour pattern into
                    ' SurDate for every row. Validation lets this box stay empty when
                    ' chkNonConfirmed is ticked.
                    _genFun.ConvertToDate(txtSurDate.Value, SurgeryRequdto.SurDate, "dd/MM/yyyy hh:mm tt")
                    SurgeryRequdto.AnsTypeCode = CType(RptAddSurgery.Items(i).FindControl("hidAnsTypeCode"), HtmlControls.HtmlInputHidden).Value
                    SurgeryRequdto.SurTypeCode = CType(RptAddSurgery.Items(i).FindControl("hidSurTypeCode"), HtmlControls.HtmlInputHidden).Value
                    SurgeryRequdto.SurgeryCode = CType(RptAddSurgery.Items(i).FindControl("hidSurNameCode"), HtmlControls.HtmlInputHidden).Value
                    SurgeryRequdto.SurPriority = CType(RptAddSurgery.Items(i).FindControl("DdlSurPriority"), DropDownList).SelectedValue
                    ' Val returns 0 for blank or non-numeric text and reads only the leading
                    ' digits, so "" gives 0 and "12x" gives 12.
                    SurgeryRequdto.PrioritySlno = Val(CType(RptAddSurgery.Items(i).FindControl("cmbHeadPriority"), HtmlControls.HtmlSelect).Value)
                    SurgeryRequdto.WoundLevel = CType(RptAddSurgery.Items(i).FindControl("cmbWoundLevel"), DropDownList).SelectedValue
                    SurgeryRequdto.SurPaymentType = CType(RptAddSurgery.Items(i).FindControl("cmbPaymentType"), DropDownList).SelectedValue
                    SurgeryRequdto.SurDuration = Val(CType(RptAddSurgery.Items(i).FindControl("txtSurDuration"), HtmlControls.HtmlInputText).Value)
                    SurgeryRequdto.OtherDiagnosis = CType(RptAddSurgery.Items(i).FindControl("txtOtherDiagnosis"), HtmlControls.HtmlTextArea).Value
                    SurgeryRequdto.SurgeryFreeText = CType(RptAddSurgery.Items(i).FindControl("txtSurgeryFreeText"), HtmlControls.HtmlTextArea).Value
                    ' Checkbox flags are stored as the strings "Y" and "N" rather than Booleans,
                    ' and the same convention runs through the rest of the DTO.
                    If CType(RptAddSurgery.Items(i).FindControl("chkReschedule"), HtmlControls.HtmlInputCheckBox).Checked = True Then
                        SurgeryRequdto.SurReschedule = "Y"
                    Else
                        SurgeryRequdto.SurReschedule = "N"
                    End If
                    If CType(RptAddSurgery.Items(i).FindControl("chkPrimary"), HtmlControls.HtmlInputCheckBox).Checked = True Then
                        SurgeryRequdto.PrimarySurgery = "Y"
                    Else
                        SurgeryRequdto.PrimarySurgery = "N"
                    End If
                    SurgeryRequdto.PreOperativeInstruct = CType(RptAddSurgery.Items(i).FindControl("txtPreOperative"), HtmlControls.HtmlTextArea).Value
                    SurgeryRequdto.Remarks = CType(RptAddSurgery.Items(i).FindControl("txtremarks"), HtmlControls.HtmlTextArea).Value
                    ' The patient and IP number are copied into hidden fields here, inside the
                    ' loop, because ClearControls does not reset them. They are still available
                    ' for the last-saved lookup after the form is cleared.
                    SurgeryRequdto.IpNo = Div_IP_Number.InnerText.Trim
                    SurgeryRequdto.PatientNo = txtpatientId.Value.Trim
                    hdnLastSavePtNo.Value = txtpatientId.Value.Trim
                    hdnLastSaveIpNo.Value = Div_IP_Number.InnerText.Trim
                    ' The patient type comes from whether an IP number is shown. A blank
                    ' Div_IP_Number gives "O", and any text, for example "IP123", gives "I".
                    If SurgeryRequdto.IpNo.Trim.Length = 0 Then
                        SurgeryRequdto.PatType = "O"
                    Else
                        SurgeryRequdto.PatType = "I"
                    End If
                    ' Session("UserCode") must be set, otherwise ToString throws and the Catch
                    ' block reports a generic error.
                    SurgeryRequdto.UserCode = Session("UserCode").ToString()
                    ' The outlet code is chosen in a fixed order of preference: the session, then
                    ' an "ou_code" request value, then a lookup by hdnBdCode. If that lookup
                    ' returns no rows, OuCode is left as the DTO already holds it rather than set
                    ' to empty.
                    If Not IsNothing(Session("OutletCode")) Then
                        SurgeryRequdto.OuCode = Session("OutletCode").ToString()
                    ElseIf Not IsNothing(Request("ou_code")) AndAlso Request("ou_code").Length > 0 Then
                        SurgeryRequdto.OuCode = Request("ou_code").Trim
                    ElseIf hdnBdCode.Value <> "" Then
                        Dim bllTh As New TheaterBLL
                        Dim dtLoc As DataTable = bllTh.GetPatientOutlet(hdnBdCode.Value)
                        If dtLoc.Rows.Count > 0 Then
                            SurgeryRequdto.OuCode = dtLoc.Rows(0)("OutletCode")
                        End If
                    Else
                        SurgeryRequdto.OuCode = String.Empty
                    End If
                    ' The requesting doctor falls back to hidConDocode when hiddocode is blank.
                    ' ValidatePage already requires hiddocode to be non-blank, so the first branch
                    ' is the one that follows a successful validation.
                    If hiddocode.Value.Trim.Length > 0 Then
                        SurgeryRequdto.ReqDocCode = hiddocode.Value
                    Else
                        SurgeryRequdto.ReqDocCode = hidConDocode.Value.Trim
                    End If
                    ' The requesting doctor is kept in a hidden field because it is one of the two
                    ' keys GetLastSavedSurgReqMast uses after a fresh save.
                    hdnLastSaveReqDoCode.Value = SurgeryRequdto.ReqDocCode
                    SurgeryRequdto.MultiHospitalCode = Session("HoCode").ToString
                    ' hdnSrSlno carries the existing request number of a row. Together with Saved,
                    ' it lets the BLL tell already-stored rows from new ones.
                    SurgeryRequdto.ReqNo = CType(RptAddSurgery.Items(i).FindControl("hdnSrSlno"), HtmlControls.HtmlInputHidden).Value
                    ' hidSaved is compared with 0, so a value of "0" marks the row as not yet
                    ' saved and any other numeric value marks it as saved.
                    SurgeryRequdto.Saved = IIf(CType(RptAddSurgery.Items(i).FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value = 0, False, True)
                    RptSurgens = CType(RptAddSurgery.Items(i).FindControl("RptSurgens"), Repeater)
                    RptAnsDoc = CType(RptAddSurgery.Items(i).FindControl("RptAnsDoc"), Repeater)
                    'add surgens
                    Dim listSurgens As New List(Of ResourceDetailDTO)
                    ' Surgeons are tagged with DocType "SR". Their order comes from the user-typed
                    ' txtSurOrder, so duplicate or blank orders pass through as typed, with blank
                    ' becoming 0 through Val.
                    For j As Integer = 0 To RptSurgens.Items.Count - 1
                        Dim dto As New ResourceDetailDTO
                        dto.DoCode = CType(RptSurgens.Items(j).FindControl("hidSDocCode"), HtmlControls.HtmlInputHidden).Value
                        dto.DocType = "SR"
                        dto.Order = Val(CType(RptSurgens.Items(j).FindControl("txtSurOrder"), HtmlControls.HtmlInputText).Value)
                        dto.DoctorType = CType(RptSurgens.Items(j).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue
                        dto.UserCode = Session("UserCode")
                        listSurgens.Add(dto)
                    Next
                    SurgeryRequdto.SurDoctorCode = listSurgens
                    'Add Anes
                    Dim listAnesDoc As New List(Of ResourceDetailDTO)
                    ' Anaesthetists use the same ResourceDetailDTO shape as surgeons but are
                    ' tagged "AN", so the BLL can tell the two lists apart by DocType as well as
                    ' by property.
                    For j As Integer = 0 To RptAnsDoc.Items.Count - 1
                        Dim dto As New ResourceDetailDTO
                        dto.DoCode = CType(RptAnsDoc.Items(j).FindControl("hidAnDocCode"), HtmlControls.HtmlInputHidden).Value
                        dto.DocType = "AN"
                        dto.Order = Val(CType(RptAnsDoc.Items(j).FindControl("txtAnesOrder"), HtmlControls.HtmlInputText).Value)
                        dto.DoctorType = CType(RptAnsDoc.Items(j).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue
                        dto.UserCode = Session("UserCode")
                        listAnesDoc.Add(dto)
                    Next
                    SurgeryRequdto.AnaesDoctorCode = listAnesDoc

                    'Add Diagnosis
                    Dim listDiagnosis As New List(Of SurgeryDignosisDTO)
                    RptDiagnosis = CType(RptAddSurgery.Items(i).FindControl("RptDiagnosis"), Repeater)
                    ' Each diagnosis carries the patient number and the row's SurgeryCode, which
                    ' ties it to its surgery within the batch. A row with no diagnosis entries
                    ' produces an empty list, not Nothing.
                    For m As Integer = 0 To RptDiagnosis.Items.Count - 1
                        Dim diagDto As New SurgeryDignosisDTO
                        diagDto.ICCode = CType(RptDiagnosis.Items(m).FindControl("hidDiagCode"), HtmlControls.HtmlInputHidden).Value
                        diagDto.ICCVersion = CType(RptDiagnosis.Items(m).FindControl("hidDiagVersion"), HtmlControls.HtmlInputHidden).Value
                        diagDto.Ptno = txtpatientId.Value.Trim()
                        diagDto.SdnPrimary = CType(RptDiagnosis.Items(m).FindControl("cmbDiagLevel"), DropDownList).SelectedValue
                        diagDto.SdnReport = CType(RptDiagnosis.Items(m).FindControl("cmbDiagType"), DropDownList).SelectedValue
                        diagDto.SrCode = SurgeryRequdto.SurgeryCode
                        diagDto.UserCode = Session("UserCode")
                        diagDto.MultiHospitalCode = Session("HoCode")
                        listDiagnosis.Add(diagDto)
                    Next
                    SurgeryRequdto.SurDiagnosis = listDiagnosis

                    'Add Equipments
                    Dim listEquipment As New List(Of ResourceDetailDTO)

                    Dim rptEquipment As Repeater = CType(RptAddSurgery.Items(i).FindControl("rptEquipmentHead"), Repeater)
                    Dim equiCount As Integer = 0
                    ' Equipment order is not read from the page; it is a running counter, so three
                    ' equipment rows get the orders 1, 2 and 3 in repeater order. DoctorType is
                    ' blanked because equipment has none.
                    For equi As Integer = 0 To rptEquipment.Items.Count - 1
                        Dim EQDto As New ResourceDetailDTO
                        EQDto.EqCode = CType(rptEquipment.Items(equi).FindControl("hdnEquipmentCode"), HtmlControls.HtmlInputHidden).Value
                        EQDto.EqType = "EQ"
                        equiCount += 1
                        EQDto.Order = equiCount
                        EQDto.DoctorType = ""
                        EQDto.UserCode = Session("UserCode")
                        listEquipment.Add(EQDto)
                    Next
                    SurgeryRequdto.EquipmentList = listEquipment
                    SurgeryRequdto.SurAccType = cmbAccomodationType.SelectedValue

                    ' A visit number is attached only when the request comes from "Type=EMR" and a
                    ' non-blank VisitNo is present; otherwise Vsc_Slno keeps its default.
                    If Not IsNothing(Request("Type")) AndAlso Request("Type").ToString.Trim.Length > 0 AndAlso Request("Type") = "EMR" Then
                        If Not IsNothing(Request("VisitNo")) AndAlso Request("VisitNo").ToString.Trim.Length > 0 Then
                            SurgeryRequdto.Vsc_Slno = Request("VisitNo")
                        End If
                    End If

                    ' The admission-type checkboxes are read only when AdmissionTypeReq is "Y".
                    ' Otherwise all four flags are forced to "N" and the detail text is emptied,
                    ' so hidden or stale checkbox states are never stored.
                    If AdmissionTypeReq = "Y" Then
                        If (CType(RptAddSurgery.Items(i).FindControl("chkMedical"), HtmlControls.HtmlInputCheckBox).Checked = True) Then
                            SurgeryRequdto.SurMedical = "Y"
                        Else
                            SurgeryRequdto.SurMedical = "N"
                        End If

                        If (CType(RptAddSurgery.Items(i).FindControl("chkSurgical"), HtmlControls.HtmlInputCheckBox).Checked = True) Then
                            SurgeryRequdto.SurSurgical = "Y"
                        Else
                            SurgeryRequdto.SurSurgical = "N"
                        End If

                        If (CType(RptAddSurgery.Items(i).FindControl("chkObsGyn"), HtmlControls.HtmlInputCheckBox).Checked = True) Then
                            SurgeryRequdto.SurObs = "Y"
                        Else
                            SurgeryRequdto.SurObs = "N"
                        End If

                        If (CType(RptAddSurgery.Items(i).FindControl("chkOthers"), HtmlControls.HtmlInputCheckBox).Checked = True) Then
                            SurgeryRequdto.SurOther = "Y"
                            ' The "other" detail is trimmed and stored only while chkOthers is
                            ' ticked. Unticking the box discards any text typed earlier.
                            SurgeryRequdto.SurOtherDet = If(CType(RptAddSurgery.Items(i).FindControl("txtOtherDet"), HtmlControls.HtmlInputText).Value.Trim.Length = 0, "", CType(RptAddSurgery.Items(i).FindControl("txtOtherDet"), HtmlControls.HtmlInputText).Value.Trim())
                        Else
                            SurgeryRequdto.SurOther = "N"
                            SurgeryRequdto.SurOtherDet = ""
                        End If
                    Else
                        SurgeryRequdto.SurMedical = "N"
                        SurgeryRequdto.SurSurgical = "N"
                        SurgeryRequdto.SurObs = "N"
                        SurgeryRequdto.SurOther = "N"
                        SurgeryRequdto.SurOtherDet = ""

                    End If

                    ' The extra clinical details (assistant, isolation room, pre-anaesthesia,
                    ' blood, side, site, medical problems, position) are read only when
                    ' SurgeryOtherDet is "Y". Blood units and type are kept only while chkBloodReq
                    ' is ticked.
                    If SurgeryOtherDet = "Y" Then
                        If (CType(RptAddSurgery.Items(i).FindControl("chkSurgAssReq"), HtmlControls.HtmlInputCheckBox).Checked = True) Then
                            SurgeryRequdto.SurAssistReq = "Y"
                        Else
                            SurgeryRequdto.SurAssistReq = "N"
                        End If

                        If (CType(RptAddSurgery.Items(i).FindControl("chkIsolationRoom"), HtmlControls.HtmlInputCheckBox).Checked = True) Then
                            SurgeryRequdto.SurIsolationRoom = "Y"
                        Else
                            SurgeryRequdto.SurIsolationRoom = "N"
                        End If

                        If (CType(RptAddSurgery.Items(i).FindControl("chkPreAnaesApp"), HtmlControls.HtmlInputCheckBox).Checked = True) Then
                            SurgeryRequdto.SurPreAnesApp = "Y"
                        Else
                            SurgeryRequdto.SurPreAnesApp = "N"
                        End If

                        If (CType(RptAddSurgery.Items(i).FindControl("chkBloodInvestigation"), HtmlControls.HtmlInputCheckBox).Checked = True) Then
                            SurgeryRequdto.SurBloodInvest = "Y"
                        Else
                            SurgeryRequdto.SurBloodInvest = "N"
                        End If

                        If (CType(RptAddSurgery.Items(i).FindControl("chkBloodReq"), HtmlControls.HtmlInputCheckBox).Checked = True) Then
                            SurgeryRequdto.SurBloodReq = "Y"
                            SurgeryRequdto.SurBloodReqUnits = If(CType(RptAddSurgery.Items(i).FindControl("txtnoofblodunits"), HtmlControls.HtmlInputText).Value.Trim.Length = 0, "", CType(RptAddSurgery.Items(i).FindControl("txtnoofblodunits"), HtmlControls.HtmlInputText).Value)
                            SurgeryRequdto.SurBloodReqType = If(CType(RptAddSurgery.Items(i).FindControl("txtBloodType"), HtmlControls.HtmlInputText).Value.Trim.Length = 0, "", CType(RptAddSurgery.Items(i).FindControl("txtBloodType"), HtmlControls.HtmlInputText).Value)
                        Else
                            SurgeryRequdto.SurBloodReq = "N"
                            SurgeryRequdto.SurBloodReqUnits = ""
                            SurgeryRequdto.SurBloodReqType = ""
                        End If

                        ' Side, site and significant problems store an empty string when the box
                        ' holds only whitespace; otherwise the untrimmed value is stored.
                        SurgeryRequdto.SurSide = If(CType(RptAddSurgery.Items(i).FindControl("txtSide"), HtmlControls.HtmlInputText).Value.Trim.Length = 0, "", CType(RptAddSurgery.Items(i).FindControl("txtSide"), HtmlControls.HtmlInputText).Value)
                        SurgeryRequdto.SurSite = If(CType(RptAddSurgery.Items(i).FindControl("txtSite"), HtmlControls.HtmlInputText).Value.Trim.Length = 0, "", CType(RptAddSurgery.Items(i).FindControl("txtSite"), HtmlControls.HtmlInputText).Value)
                        SurgeryRequdto.SurSignificantMedProblems = If(CType(RptAddSurgery.Items(i).FindControl("txtSigMedProbs"), HtmlControls.HtmlTextArea).Value.Trim.Length = 0, "", CType(RptAddSurgery.Items(i).FindControl("txtSigMedProbs"), HtmlControls.HtmlTextArea).Value)
                        SurgeryRequdto.SurPosition = CType(RptAddSurgery.Items(i).FindControl("cmbSurPosition"), DropDownList).SelectedValue

                    Else

                        SurgeryRequdto.SurAssistReq = "N"
                        SurgeryRequdto.SurIsolationRoom = "N"
                        SurgeryRequdto.SurPreAnesApp = "N"
                        SurgeryRequdto.SurBloodInvest = "N"
                        SurgeryRequdto.SurBloodReq = "N"

                        ' DBNull.Value.ToString() yields an empty string, so when the section is
                        ' off these fields receive the same empty text the enabled branch uses for
                        ' blank boxes.
                        SurgeryRequdto.SurBloodReqUnits = DBNull.Value.ToString()
                        SurgeryRequdto.SurBloodReqType = DBNull.Value.ToString()
                        SurgeryRequdto.SurSide = DBNull.Value.ToString()
                        SurgeryRequdto.SurSite = DBNull.Value.ToString()
                        SurgeryRequdto.SurSignificantMedProblems = DBNull.Value.ToString()
                        SurgeryRequdto.SurPosition = DBNull.Value.ToString()
                    End If

                    ' The anticoagulant answer drives both the flag and the details. With "Yes"
                    ' selected, the medicine text has single quotes stripped ("a'b" becomes "ab")
                    ' and the days go through Val. With "No", the details are reset to "" and 0.
                    SurgeryRequdto.Prc_Anticoagmedication = If(CType(RptAddSurgery.Items(i).FindControl("rdoYes"), RadioButton).Checked = True, "Y", "N")
                    If CType(RptAddSurgery.Items(i).FindControl("rdoYes"), RadioButton).Checked = True Then
                        SurgeryRequdto.Prc_Medicines = CType(RptAddSurgery.Items(i).FindControl("txtMedicineName"), HtmlControls.HtmlTextArea).Value.Replace("'", "")
                        SurgeryRequdto.Prn_Stopmedicinedays = Val(CType(RptAddSurgery.Items(i).FindControl("txtNoofdays"), HtmlControls.HtmlInputText).Value)
                    Else
                        SurgeryRequdto.Prc_Medicines = ""
                        SurgeryRequdto.Prn_Stopmedicinedays = 0
                    End If

                    listSurgeryRequest.Add(SurgeryRequdto)
                Next
                Dim objmsg As Object
                ' A non-empty hidRemovedVal switches the whole call from save to delete. The
                ' delete uses only hidPrevSlno, and the DTO list built above is not sent.
                If hidRemovedVal.Value = "" Then
                    objmsg = TheatreBLL.SaveSurgeryRequest(listSurgeryRequest)
                Else
                    objmsg = TheatreBLL.DeleteSurgeryRequest(hidPrevSlno.Value)
                End If
                ' A Boolean result means the BLL completed the save or delete, with True for
                ' success. Any other result is treated as a patient-state text and inserted into
                ' the error message instead.
                If TypeOf objmsg Is Boolean Then
                    If CBool(objmsg) Then
                        ' A non-empty hidPrevSlno means an existing request was being edited or
                        ' removed. An empty one means a fresh save, which also decides which
                        ' success message is shown.
                        If hidPrevSlno.Value <> "" Then
                            If hidRemovedVal.Value <> "" Then
                                _genFun.RunScript(Me, "ShowError('Info','Surgery request deleted successfully')", False)
                                FillRepeater(Nothing)
                                ClearControls()
                                ' The patient box and labels are cleared only when the page was
                                ' not opened with a Pt_No query string, so a page opened for a
                                ' given patient keeps that patient after saving.
                                If IsNothing(Request.QueryString("Pt_No")) Then
                                    CleanLabels()
                                    txtpatientId.Value = ""
                                    txtpatientId.Focus()
                                End If
                            Else
                                _genFun.RunScript(Me, "ShowError('Info','Surgery request updated successfully')", False)
                                FillRepeater(Nothing)
                                ClearControls()

                                If IsNothing(Request.QueryString("Pt_No")) Then
                                    CleanLabels()
                                    txtpatientId.Value = ""
                                    txtpatientId.Focus()
                                End If
                                ' After an update, the top-level surgery type and name inputs are
                                ' re-enabled so that a new request can be entered.
                                RptAddSurgery_TxtSurgeryType.Disabled = False
                                RptAddSurgery_TxtSurgeryName.Disabled = False
                            End If
                        Else
                            _genFun.RunScript(Me, "ShowError('Info','Surgery request saved successfully')", False)
                            ' Within the theatre module ("Module=TH") a fresh save simply resets
                            ' the form. Other callers also disable the controls and reload the
                            ' saved request's number.
                            If Request("Module") = "TH" Then
                                FillRepeater(Nothing)
                                ClearControls()
                                If IsNothing(Request.QueryString("Pt_No")) Then
                                    CleanLabels()
                                    txtpatientId.Value = ""
                                    txtpatientId.Focus()
                                End If
                            Else
                                FillRepeater(Nothing)
                                ClearControls()
                                If IsNothing(Request.QueryString("Pt_No")) Then
                                    CleanLabels()
                                    ' DisableAllControls runs only for callers outside TH that did
                                    ' not pass Pt_No, in the same branch that empties the patient
                                    ' box.
                                    _genFun.RunScript(Me, "DisableAllControls()", False)
                                    txtpatientId.Value = ""
                                    txtpatientId.Focus()
                                End If

                                ' This lookup must follow ClearControls, which empties
                                ' hidPrevSlno. Setting hidPrevSlno afterwards makes the next save
                                ' on this page an update of the request just stored rather than a
                                ' second new one. If no row is found, both hidden fields stay as
                                ' they were.
                                Dim dtLastSaved As DataTable = New TheaterBLL().GetLastSavedSurgReqMast(hdnLastSavePtNo.Value, hdnLastSaveReqDoCode.Value)
                                If dtLastSaved.Rows.Count > 0 Then
                                    hdnLastSaveSrSlno.Value = dtLastSaved.Rows(0)("srslno")
                                    hidPrevSlno.Value = dtLastSaved.Rows(0)("srslno")
                                End If

                            End If
                        End If
                    Else
                        _genFun.RunScript(Me, "ShowError('Error','Error on saving/updating');", False)
                    End If
                    ' The search image is shown again after any Boolean result, whether success or
                    ' failure, but not after a patient-state message.
                    imgsearch.Visible = True
                Else
                    _genFun.RunScript(Me, "ShowError('Error','Surgery request not saved/udpdated, patient is " & objmsg & "');", False)
                End If
            End If
        Catch ex As Exception
            ' Any exception while reading controls or calling the BLL is logged with the method
            ' name, message and raw URL. The user sees only a generic message, and no partial save
            ' is attempted from this method.
            Dim objGeneral As New GenFunction
            objGeneral.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & _
                                    "Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            objGeneral.RunScript(Me, "ShowError('Error','Something went wrong');", False)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure. Each failure shows a warning,
    ''' focuses the offending field and returns False, so only one problem is reported per click.
    ''' </summary>
    Private Function ValidatePage() As Boolean
        Dim GenFunc As New GenFunction
        Dim RptSurgens As Repeater
        Dim RptAnsDoc As Repeater
        Dim RptDiagnosis As Repeater
        If txtpatientId.Value.Length = 0 Then
            GenFunc.RunScript(Me, "ShowError('Warning','Please enter patient id');", False)
            txtpatientId.Focus()
            ValidatePage = False
            Exit Function
        ElseIf hiddocode.Value.Trim = "" Or txtReq_Docname.Value.Trim = "" Then
            GenFunc.RunScript(Me, "ShowError('Warning','Please select requested doctor');", False)
            txtReq_Docname.Focus()
            ValidatePage = False
            Exit Function
        ElseIf chkNonConfirmed.Checked = False AndAlso txtSurDate.Value = "" Then
            GenFunc.RunScript(Me, "ShowError('Warning','Please select surgery date');", False)
            txtSurDate.Focus()
            ValidatePage = False
            Exit Function
        Else
            ' When a delete is pending (hidRemovedVal set), all row-level checks are skipped,
            ' because the delete needs only the header checks above.
            If hidRemovedVal.Value = "" Then
                If RptAddSurgery.Items.Count < 1 Then
                    GenFunc.RunScript(Me, "ShowError('Warning','Please add surgery type and surgery name');", False)
                    RptAddSurgery_TxtSurgeryName.Focus()
                    ValidatePage = False
                    Exit Function
                End If
                For i As Integer = 0 To RptAddSurgery.Items.Count - 1

                    ' A row passes if either a picked surgery name or free text is present; it
                    ' fails only when both are blank after trimming.
                    If CType(RptAddSurgery.Items(i).FindControl("TxtItemSurgeryName"), HtmlControls.HtmlInputText).Value.Trim = "" And CType(RptAddSurgery.Items(i).FindControl("txtSurgeryFreeText"), HtmlControls.HtmlTextArea).Value.Trim = "" Then
                        GenFunc.RunScript(Me, "ShowError('Warning','Please enter Surgery');", False)
                        CType(RptAddSurgery.Items(i).FindControl("TxtItemSurgeryName"), HtmlControls.HtmlInputText).Focus()
                        ValidatePage = False
                        Exit Function
                    End If

                    RptSurgens = CType(RptAddSurgery.Items(i).FindControl("RptSurgens"), Repeater)
                    RptAnsDoc = CType(RptAddSurgery.Items(i).FindControl("RptAnsDoc"), Repeater)
                    RptDiagnosis = CType(RptAddSurgery.Items(i).FindControl("RptDiagnosis"), Repeater)

                    ' At least one surgeon per row is always required. The anaesthesia checks are
                    ' reached only after that and only when AnaesthesiologistReq is "Y", in which
                    ' case both an anaesthetist and an anaesthesia type code are needed.
                    If RptSurgens.Items.Count < 1 Then
                        GenFunc.RunScript(Me, "ShowError('Warning','Please add surgeons');", False)
                        CType(RptAddSurgery.Items(i).FindControl("txtDSurName"), HtmlControls.HtmlInputText).Focus()
                        ValidatePage = False
                        Exit Function
                    Else
                        If AnaesthesiologistReq = "Y" Then
                            If RptAnsDoc.Items.Count < 1 Then
                                GenFunc.RunScript(Me, "ShowError('Warning','Please add anaesthesiologist');", False)
                                CType(RptAddSurgery.Items(i).FindControl("TxtDAnsName"), HtmlControls.HtmlInputText).Focus()
                                ValidatePage = False
                                Exit Function
                            ElseIf CType(RptAddSurgery.Items(i).FindControl("hidAnsTypeCode"), HtmlControls.HtmlInputHidden).Value = "" Then
                                GenFunc.RunScript(Me, "ShowError('Warning','Please add anaesthesia Type');", False)
                                CType(RptAddSurgery.Items(i).FindControl("TxtAnsType"), HtmlControls.HtmlInputText).Focus()
                                ValidatePage = False
                                Exit Function
                            End If
                        End If
                    End If
                    ' When DiagnosisReq is "Y", a row needs either at least one coded diagnosis or
                    ' some other-diagnosis text.
                    If DiagnosisReq = "Y" Then
                        If RptDiagnosis.Items.Count < 1 And CType(RptAddSurgery.Items(i).FindControl("txtOtherDiagnosis"), HtmlControls.HtmlTextArea).Value.Trim = "" Then
                            GenFunc.RunScript(Me, "ShowError('Warning','Please add diagnosis');", False)
                            CType(RptAddSurgery.Items(i).FindControl("txtDiagnosisName"), HtmlControls.HtmlInputText).Focus()
                            ValidatePage = False
                            Exit Function
                        End If
                    End If

                    ' Answering "Yes" to anticoagulants requires both the medicine name and the
                    ' stop-days box. The days value is checked only for being non-blank, and Val
                    ' later turns non-numeric text into 0.
                    If CType(RptAddSurgery.Items(i).FindControl("rdoYes"), RadioButton).Checked = True Then
                        If CType(RptAddSurgery.Items(i).FindControl("txtMedicineName"), HtmlControls.HtmlTextArea).Value.Trim = "" Then
                            GenFunc.RunScript(Me, "ShowError('Warning','Please enter anticoagulant medicine name');", False)
                            CType(RptAddSurgery.Items(i).FindControl("txtMedicineName"), HtmlControls.HtmlTextArea).Focus()
                            ValidatePage = False
                            Exit Function
                        ElseIf CType(RptAddSurgery.Items(i).FindControl("txtNoofdays"), HtmlControls.HtmlInputText).Value.Trim = "" Then
                            GenFunc.RunScript(Me, "ShowError('Warning','Please enter Stop medicine before surgery');", False)
                            CType(RptAddSurgery.Items(i).FindControl("txtNoofdays"), HtmlControls.HtmlInputText).Focus()
                            ValidatePage = False
                            Exit Function
                        End If
                    End If
                Next
            End If
            ' True is reached only after the header checks and, when saving, every row pass.
            ValidatePage = True
        End If
    End Function

    ''' <summary>
    ''' Emptying hidPrevSlno and hidRemovedVal returns the page to fresh-save mode, so the next
    ''' SaveSurgeryRequest call neither updates nor deletes. The hdnLastSave fields are left
    ''' untouched, so the last-saved lookup can still use them.
    ''' </summary>
    Private Sub ClearControls()
        txtSurDate.Value = ""
        hidPrevSlno.Value = ""
        hidRemovedVal.Value = ""

        txtMedicineNameHead.Value = ""
        txtNoofdaysHead.Value = ""
    End Sub

End Class
