' Handles the list and button events of a theatre surgery request page: removing anaesthetist and
' diagnosis rows, hiding rows flagged as removed, searching for a patient, viewing earlier
' requests, and saving or cancelling one. The row-removal handlers rebuild a DataTable from the
' hidden fields and dropdowns of each repeater item. They skip the item whose serial number
' matches the command argument, rebind the repeater, and then restore the dropdown selections that
' binding resets. The ItemDataBound handlers hide any data item whose removed flag converts to 1.
' Cancelling reads hidden fields that the DeleteRow command filled, reloads the patient info, and
' then runs the same path as Save.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Partial Public Class Theatre_TheatreSurgeryRequest
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' For the Surgeon Details and Anaesthetist
    ''' </summary>
    Private Sub RptAns_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs)
        ' Rebuilds the anaesthetist list from what is currently on screen rather than from stored
        ' data, so choices made in the type dropdowns survive the deletion.
        Dim i As Integer
        Dim Ans As DataRow
        Dim p_RptAns As Repeater = source
        ' Columns are added to the shared _DtAns table by name only, so every column holds string
        ' values.
        With _DtAns
            .Columns.Add("DAnsName")
            .Columns.Add("DAnsCode")
            .Columns.Add("DAnsType")
            .Columns.Add("ItemSlno")
            .Columns.Add("Removed")

        End With
        Dim itemSlno As Integer = 0
        ' Only the "DeleteItem" command changes anything; any other command name leaves the
        ' repeater as it was.
        Select Case e.CommandName
            Case "DeleteItem"
                With p_RptAns
                    _DtAns.Clear()
                    For i = 0 To p_RptAns.Items.Count - 1
                        ' Each item's hidden serial number is compared with the command argument,
                        ' and the matching item is left out of the table, so it disappears after
                        ' the rebind. Example: items with serials 1, 2 and 3 and an argument of
                        ' "2" give a table holding rows 1 and 3.
                        If e.CommandArgument <> CType(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value Then
                            Ans = _DtAns.NewRow
                            Ans("DAnsName") = CType(.Items(i).FindControl("lblAnesthetistname"), Label).Text
                            Ans("DAnsCode") = CType(.Items(i).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                            If e.CommandArgument = CType(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value Then
                                Ans("Removed") = 1
                            Else
                                Ans("Removed") = CType(.Items(i).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                            End If
                            Ans("ItemSlno") = CType(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value
                            Ans("DAnsType") = CType(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue
                            itemSlno = Ans("ItemSlno")
                            _DtAns.Rows.Add(Ans)
                        End If
                    Next
                End With
                'Add rows to the DT        
                _DtAns.AcceptChanges()

                ' Because the column is text, the sort is by text: serial "10" comes before "2".
                Dim ansRows As DataRow() = _DtAns.Select("", "ItemSlno ASC")
                ' The same ansRows array drives both the binding and the selection loop below, so
                ' Items(i) and ansRows(i) describe the same row.
                p_RptAns.DataSource = ansRows
                p_RptAns.DataBind()
                With p_RptAns
                    For i = 0 To p_RptAns.Items.Count - 1
                        ' Binding recreates the dropdowns, so the chosen anaesthetist type is set
                        ' again after DataBind, from the same sorted rows. A row without a stored
                        ' type falls back to the first entry.
                        If Not IsDBNull(ansRows(i).Item("DAnsType")) Then
                            CType(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue = ansRows(i).Item("DAnsType")
                        Else
                            CType(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedIndex = 0
                        End If
                    Next
                End With

        End Select
    End Sub
    Private Sub RptSur_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs)
        ' Header, footer and separator items are skipped, because only data items carry the hidden
        ' removed flag.
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            ' The hidden value must be numeric text for CDbl to succeed; both "1" and "1.0" hide
            ' the item.
            If CDbl(CType(e.Item.FindControl("hidSurRemoved"), HtmlInputHidden).Value) = 1 Then
                ' Hiding the item rather than dropping it keeps it in the repeater's Items
                ' collection, so loops over Items still reach it.
                e.Item.Visible = False
            End If
        End If
    End Sub
    Private Sub RptAns_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs)
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            ' Same rule as the surgeon list, using the anaesthetist's hidAnsRemoved flag.
            If CDbl(CType(e.Item.FindControl("hidAnsRemoved"), HtmlInputHidden).Value) = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub
    Private Sub RptDiagnosis_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs)
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            ' Same rule again, using the diagnosis hidDiagRemoved flag.
            If CDbl(CType(e.Item.FindControl("hidDiagRemoved"), HtmlInputHidden).Value) = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub
    Private Sub RptDiagnosis_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs)
        ' Unlike the anaesthetist handler, this table is local and created fresh on each command,
        ' so its columns are added only once per call.
        Dim _DtDiagnosis As DataTable
        Dim i As Integer
        Dim Diagnosis As DataRow
        Dim p_RptDiagnosis As Repeater = source
        _DtDiagnosis = New DataTable
        With _DtDiagnosis
            .Columns.Add("DiagnosisName")
            .Columns.Add("DiagnosisCode")
            .Columns.Add("DiagnosisVersion")
            .Columns.Add("DiagnosisLevel")
            .Columns.Add("DiagnosisType")
            .Columns.Add("Removed")
            .Columns.Add("ItemSlno")
        End With
        Select Case e.CommandName
            Case "DeleteDiagnosis"
                With p_RptDiagnosis
                    _DtDiagnosis.Clear()
                    For i = 0 To p_RptDiagnosis.Items.Count - 1
                        ' The clicked diagnosis is matched by its hidItemSlno value and left out,
                        ' so the rebound list holds every other row.
                        If e.CommandArgument <> CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                            Diagnosis = _DtDiagnosis.NewRow
                            Diagnosis("DiagnosisName") = CType(.Items(i).FindControl("hiDiagName"), HtmlInputHidden).Value
                            Diagnosis("DiagnosisCode") = CType(.Items(i).FindControl("hidDiagCode"), HtmlInputHidden).Value
                            Diagnosis("DiagnosisVersion") = CType(.Items(i).FindControl("hidDiagVersion"), HtmlInputHidden).Value
                            Diagnosis("DiagnosisLevel") = CType(.Items(i).FindControl("cmbDiagLevel"), DropDownList).SelectedValue
                            Diagnosis("DiagnosisType") = CType(.Items(i).FindControl("cmbDiagType"), DropDownList).SelectedValue
                            If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                Diagnosis("Removed") = 1
                            Else
                                Diagnosis("Removed") = CType(.Items(i).FindControl("hidDiagRemoved"), HtmlInputHidden).Value
                            End If
                            Diagnosis("ItemSlno") = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value

                            _DtDiagnosis.Rows.Add(Diagnosis)
                        End If
                    Next
                End With
                ' The table is not sorted, so Rows(i) keeps repeater order and lines up with
                ' Items(i) in the loop below.
                _DtDiagnosis.AcceptChanges()

                p_RptDiagnosis.DataSource = _DtDiagnosis

                p_RptDiagnosis.DataBind()
                With p_RptDiagnosis
                    For i = 0 To p_RptDiagnosis.Items.Count - 1
                        ' Binding resets the level and type dropdowns, so both are set again from
                        ' the row. Each stored value must be one of the list's items for
                        ' SelectedValue to accept it.
                        CType(.Items(i).FindControl("cmbDiagLevel"), DropDownList).SelectedValue = _DtDiagnosis.Rows(i).Item("DiagnosisLevel")
                        CType(.Items(i).FindControl("cmbDiagType"), DropDownList).SelectedValue = _DtDiagnosis.Rows(i).Item("DiagnosisType")
                    Next
                End With
        End Select

    End Sub
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        ' ReloadOrder is called first and SaveSurgeryRequest second; btnCancel_ServerClick reaches
        ' the same pair by calling this handler.
        ReloadOrder()
        SaveSurgeryRequest()
    End Sub
    Protected Sub RptItemDetails_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptItemDetails.ItemDataBound
        ''Check whether the control is Repeater Alternaing item or Repeater Item
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If CDbl(CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value) = 1 Then
                e.Item.Visible = False
            End If
            ' Only requests whose status is "R" keep the view and delete buttons; any other
            ' status, including an empty one, leaves the row without them.
            If CType(e.Item.FindControl("hidreqStat"), HtmlInputHidden).Value <> "R" Then
                e.Item.FindControl("imgView").Visible = False
                e.Item.FindControl("ImgbtnDel").Visible = False
            End If
        End If
    End Sub
    Protected Sub btnView_Click(sender As Object, e As EventArgs) Handles btnView.Click
        Dim _genFunc As New GenFunction
        ' An empty patient name area is taken to mean that no patient is loaded, so a warning is
        ' shown and focus goes back to the id box.
        If Div_Patient_Name.InnerText = "" Then
            _genFunc.RunScript(Me, "ShowError('Warning','Please select a patient');", False)
            txtpatientId.Focus()
        Else

            ' Shows the previous-requests area and hides the selection and surgery-detail parts,
            ' so the list of earlier requests takes their place.
            _genFunc.RunScript(Me, "$( '#divPrevious' ).css( 'display','inherit' );", True)
            _genFunc.RunScript(Me, "$( '#divSelectFoot,#tblSurgeryDetails,#divSelect' ).css( 'display','none' );", True)
            FillRepeater(Nothing)
            RptItemDetails.Visible = True
        End If

    End Sub
    Protected Sub RptItemDetails_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptItemDetails.ItemCommand
        Dim _genFunc As New GenFunction
        Dim _dt As DataTable
        Dim _TheatreBLL As TheaterBLL
        Dim i As Integer
        Select Case e.CommandName
            Case "ViewRow"
                ' For ViewRow the command argument carries the request number, while the surgery
                ' date and accommodation type come from the clicked item's hidden fields.
                Dim ReqNo = e.CommandArgument.ToString
                Dim SurDate = CType(e.Item.FindControl("hidSurgeryDate"), HtmlInputHidden).Value
                Dim AccomodationType = CType(e.Item.FindControl("hidACCOMODATIONTYPE"), HtmlInputHidden).Value
                _TheatreBLL = New TheaterBLL
                ' The master data is fetched by trimmed patient id and request number with the
                ' other filters empty. Its first row supplies the requesting doctor's name
                ' (uppercased) and code, with DBNull turned into an empty string.
                _DtAllData = _TheatreBLL.GetMasterData("", txtpatientId.Value.Trim(), "", "", ReqNo)
                If _DtAllData.Rows.Count > 0 Then
                    txtReq_Docname.Value = StrConv(IIf(IsDBNull(_DtAllData.Rows(0).Item("DoctorName")), "", _DtAllData.Rows(0).Item("DoctorName")), VbStrConv.Uppercase)
                    hiddocode.Value = IIf(IsDBNull(_DtAllData.Rows(0).Item("DoctorCode")), "", _DtAllData.Rows(0).Item("DoctorCode"))
                End If
                ' The view is built over a copy, so _DtAllData keeps all of its columns.
                _dt = _DtAllData.Copy
                Dim fields() As String = {"ReqNo", "SurgeryName", "SurgeryCode", "SurgeryType", "SurgeryTypeCode", "DoctorCode", "DoctorName",
                                          "Priority", "AnsType", "SurgeryDate", "AnsTypeCode", "Remarks", "Saved", "Removed", "RQ_STATUS", "RequestStatus",
                                          "WoundLevel", "PaymentType", "SurgeryDuration", "SurgeryCptCode", "Assessmentstatus", "SRC_ASSESSTATUS",
                                          "SurgeryAliasName", "Reschedule", "Medical", "Surgical", "Obs", "AdmsnOthers", "AdmsnOthersDetails", "SRC_ACCOMODATIONTYPE",
                                          "Site", "Side", "SurgicalAssistant", "IsolationRoom", "PreAnaesthesiaApp", "BloodRequired", "NoofUnits", "Type", "BloodInvestigation",
                                          "SignificantMedical", "SS_CODE", "OtherDiagnosis", "PrioritySlno", "Prn_Stopmedicinedays", "Prc_Anticoagmedication", "Prc_Medicines", "TBD_DATE",
                                          "SurgeryFreeText", "PrimarySurgery", "SurgeonName", "Anaesthesiologist", "PreOperativeInstruct"}
                Dim Dv As New DataView(_dt)
                ' ToTable(True, fields) keeps only the listed columns and drops rows that are
                ' identical across them. Example: two rows that differ only in a column not listed
                ' collapse into one surgery row.
                Dim DtSurFirst As DataTable = Dv.ToTable(True, fields)
                LoadPatientInfo(SurDate, ReqNo, "", txtpatientId.Value.Trim)
                FillRepeater(DtSurFirst)
                ' The accommodation type is applied after LoadPatientInfo and FillRepeater, taking
                ' it from the clicked row.
                cmbAccomodationType.SelectedValue = AccomodationType
                RptItemDetails.Visible = False
                ' Clears the removed flag so that a later cancel does not reuse one left by an
                ' earlier DeleteRow.
                hidCancelRemoved.Value = ""
            Case "DeleteRow"
                ' DeleteRow removes nothing itself. It loads the patient info for the request,
                ' stores the request number, removed flag, date and serial in hidden fields for
                ' btnCancel_ServerClick, and asks the user to confirm.
                Dim ReqNo = CType(e.Item.FindControl("hidReqNo"), HtmlInputHidden).Value
                Dim Removed = CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value
                Dim SurDate = CType(e.Item.FindControl("hidSurgeryDate"), HtmlInputHidden).Value
                LoadPatientInfo(SurDate, ReqNo, Removed, txtpatientId.Value)
                hdnCancelItemSlno.Value = e.CommandArgument
                hidCancelReqNo.Value = CType(e.Item.FindControl("hidReqNo"), HtmlInputHidden).Value
                hidCancelRemoved.Value = CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value
                hidCancelSurgeryDate.Value = CType(e.Item.FindControl("hidSurgeryDate"), HtmlInputHidden).Value
                Dim Alert As String = "Are you sure to Delete Surgery "
                With RptItemDetails
                    For i = 0 To RptItemDetails.Items.Count - 1
                        ' The confirmation text names the request and surgery of the item whose
                        ' hidItemSlno matches the argument, for example "Are you sure to Delete
                        ' Surgery Request No:…, Surgery:…".
                        If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                            Alert += "Request No:" + CType(.Items(i).FindControl("hidReqNo"), HtmlInputHidden).Value
                            Alert += ", Surgery:" + CType(.Items(i).FindControl("hidSurgeryName"), HtmlInputHidden).Value
                        End If
                    Next
                End With
                ' JavaScriptStringEncode escapes quotes and control characters, so the text stays
                ' inside the single-quoted script literal.
                _genFunc.RunScript(Me, "Confirmation('" + HttpUtility.JavaScriptStringEncode(Alert) + "');", True)
                _genFunc.RunScript(Me, "$('#btConfirmYes,#btConfirmNo').attr('disabled',false); $('#btConfirmYes').focus();", True)
        End Select
    End Sub
    Protected Sub btnsearch_Click(sender As Object, e As EventArgs) Handles btnsearch.Click
        Dim patientNo As String = txtpatientId.Value

        ' An id that is only whitespace counts as empty and takes the warning branch.
        If patientNo.Trim.Length > 0 Then
            Dim patientBll As New PatientBLL()
            ' The entered id is converted through PatientBLL and written back to the box, so the
            ' calls that follow use the converted number.
            patientNo = patientBll.PatientNumberConvert(patientNo)
            txtpatientId.Value = patientNo
            CleanLabels()
            LoadPatientInfo(Nothing, "", "", patientNo)
            txtpatientId.Visible = True
            imgsearch.Visible = True
            FillRepeater(Nothing)

        Else
            CleanLabels()
            txtpatientId.Focus()
            _genFun.RunScript(Me, "ShowError('Warning','Please enter a valid patient id ');", False)
        End If
        ' These steps run in both branches: they set the focus target, show Save, and call
        ' ConfirmSurgeryRequest with the encoded hdnID value.
        hidFocus.Value = "#cmbAccomodationType"
        btSave.Visible = True
        _genFun.RunScript(Me, "ConfirmSurgeryRequest('" & HttpUtility.JavaScriptStringEncode(hdnID.Value) & "');", False)
    End Sub
    Protected Sub btnCancel_ServerClick(sender As Object, e As EventArgs) Handles btnCancel.ServerClick
        ' These values come from the hidden fields that the DeleteRow command filled before the
        ' confirmation was shown.
        Dim ReqNo = hidCancelReqNo.Value
        Dim Removed = hidCancelRemoved.Value
        Dim SurDate = hidCancelSurgeryDate.Value
        LoadPatientInfo(SurDate, ReqNo, Removed, txtpatientId.Value)
        ' The patient info is reloaded for the stored request first, and then the Save handler is
        ' called directly with the same sender and arguments.
        btSave_Click(sender, e)
    End Sub

End Class
