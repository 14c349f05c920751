' Code-behind for the surgery request page's "apply all" action, which copies the primary surgery
' row's shared details onto every surgery row of RptAddSurgery. Those details include anaesthesia,
' remarks, admission and blood flags, site, side and medicines, plus the primary row's surgeons,
' anaesthetists, diagnoses and four dropdown selections. Each row keeps its own type, name, code,
' duration, free text and request number. The method first reads the posted controls into a flat
' DataTable, per-row nested tables in the class-level sets _DtSurSet, _DtAnsSet and _DtDiagSet,
' and four ArrayLists. It then rebinds the outer repeater and finally rebinds each row's nested
' repeaters and restores the selections that binding does not carry. The capture has to finish
' before DataBind, because binding rebuilds every repeater item and discards the posted control
' state.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class Theatre_TheatreSurgeryRequest
    Inherits System.Web.UI.Page

#Region "Variable Decelaration"

#End Region

#Region "Button Events"
    ''' <summary>
    ''' Apply all data to all surgery
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ApplyAllData()
        ' All work sits inside one Try, so any failure (a missing control, a bad cast, an absent
        ' dropdown value) stops the remaining steps, is only written to the log, and the
        ' confirmation message is not shown.
        Try
            Dim genFun As New GenFunction
            Dim DT As New DataTable
            ' These four lists receive one entry per surgery row, each copied from the primary
            ' row's dropdowns. They are replayed by position after rebinding, because DT does not
            ' hold these selections.
            Dim arPrioLst As New ArrayList
            Dim arWoundLst As New ArrayList
            Dim arPayLst As New ArrayList
            Dim arPosLst As New ArrayList
            Dim intPrimIndex As Integer
            Dim drnd As DataRow
            Dim drndAns As DataRow
            Dim drndDiag As DataRow
            Dim drndSurgen As DataRow
            Dim dtSur, dtAns, dtDiag As DataTable
            Dim ChiefSurg As String
            Dim Anaes As String

            ' DT gets one row per surgery item and is the new data source for RptAddSurgery. Its
            ' columns are added without a type, so they are strings and the checkbox Booleans are
            ' stored as the text "True" or "False".
            DT.Columns.Add("SurgeryType")
            DT.Columns.Add("SurgeryTypeCode")
            DT.Columns.Add("SurgeryName")
            DT.Columns.Add("SurgeryCode")
            DT.Columns.Add("SurgeryCptCode")
            DT.Columns.Add("SurgeryAliasName")
            DT.Columns.Add("SurgeryDuration")
            DT.Columns.Add("AnsType")
            DT.Columns.Add("AnsTypeCode")
            DT.Columns.Add("Remarks")
            DT.Columns.Add("Saved")
            DT.Columns.Add("Reschedule")
            DT.Columns.Add("Medical")
            DT.Columns.Add("Surgical")
            DT.Columns.Add("Obs")
            DT.Columns.Add("AdmsnOthers")
            DT.Columns.Add("AdmsnOthersDetails")
            DT.Columns.Add("SurgicalAssistant")
            DT.Columns.Add("IsolationRoom")
            DT.Columns.Add("PreAnaesthesiaApp")
            DT.Columns.Add("BloodRequired")
            DT.Columns.Add("BloodInvestigation")
            DT.Columns.Add("NoofUnits")
            DT.Columns.Add("Type")
            DT.Columns.Add("Site")
            DT.Columns.Add("Side")
            DT.Columns.Add("SignificantMedical")
            DT.Columns.Add("OtherDiagnosis")
            DT.Columns.Add("PrioritySlno")
            DT.Columns.Add("Prn_Stopmedicinedays")
            DT.Columns.Add("Prc_Anticoagmedication")
            DT.Columns.Add("Prc_Medicines")
            DT.Columns.Add("SurgeryFreeText")
            DT.Columns.Add("ReqNo")
            DT.Columns.Add("SurgeonName")
            DT.Columns.Add("Anaesthesiologist")
            DT.Columns.Add("PrimarySurgery")
            DT.Columns.Add("PreOperativeInstruct")

            Dim dRepSurgeon, dRepAns, rptDiag As Repeater
            Dim ddlSurPriority, CmbWoundLevel, cmbPaymentType, cmbSurPosition As DropDownList
            Dim intIns, intAll, intSur, intAns, intDiag As Integer

            ' If no row is flagged primary, the first row (index 0) acts as the source of shared
            ' details.
            intPrimIndex = 0

            'check which row has primary = "Y" to get those row details
            For intIns = 0 To RptAddSurgery.Items.Count - 1
                ' The loop does not stop at the first match, so with several rows flagged the last
                ' one wins. For example, with "Y" on rows 1 and 3, intPrimIndex ends as 3.
                If CType(RptAddSurgery.Items(intIns).FindControl("hdnPrimary"), HtmlControls.HtmlInputHidden).Value = "Y" Then
                    intPrimIndex = intIns
                End If
            Next

            With RptAddSurgery
                DT.Clear()
                For intAll = 0 To RptAddSurgery.Items.Count - 1
                    ' Fresh nested tables are made on every pass so each surgery row contributes
                    ' its own table to the class-level sets. The table's position in a set then
                    ' matches the row index used during restore.
                    dtSur = New DataTable
                    dtAns = New DataTable
                    dtDiag = New DataTable
                    dtSur.Columns.Add("DSurName")
                    dtSur.Columns.Add("DSurCode")
                    dtSur.Columns.Add("ItemSlno")
                    dtSur.Columns.Add("DSurType")
                    dtSur.Columns.Add("Removed")

                    dtAns.Columns.Add("DAnsName")
                    dtAns.Columns.Add("DAnsCode")
                    dtAns.Columns.Add("ItemSlno")
                    dtAns.Columns.Add("DAnsType")
                    dtAns.Columns.Add("Removed")

                    dtDiag.Columns.Add("DiagnosisName")
                    dtDiag.Columns.Add("DiagnosisCode")
                    dtDiag.Columns.Add("DiagnosisVersion")
                    dtDiag.Columns.Add("DiagnosisLevel")
                    dtDiag.Columns.Add("DiagnosisType")
                    dtDiag.Columns.Add("Removed")
                    dtDiag.Columns.Add("ItemSlno")

                    ' The fields filled from .Items(intAll) keep the identity of the surgery row
                    ' being built. These are type, name, alias, code, duration and CPT code.
                    drnd = DT.NewRow

                    drnd("SurgeryType") = CType(.Items(intAll).FindControl("lblSurType"), System.Web.UI.WebControls.Label).Text
                    drnd("SurgeryTypeCode") = CType(.Items(intAll).FindControl("hidSurTypeCode"), HtmlControls.HtmlInputHidden).Value
                    drnd("SurgeryName") = CType(.Items(intAll).FindControl("lblSurName"), System.Web.UI.WebControls.Label).Text
                    drnd("SurgeryAliasName") = CType(.Items(intAll).FindControl("lblAliasName"), System.Web.UI.WebControls.Label).Text
                    drnd("SurgeryCode") = CType(.Items(intAll).FindControl("hidSurNameCode"), HtmlControls.HtmlInputHidden).Value
                    drnd("SurgeryDuration") = CType(.Items(intAll).FindControl("txtSurDuration"), HtmlControls.HtmlInputText).Value
                    drnd("SurgeryCptCode") = CType(.Items(intAll).FindControl("lblCptCode"), System.Web.UI.WebControls.Label).Text

                    'taken primary surgery row details in all rows
                    drnd("AnsType") = CType(.Items(intPrimIndex).FindControl("TxtAnsType"), HtmlControls.HtmlInputText).Value
                    ' From here on, most values are read from .Items(intPrimIndex), so every row
                    ' receives the primary row's anaesthesia type, remarks, saved flag and
                    ' priority.
                    drnd("AnsTypeCode") = CType(.Items(intPrimIndex).FindControl("hidAnsTypeCode"), HtmlControls.HtmlInputHidden).Value
                    drnd("Remarks") = CType(.Items(intPrimIndex).FindControl("txtremarks"), HtmlControls.HtmlTextArea).Value
                    drnd("Saved") = CType(.Items(intPrimIndex).FindControl("hidSaved"), HtmlControls.HtmlInputHidden).Value
                    ' Checked is a Boolean, so this column ends up holding "True" or "False".
                    drnd("Reschedule") = CType(.Items(intPrimIndex).FindControl("chkReschedule"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("OtherDiagnosis") = CType(.Items(intPrimIndex).FindControl("txtOtherDiagnosis"), HtmlControls.HtmlTextArea).Value
                    drnd("PrioritySlno") = CType(.Items(intPrimIndex).FindControl("cmbHeadPriority"), HtmlControls.HtmlSelect).Value
                    ' These three fields are the exceptions in this block: free text, request
                    ' number and the primary flag come from the current row, so each row stays a
                    ' separate request and only one row stays marked primary.
                    drnd("SurgeryFreeText") = CType(.Items(intAll).FindControl("txtSurgeryFreeText"), HtmlControls.HtmlTextArea).Value
                    drnd("ReqNo") = CType(.Items(intAll).FindControl("hdnSrSlno"), HtmlControls.HtmlInputHidden).Value
                    drnd("PrimarySurgery") = CType(.Items(intAll).FindControl("hdnPrimary"), HtmlControls.HtmlInputHidden).Value

                    ''Merging pre op instruction with primary surgery
                    drnd("PreOperativeInstruct") = CType(.Items(intPrimIndex).FindControl("txtPreOperative"), HtmlControls.HtmlTextArea).Value

                    ' The admission, assistant, isolation, pre-anaesthesia and blood checkboxes
                    ' are all taken from the primary row.
                    drnd("Medical") = CType(.Items(intPrimIndex).FindControl("chkMedical"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("Surgical") = CType(.Items(intPrimIndex).FindControl("chkSurgical"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("Obs") = CType(.Items(intPrimIndex).FindControl("chkObsGyn"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("AdmsnOthers") = CType(.Items(intPrimIndex).FindControl("chkOthers"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("AdmsnOthersDetails") = CType(.Items(intPrimIndex).FindControl("txtOtherDet"), HtmlControls.HtmlInputText).Value
                    drnd("SurgicalAssistant") = CType(.Items(intPrimIndex).FindControl("chkSurgAssReq"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("IsolationRoom") = CType(.Items(intPrimIndex).FindControl("chkIsolationRoom"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("PreAnaesthesiaApp") = CType(.Items(intPrimIndex).FindControl("chkPreAnaesApp"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("BloodRequired") = CType(.Items(intPrimIndex).FindControl("chkBloodReq"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("BloodInvestigation") = CType(.Items(intPrimIndex).FindControl("chkBloodInvestigation"), HtmlControls.HtmlInputCheckBox).Checked
                    drnd("NoofUnits") = CType(.Items(intPrimIndex).FindControl("txtnoofblodunits"), HtmlControls.HtmlInputText).Value
                    drnd("Type") = CType(.Items(intPrimIndex).FindControl("txtBloodType"), HtmlControls.HtmlInputText).Value
                    drnd("Site") = CType(.Items(intPrimIndex).FindControl("txtSite"), HtmlControls.HtmlInputText).Value
                    drnd("Side") = CType(.Items(intPrimIndex).FindControl("txtSide"), HtmlControls.HtmlInputText).Value
                    drnd("SignificantMedical") = CType(.Items(intPrimIndex).FindControl("txtSigMedProbs"), HtmlControls.HtmlTextArea).Value
                    drnd("Prn_Stopmedicinedays") = CType(.Items(intPrimIndex).FindControl("txtNoofdays"), HtmlControls.HtmlInputText).Value
                    drnd("Prc_Medicines") = CType(.Items(intPrimIndex).FindControl("txtMedicineName"), HtmlControls.HtmlTextArea).Value

                    ' The nested surgeon and anaesthetist repeaters are also taken from the
                    ' primary row. Every pass therefore collects the same surgeon and anaesthetist
                    ' lists, once per surgery row.
                    dRepSurgeon = CType(.Items(intPrimIndex).FindControl("RptSurgens"), System.Web.UI.WebControls.Repeater)
                    dRepAns = CType(.Items(intPrimIndex).FindControl("RptAnsDoc"), System.Web.UI.WebControls.Repeater)
                    ddlSurPriority = CType(.Items(intPrimIndex).FindControl("DdlSurPriority"), System.Web.UI.WebControls.DropDownList)
                    CmbWoundLevel = CType(.Items(intPrimIndex).FindControl("cmbWoundLevel"), System.Web.UI.WebControls.DropDownList)
                    cmbPaymentType = CType(.Items(intPrimIndex).FindControl("cmbPaymentType"), System.Web.UI.WebControls.DropDownList)
                    cmbSurPosition = CType(.Items(intPrimIndex).FindControl("cmbSurPosition"), System.Web.UI.WebControls.DropDownList)

                    ' The index of each entry equals intAll, which matches intIns in the restore
                    ' loop further down.
                    arPrioLst.Add(ddlSurPriority.SelectedValue)
                    arWoundLst.Add(CmbWoundLevel.SelectedValue)
                    arPayLst.Add(cmbPaymentType.SelectedValue)
                    arPosLst.Add(cmbSurPosition.SelectedValue)

                    ' Reset per row so the comma-joined names start empty for each surgery row.
                    ChiefSurg = ""
                    Anaes = ""

                    'for surgeon
                    With dRepSurgeon
                        _DtSurgn.Clear()
                        For intSur = 0 To dRepSurgeon.Items.Count - 1
                            drndSurgen = dtSur.NewRow
                            drndSurgen("DSurName") = CType(.Items(intSur).FindControl("lblSurgeonName"), System.Web.UI.WebControls.Label).Text
                            drndSurgen("DSurCode") = CType(.Items(intSur).FindControl("hidSDocCode"), HtmlControls.HtmlInputHidden).Value
                            drndSurgen("DSurType") = CType(.Items(intSur).FindControl("cmbSurDoctorType"), System.Web.UI.WebControls.DropDownList).SelectedValue
                            drndSurgen("ItemSlno") = CType(.Items(intSur).FindControl("hidSurItemSlno"), HtmlControls.HtmlInputHidden).Value
                            drndSurgen("Removed") = CType(.Items(intSur).FindControl("hidSurRemoved"), HtmlControls.HtmlInputHidden).Value

                            ' Only surgeons whose type value is exactly "CHEIFSURG" and whose
                            ' Removed flag is not "1" count as chief. For example, chief surgeons
                            ' A and B plus a removed chief C give "A,B".
                            If drndSurgen("DSurType") = "CHEIFSURG" And drndSurgen("Removed") <> "1" Then
                                If ChiefSurg <> "" Then
                                    ChiefSurg += ","
                                End If
                                ChiefSurg += CType(.Items(intSur).FindControl("lblSurgeonName"), System.Web.UI.WebControls.Label).Text
                            End If

                            ' Removed surgeons are still added to the table, keeping their Removed
                            ' value, so a removal survives the rebind.
                            dtSur.Rows.Add(drndSurgen)
                        Next
                        ' ItemSlno is a string column, so the sort is textual: "1", "10", "2" stay
                        ' in that order. CopyToDataTable throws on an empty row set, which is why
                        ' the count is checked first. With no rows, a column-less table is used,
                        ' and it binds zero items.
                        dtSur = If(dtSur.Select("", "ItemSlno ASC").Count() > 0, _
                            dtSur.Select("", "ItemSlno ASC").CopyToDataTable(), _
                            New DataTable)
                        dtSur.AcceptChanges()
                        ' The new table is appended to the set, so its index lines up with the
                        ' surgery row only if the set held no tables when this method began.
                        _DtSurSet.Tables.Add(dtSur)
                    End With

                    With dRepAns
                        For intAns = 0 To dRepAns.Items.Count - 1
                            drndAns = dtAns.NewRow
                            drndAns("DAnsName") = CType(.Items(intAns).FindControl("lblAnesthetistname"), System.Web.UI.WebControls.Label).Text
                            drndAns("DAnsCode") = CType(.Items(intAns).FindControl("hidAnDocCode"), HtmlControls.HtmlInputHidden).Value
                            drndAns("ItemSlno") = CType(.Items(intAns).FindControl("hidanItemSlno"), HtmlControls.HtmlInputHidden).Value
                            drndAns("DAnsType") = CType(.Items(intAns).FindControl("cmbAnesDoctorType"), System.Web.UI.WebControls.DropDownList).SelectedValue
                            drndAns("Removed") = CType(.Items(intAns).FindControl("hidAnsRemoved"), HtmlControls.HtmlInputHidden).Value

                            ' Unlike surgeons, every anaesthetist that is not removed is joined
                            ' into the name list, whatever its type.
                            If drndAns("Removed") <> "1" Then
                                If Anaes <> "" Then
                                    Anaes += ","
                                End If
                                Anaes += CType(.Items(intAns).FindControl("lblAnesthetistname"), System.Web.UI.WebControls.Label).Text
                            End If
                            dtAns.Rows.Add(drndAns)
                        Next
                        dtAns = If(dtAns.Select("", "ItemSlno ASC").Count() > 0, _
                            dtAns.Select("", "ItemSlno ASC").CopyToDataTable(), _
                            New DataTable)
                        _DtAnsSet.Tables.Add(dtAns)
                    End With

                    ' These comma-joined name strings fill the row's SurgeonName and
                    ' Anaesthesiologist columns.
                    drnd("SurgeonName") = ChiefSurg
                    drnd("Anaesthesiologist") = Anaes

                    ' The surgery row is added after its nested surgeon and anaesthetist tables,
                    ' but the diagnosis table for the same row is built below. All three sets
                    ' still gain exactly one table per pass.
                    DT.Rows.Add(drnd)

                    'diagnosis
                    rptDiag = CType(.Items(intPrimIndex).FindControl("RptDiagnosis"), System.Web.UI.WebControls.Repeater)
                    ' Diagnoses are likewise read from the primary row, including removed ones, so
                    ' each surgery row receives a copy of the primary's diagnosis list.
                    With rptDiag

                        For intDiag = 0 To rptDiag.Items.Count - 1
                            drndDiag = dtDiag.NewRow
                            drndDiag("DiagnosisName") = CType(.Items(intDiag).FindControl("hiDiagName"), HtmlControls.HtmlInputHidden).Value
                            drndDiag("DiagnosisCode") = CType(.Items(intDiag).FindControl("hidDiagCode"), HtmlControls.HtmlInputHidden).Value
                            drndDiag("DiagnosisVersion") = CType(.Items(intDiag).FindControl("hidDiagVersion"), HtmlControls.HtmlInputHidden).Value
                            drndDiag("DiagnosisLevel") = CType(.Items(intDiag).FindControl("cmbDiagLevel"), System.Web.UI.WebControls.DropDownList).SelectedValue
                            drndDiag("DiagnosisType") = CType(.Items(intDiag).FindControl("cmbDiagType"), System.Web.UI.WebControls.DropDownList).SelectedValue
                            drndDiag("Removed") = CType(.Items(intDiag).FindControl("hidDiagRemoved"), HtmlControls.HtmlInputHidden).Value
                            drndDiag("ItemSlno") = CType(.Items(intDiag).FindControl("hidItemSlno"), HtmlControls.HtmlInputHidden).Value
                            dtDiag.Rows.Add(drndDiag)
                        Next

                    End With
                    ' This is the same text-order sort and empty-table guard as for surgeons.
                    dtDiag = If(dtDiag.Select("", "ItemSlno ASC").Count() > 0, _
                        dtDiag.Select("", "ItemSlno ASC").CopyToDataTable(), _
                        New DataTable)
                    _DtDiagSet.Tables.Add(dtDiag)

                Next
            End With

            DT.AcceptChanges()
            ' Rebinding replaces every item of RptAddSurgery with one built from DT. All posted
            ' values in the old items are gone after this, so nothing below may read them.
            RptAddSurgery.DataSource = DT
            RptAddSurgery.DataBind()

            Dim txtInsert As HtmlControls.HtmlInputText
            With RptAddSurgery
                For intIns = 0 To RptAddSurgery.Items.Count - 1

                    ' Focus is requested on each row's txtDSurName in turn. Each request replaces
                    ' the previous one, so the last row's box is the one focused.
                    txtInsert = CType(.Items(intIns).FindControl("txtDSurName"), HtmlControls.HtmlInputText)
                    txtInsert.Focus()
                Next
            End With

            With RptAddSurgery
                For intIns = 0 To RptAddSurgery.Items.Count - 1
                    dRepSurgeon = CType(.Items(intIns).FindControl("RptSurgens"), System.Web.UI.WebControls.Repeater)
                    ' Every row's surgeon repeater is bound to the primary row's table. Because
                    ' each table in the set was copied from the primary, Tables(intIns) used below
                    ' holds the same rows in the same order.
                    dRepSurgeon.DataSource = _DtSurSet.Tables(intPrimIndex)
                    dRepSurgeon.DataBind()
                    With dRepSurgeon
                        For intSur = 0 To dRepSurgeon.Items.Count - 1
                            ' Dropdown selections are not part of the bound data, so they are set
                            ' after DataBind, row by row, from the stored DSurType values.
                            CType(.Items(intSur).FindControl("cmbSurDoctorType"), System.Web.UI.WebControls.DropDownList).SelectedValue = _DtSurSet.Tables(intIns).Rows(intSur)("DSurType")
                        Next
                    End With
                    ' txtMedicineName now shows the primary row's medicine text after rebinding.
                    ' Yes is selected when it has non-blank text; a value of only spaces trims to
                    ' "" and selects No.
                    If Not CType(.Items(intIns).FindControl("txtMedicineName"), HtmlControls.HtmlTextArea).Value.Trim = "" Then
                        CType(.Items(intIns).FindControl("rdoYes"), System.Web.UI.WebControls.RadioButton).Checked = True
                        CType(.Items(intIns).FindControl("rdoNo"), System.Web.UI.WebControls.RadioButton).Checked = False
                    Else
                        CType(.Items(intIns).FindControl("rdoYes"), System.Web.UI.WebControls.RadioButton).Checked = False
                        CType(.Items(intIns).FindControl("rdoNo"), System.Web.UI.WebControls.RadioButton).Checked = True
                    End If
                    dRepAns = CType(.Items(intIns).FindControl("RptAnsDoc"), System.Web.UI.WebControls.Repeater)
                    ' The anaesthetist repeater is bound the same way as the surgeon repeater: the
                    ' primary's table is the source, and the per-row table supplies the doctor
                    ' type to select.
                    dRepAns.DataSource = _DtAnsSet.Tables(intPrimIndex)
                    dRepAns.DataBind()
                    With dRepAns
                        For intAns = 0 To dRepAns.Items.Count - 1
                            CType(.Items(intAns).FindControl("cmbAnesDoctorType"), System.Web.UI.WebControls.DropDownList).SelectedValue = _DtAnsSet.Tables(intIns).Rows(intAns)("DAnsType")
                        Next
                    End With
                    rptDiag = CType(.Items(intIns).FindControl("RptDiagnosis"), System.Web.UI.WebControls.Repeater)
                    ' The diagnosis repeater is restored in the same pattern, with both level and
                    ' type reselected from the stored diagnosis rows.
                    rptDiag.DataSource = _DtDiagSet.Tables(intPrimIndex)
                    rptDiag.DataBind()
                    With rptDiag
                        For intDiag = 0 To rptDiag.Items.Count - 1
                            CType(.Items(intDiag).FindControl("cmbDiagLevel"), System.Web.UI.WebControls.DropDownList).SelectedValue = _DtDiagSet.Tables(intIns).Rows(intDiag)("DiagnosisLevel")
                            CType(.Items(intDiag).FindControl("cmbDiagType"), System.Web.UI.WebControls.DropDownList).SelectedValue = _DtDiagSet.Tables(intIns).Rows(intDiag)("DiagnosisType")
                        Next
                    End With
                    ddlSurPriority = CType(.Items(intIns).FindControl("DdlSurPriority"), System.Web.UI.WebControls.DropDownList)
                    ' Every list entry holds the primary row's selection, so all rows end up with
                    ' the same priority, wound level, payment type and position. Setting
                    ' SelectedValue to a value missing from a list throws, which jumps to the
                    ' Catch and leaves later rows unrestored.
                    ddlSurPriority.SelectedValue = arPrioLst(intIns).ToString()

                    CmbWoundLevel = CType(.Items(intIns).FindControl("cmbWoundLevel"), System.Web.UI.WebControls.DropDownList)
                    CmbWoundLevel.SelectedValue = arWoundLst(intIns).ToString()

                    cmbPaymentType = CType(.Items(intIns).FindControl("cmbPaymentType"), System.Web.UI.WebControls.DropDownList)
                    cmbPaymentType.SelectedValue = arPayLst(intIns).ToString()

                    cmbSurPosition = CType(.Items(intIns).FindControl("cmbSurPosition"), System.Web.UI.WebControls.DropDownList)
                    cmbSurPosition.SelectedValue = arPosLst(intIns).ToString()
                Next
            End With

            ' The info message is registered only after every row has been rebound and restored.
            genFun.RunScript(Me, "ShowError('Info','Primary surgery details applied to all other surgery');", False)
        Catch ex As Exception
            ' The log entry holds the method name, the exception message and the request's raw
            ' URL. The exception is not rethrown, so the page renders in whatever state the method
            ' reached.
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + _
                                " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Applying primary surgery details to all other surgery
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub btnApplyAll_ServerClick(sender As Object, e As EventArgs) Handles btnApplyAll.ServerClick
        ' The button handler only delegates to ApplyAllData, which reads everything it needs from
        ' the posted repeater controls.
        ApplyAllData()
    End Sub

#End Region

End Class
