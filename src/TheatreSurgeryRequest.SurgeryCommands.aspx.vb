Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Domain.Entity
Imports CylazaFx40.Mediware.CAS.Domain
Imports CylazaFx40.Mediware.CAS.Domain.Entity

Partial Class Theatre_TheatreSurgeryRequest
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles every command raised inside the surgery repeater. Each branch reads the affected
    ''' lists back from the posted controls, changes them, rebinds, and reapplies the dropdown
    ''' selections that binding does not set.
    ''' </summary>
    Protected Sub RptAddSurgery_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptAddSurgery.ItemCommand
        ' _GenFx is used here only for RunScript, which emits the client ShowError warnings and,
        ' in the equipment branch, a focus call. Most validation failures pair one RunScript call
        ' with a server-side Focus on the field at fault and then leave the handler, so nothing
        ' later in that branch runs.
        Dim _GenFx As New GenFunction()
        ' A new surgery table is built on every command, but only the AddRow branch puts rows in
        ' it and binds it. The other branches use only the column setup below.
        Dim _DtTempSurgery As New DataTable()

        ' The four ArrayLists are parallel lists indexed by surgery row. Entry i holds the
        ' priority, wound level, payment type and position picked in repeater item i before the
        ' AddRow rebind. Only the AddRow snapshot loop writes them.
        Dim _ArrPriority As New ArrayList()
        Dim _ArrWoundLevel As New ArrayList()
        Dim _ArrPaymentType As New ArrayList()
        Dim _ArrSurPosition As New ArrayList()
        ' Per-row child tables for AddRow. Each gets a new instance for every surgery row. Before
        ' it goes into its DataSet it is replaced again by its sorted copy, so each set holds the
        ' sorted copies.
        Dim _DtTempSurgeons As DataTable
        Dim _DtTempAnesthetists As DataTable
        Dim _Dtr As DataRow
        Dim _DtrSurgeon As DataRow
        Dim _DtrAns As DataRow
        Dim _DtTempDiag As DataTable
        Dim _DtrDiag As DataRow
        ' In the AddSurgens and AddAnaesthetists branches this ends up holding the ItemSlno of the
        ' last child item read, and the new doctor gets that plus one. It starts at 0, so a first
        ' doctor added to an empty list gets ItemSlno 1.
        Dim iItemslno As Integer = 0
        ' Columns of the surgery row table, used as RptAddSurgery's data source below. All are
        ' untyped, so values are held as strings.
        _DtTempSurgery.Columns.Add("SurgeryType")
        _DtTempSurgery.Columns.Add("SurgeryTypeCode")
        _DtTempSurgery.Columns.Add("SurgeryName")
        _DtTempSurgery.Columns.Add("SurgeryCode")
        _DtTempSurgery.Columns.Add("SurgeryCptCode")
        _DtTempSurgery.Columns.Add("SurgeryAliasName")
        _DtTempSurgery.Columns.Add("SurgeryDuration")
        _DtTempSurgery.Columns.Add("AnsType")
        _DtTempSurgery.Columns.Add("AnsTypeCode")
        _DtTempSurgery.Columns.Add("Remarks")
        _DtTempSurgery.Columns.Add("Saved")
        _DtTempSurgery.Columns.Add("Reschedule")
        _DtTempSurgery.Columns.Add("Medical")
        _DtTempSurgery.Columns.Add("Surgical")
        _DtTempSurgery.Columns.Add("Obs")
        _DtTempSurgery.Columns.Add("AdmsnOthers")
        _DtTempSurgery.Columns.Add("AdmsnOthersDetails")
        _DtTempSurgery.Columns.Add("SurgicalAssistant")
        _DtTempSurgery.Columns.Add("IsolationRoom")
        _DtTempSurgery.Columns.Add("PreAnaesthesiaApp")
        _DtTempSurgery.Columns.Add("BloodRequired")
        _DtTempSurgery.Columns.Add("BloodInvestigation")
        _DtTempSurgery.Columns.Add("NoofUnits")
        _DtTempSurgery.Columns.Add("Type")
        _DtTempSurgery.Columns.Add("Site")
        _DtTempSurgery.Columns.Add("Side")
        _DtTempSurgery.Columns.Add("SignificantMedical")
        _DtTempSurgery.Columns.Add("OtherDiagnosis")
        _DtTempSurgery.Columns.Add("PrioritySlno")
        _DtTempSurgery.Columns.Add("Prn_Stopmedicinedays")
        _DtTempSurgery.Columns.Add("Prc_Anticoagmedication")
        _DtTempSurgery.Columns.Add("Prc_Medicines")
        _DtTempSurgery.Columns.Add("SurgeryFreeText")
        _DtTempSurgery.Columns.Add("ReqNo")
        _DtTempSurgery.Columns.Add("SurgeonName")
        _DtTempSurgery.Columns.Add("Anaesthesiologist")
        _DtTempSurgery.Columns.Add("PrimarySurgery")
        _DtTempSurgery.Columns.Add("PreOperativeInstruct")
        ' CommandName picks the branch. AddRow works across every surgery item. Every other branch
        ' acts only on e.Item, the surgery item whose control raised the command, and leaves the
        ' other items as posted. A name not listed has no effect beyond the column setup above.
        Select Case e.CommandName
            Case "AddRow"
                Dim rptSurgeons As Repeater
                Dim rptAnesDoc As Repeater
                Dim rptDiagnosis As Repeater
                Dim cmbSurPriority As DropDownList
                Dim cmbWoundLevel As DropDownList
                Dim cmbPaymentType As DropDownList
                Dim cmbSurPosition As DropDownList

                ' The add-surgery entry fields sit under RptAddSurgery.Controls(0).Controls(0),
                ' not in Items, so they are reached through that path. A surgery code from the
                ' lookup is required unless free text is ticked.
                If DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidSurgeryCode"), HtmlInputHidden).Value = "" And chkFreeText.Checked = False Then
                    ' The guards run in this order and each exits, so only the first failing check
                    ' is reported per click. Example: with no lookup code, free text unticked and
                    ' a blank name, only "Select a valid surgery" appears.
                    _GenFx.RunScript(Me, "ShowError('Warning','Select a valid surgery');", False)
                    RptAddSurgery_TxtSurgeryName.Focus()
                    Exit Sub
                End If
                ' Either a surgery name or free text must be given. With free text ticked and both
                ' blank, the add is refused.
                If RptAddSurgery_TxtSurgeryName.Value.Trim() = "" And txtSurgeryText.Value.Trim() = "" Then
                    _GenFx.RunScript(Me, "ShowError('Warning','Surgery name cannot be blank');", False)
                    RptAddSurgery_TxtSurgeryName.Focus()
                    Exit Sub
                End If
                ' When AnaesthesiologistReq is "Y", both the anaesthesia type and the
                ' anaesthesiologist must be filled before a surgery can be added.
                If AnaesthesiologistReq = "Y" Then
                    ' AnaesthesiologistReq is compared with "Y" exactly, so "y" or any other value
                    ' skips both checks. Trim makes text of only spaces count as blank here, but
                    ' the untrimmed text is what gets stored in the new row.
                    If TxtAnaesthesiaType.Value.Trim() = "" Then
                        _GenFx.RunScript(Me, "ShowError('Warning','Anaesthesia Type cannot be blank');", False)
                        TxtAnaesthesiaType.Focus()
                        Exit Sub
                    End If
                    If TxtAnaesthesiologist.Value.Trim() = "" Then
                        _GenFx.RunScript(Me, "ShowError('Warning','Anaesthesiologist cannot be blank');", False)
                        TxtAnaesthesiologist.Focus()
                        Exit Sub
                    End If
                End If
                ' Choosing yes for anticoagulants makes the medicine name and the
                ' stop-before-surgery days mandatory. Both are copied into the new row below.
                If optYesHead.Checked Then
                    If txtMedicineNameHead.Value.Trim() = "" Then
                        _GenFx.RunScript(Me, "ShowError('Warning','Please enter anticoagulant medicine name');", False)
                        txtMedicineNameHead.Focus()
                        Exit Sub
                    End If
                    If txtNoofdaysHead.Value.Trim() = "" Then
                        _GenFx.RunScript(Me, "ShowError('Warning','Please enter Stop medicine before surgery');", False)
                        txtNoofdaysHead.Focus()
                        Exit Sub
                    End If
                End If
                ' _DtTempSurgery is newly created, so this Clear finds no rows. Every row the
                ' table ends with is added below: existing surgeries first, in item order, and the
                ' new one last.
                _DtTempSurgery.Clear()
                Dim _SurgeonsName As String
                Dim _AnsName As String
                ' Snapshot every existing row's posted values before the rebind below. That
                ' rebind recreates all items and would otherwise drop what the user typed or
                ' picked in them.
                For i As Integer = 0 To RptAddSurgery.Items.Count - 1
                    ' Fresh tables for each row: the i-th table added to _DtSurSet, _DtAnsSet and
                    ' _DtDiagSet belongs to row i. The restore loop below reads them back with
                    ' Tables(i), so the add order must follow the repeater order.
                    _DtTempSurgeons = New DataTable()
                    _DtTempAnesthetists = New DataTable()
                    _DtTempDiag = New DataTable()
                    ' These are the same five surgeon column names as in the table built by the
                    ' AddSurgens branch, so either source gives the child repeater the same
                    ' fields.
                    _DtTempSurgeons.Columns.Add("DSurName")
                    _DtTempSurgeons.Columns.Add("DSurCode")
                    _DtTempSurgeons.Columns.Add("ItemSlno")
                    _DtTempSurgeons.Columns.Add("DSurType")
                    _DtTempSurgeons.Columns.Add("Removed")


                    _DtTempAnesthetists.Columns.Add("DAnsName")
                    _DtTempAnesthetists.Columns.Add("DAnsCode")
                    _DtTempAnesthetists.Columns.Add("ItemSlno")
                    _DtTempAnesthetists.Columns.Add("DAnsType")
                    _DtTempAnesthetists.Columns.Add("Removed")

                    ' The diagnosis columns match, in name and order, the diagnosis tables built
                    ' in the other branches.
                    _DtTempDiag.Columns.Add("DiagnosisName")
                    _DtTempDiag.Columns.Add("DiagnosisCode")
                    _DtTempDiag.Columns.Add("DiagnosisVersion")
                    _DtTempDiag.Columns.Add("DiagnosisLevel")
                    _DtTempDiag.Columns.Add("DiagnosisType")
                    _DtTempDiag.Columns.Add("Removed")
                    _DtTempDiag.Columns.Add("ItemSlno")

                    ' One snapshot row per existing surgery item, read from its posted controls.
                    ' Labels give displayed text such as names and the CPT code, hidden inputs
                    ' give codes and flags, and text boxes give values the user may have edited,
                    ' such as the duration.
                    _Dtr = _DtTempSurgery.NewRow()
                    _Dtr("SurgeryType") = DirectCast(RptAddSurgery.Items(i).FindControl("lblSurType"), Label).Text
                    _Dtr("SurgeryTypeCode") = DirectCast(RptAddSurgery.Items(i).FindControl("hidSurTypeCode"), HtmlInputHidden).Value
                    _Dtr("SurgeryName") = DirectCast(RptAddSurgery.Items(i).FindControl("lblSurName"), Label).Text
                    _Dtr("SurgeryAliasName") = DirectCast(RptAddSurgery.Items(i).FindControl("lblAliasName"), Label).Text
                    _Dtr("SurgeryCode") = DirectCast(RptAddSurgery.Items(i).FindControl("hidSurNameCode"), HtmlInputHidden).Value
                    _Dtr("SurgeryDuration") = DirectCast(RptAddSurgery.Items(i).FindControl("txtSurDuration"), HtmlInputText).Value
                    _Dtr("SurgeryCptCode") = DirectCast(RptAddSurgery.Items(i).FindControl("lblCptCode"), Label).Text

                    _Dtr("AnsType") = DirectCast(RptAddSurgery.Items(i).FindControl("TxtAnsType"), HtmlInputText).Value
                    _Dtr("AnsTypeCode") = DirectCast(RptAddSurgery.Items(i).FindControl("hidAnsTypeCode"), HtmlInputHidden).Value

                    _Dtr("Remarks") = DirectCast(RptAddSurgery.Items(i).FindControl("txtremarks"), HtmlTextArea).Value
                    _Dtr("Saved") = DirectCast(RptAddSurgery.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                    ' Checkbox states go into untyped columns, so they are stored as the strings
                    ' "True" or "False".
                    _Dtr("Reschedule") = DirectCast(RptAddSurgery.Items(i).FindControl("chkReschedule"), HtmlInputCheckBox).Checked
                    _Dtr("OtherDiagnosis") = DirectCast(RptAddSurgery.Items(i).FindControl("txtOtherDiagnosis"), HtmlTextArea).Value
                    ' PrioritySlno comes from the HtmlSelect cmbHeadPriority and is stored in the
                    ' row. The separate DdlSurPriority DropDownList has no column and travels in
                    ' _ArrPriority instead.
                    _Dtr("PrioritySlno") = DirectCast(RptAddSurgery.Items(i).FindControl("cmbHeadPriority"), HtmlSelect).Value
                    _Dtr("SurgeryFreeText") = DirectCast(RptAddSurgery.Items(i).FindControl("txtSurgeryFreeText"), HtmlTextArea).Value
                    ' ReqNo and Saved are carried through so existing rows keep them across the
                    ' rebind. A new row starts with "" and 0.
                    _Dtr("ReqNo") = DirectCast(RptAddSurgery.Items(i).FindControl("hdnSrSlno"), HtmlInputHidden).Value
                    ' PrimarySurgery is carried over from hdnPrimary unchanged, so an existing
                    ' row's primary flag is never recomputed on later adds.
                    _Dtr("PrimarySurgery") = DirectCast(RptAddSurgery.Items(i).FindControl("hdnPrimary"), HtmlInputHidden).Value
                    _Dtr("PreOperativeInstruct") = DirectCast(RptAddSurgery.Items(i).FindControl("txtPreOperative"), HtmlTextArea).Value
                    _Dtr("Medical") = DirectCast(RptAddSurgery.Items(i).FindControl("chkMedical"), HtmlInputCheckBox).Checked
                    _Dtr("Surgical") = DirectCast(RptAddSurgery.Items(i).FindControl("chkSurgical"), HtmlInputCheckBox).Checked
                    _Dtr("Obs") = DirectCast(RptAddSurgery.Items(i).FindControl("chkObsGyn"), HtmlInputCheckBox).Checked
                    _Dtr("AdmsnOthers") = DirectCast(RptAddSurgery.Items(i).FindControl("chkOthers"), HtmlInputCheckBox).Checked
                    _Dtr("AdmsnOthersDetails") = DirectCast(RptAddSurgery.Items(i).FindControl("txtOtherDet"), HtmlInputText).Value
                    _Dtr("SurgicalAssistant") = DirectCast(RptAddSurgery.Items(i).FindControl("chkSurgAssReq"), HtmlInputCheckBox).Checked
                    _Dtr("IsolationRoom") = DirectCast(RptAddSurgery.Items(i).FindControl("chkIsolationRoom"), HtmlInputCheckBox).Checked
                    _Dtr("PreAnaesthesiaApp") = DirectCast(RptAddSurgery.Items(i).FindControl("chkPreAnaesApp"), HtmlInputCheckBox).Checked
                    _Dtr("BloodRequired") = DirectCast(RptAddSurgery.Items(i).FindControl("chkBloodReq"), HtmlInputCheckBox).Checked
                    _Dtr("BloodInvestigation") = DirectCast(RptAddSurgery.Items(i).FindControl("chkBloodInvestigation"), HtmlInputCheckBox).Checked
                    _Dtr("NoofUnits") = DirectCast(RptAddSurgery.Items(i).FindControl("txtnoofblodunits"), HtmlInputText).Value
                    _Dtr("Type") = DirectCast(RptAddSurgery.Items(i).FindControl("txtBloodType"), HtmlInputText).Value
                    _Dtr("Site") = DirectCast(RptAddSurgery.Items(i).FindControl("txtSite"), HtmlInputText).Value
                    _Dtr("Side") = DirectCast(RptAddSurgery.Items(i).FindControl("txtSide"), HtmlInputText).Value
                    _Dtr("SignificantMedical") = DirectCast(RptAddSurgery.Items(i).FindControl("txtSigMedProbs"), HtmlTextArea).Value
                    ' Each existing row keeps its own anticoagulant days and medicine name from
                    ' its item's fields. The header fields are read only for the new row.
                    _Dtr("Prn_Stopmedicinedays") = DirectCast(RptAddSurgery.Items(i).FindControl("txtNoofdays"), HtmlInputText).Value
                    _Dtr("Prc_Medicines") = DirectCast(RptAddSurgery.Items(i).FindControl("txtMedicineName"), HtmlTextArea).Value
                    ' These are the nested surgeon and anaesthetist repeaters of item i. Their
                    ' child items are read into tables so they can be rebound into the recreated
                    ' item after the outer DataBind.
                    rptSurgeons = DirectCast(RptAddSurgery.Items(i).FindControl("RptSurgens"), Repeater)
                    rptAnesDoc = DirectCast(RptAddSurgery.Items(i).FindControl("RptAnsDoc"), Repeater)

                    cmbSurPriority = DirectCast(RptAddSurgery.Items(i).FindControl("DdlSurPriority"), DropDownList)
                    cmbWoundLevel = DirectCast(RptAddSurgery.Items(i).FindControl("cmbWoundLevel"), DropDownList)
                    cmbPaymentType = DirectCast(RptAddSurgery.Items(i).FindControl("cmbPaymentType"), DropDownList)
                    cmbSurPosition = DirectCast(RptAddSurgery.Items(i).FindControl("cmbSurPosition"), DropDownList)
                    ' The four dropdown selections have no column in _DtTempSurgery. They are kept
                    ' here by row index and reapplied after the rebind.
                    _ArrPriority.Add(cmbSurPriority.SelectedValue)
                    _ArrWoundLevel.Add(cmbWoundLevel.SelectedValue)
                    _ArrPaymentType.Add(cmbPaymentType.SelectedValue)
                    _ArrSurPosition.Add(cmbSurPosition.SelectedValue)
                    ' Both summaries are reset for each surgery row, so names from one row never
                    ' carry into the next.
                    _SurgeonsName = ""
                    _AnsName = ""
                    With rptSurgeons


                        ' This empties the class-level surgeon table on each pass. The rows read
                        ' here go into _DtTempSurgeons, not into _DtSurgn.
                        _DtSurgn.Clear()
                        For j As Integer = 0 To rptSurgeons.Items.Count - 1
                            _DtrSurgeon = _DtTempSurgeons.NewRow()
                            ' Removed doctors are read and kept like the others, so the rebound
                            ' child list still holds them with their Removed flag.
                            _DtrSurgeon("DSurName") = DirectCast(.Items(j).FindControl("lblSurgeonName"), Label).Text
                            _DtrSurgeon("DSurCode") = DirectCast(.Items(j).FindControl("hidSDocCode"), HtmlInputHidden).Value

                            ' DSurType is the type chosen in each child dropdown at post time. It
                            ' feeds both the chief-surgeon test below and the type restore after
                            ' the rebind.
                            _DtrSurgeon("DSurType") = DirectCast(.Items(j).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue
                            _DtrSurgeon("ItemSlno") = DirectCast(.Items(j).FindControl("hidSurItemSlno"), HtmlInputHidden).Value
                            _DtrSurgeon("Removed") = DirectCast(.Items(j).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                            ' Only chief surgeons (type "CHEIFSURG") not marked removed go into
                            ' the SurgeonName summary. Removed rows stay in the table with Removed
                            ' = "1". Example: A chief, B chief but removed, C of another type
                            ' gives "A".
                            If _DtrSurgeon("DSurType") = "CHEIFSURG" And _DtrSurgeon("Removed") <> "1" Then
                                ' Names are joined with a bare comma and no space, so two active
                                ' chiefs A and B give "A,B".
                                If _SurgeonsName <> "" Then _SurgeonsName += ","
                                _SurgeonsName += DirectCast(.Items(j).FindControl("lblSurgeonName"), Label).Text
                            End If
                            _DtTempSurgeons.Rows.Add(_DtrSurgeon)
                        Next
                        ' CopyToDataTable throws on an empty row sequence, hence the count test. A
                        ' row with no surgeons gets an empty table with no columns. ItemSlno is an
                        ' untyped string column, so the sort is textual: "10" comes before "2".
                        _DtTempSurgeons = If(_DtTempSurgeons.Select("", "ItemSlno ASC").Count > 0, _DtTempSurgeons.Select("", "ItemSlno ASC").CopyToDataTable(), New DataTable())
                        ' AcceptChanges marks the copied rows as unchanged. The copy then goes to
                        ' _DtSurSet, whose table i is bound to item i's surgeon repeater after the
                        ' rebind.
                        _DtTempSurgeons.AcceptChanges()
                        ' A DataSet gives a default name to an unnamed table added to it, so
                        ' adding one unnamed table per row does not clash. Tables are looked up
                        ' below by position, not by name.
                        _DtSurSet.Tables.Add(_DtTempSurgeons)

                    End With
                    With rptAnesDoc
                        iItemslno = 0
                        For j As Integer = 0 To rptAnesDoc.Items.Count - 1
                            _DtrAns = _DtTempAnesthetists.NewRow()
                            _DtrAns("DAnsName") = DirectCast(.Items(j).FindControl("lblAnesthetistname"), Label).Text
                            _DtrAns("DAnsCode") = DirectCast(.Items(j).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                            _DtrAns("ItemSlno") = DirectCast(.Items(j).FindControl("hidanItemSlno"), HtmlInputHidden).Value
                            _DtrAns("DAnsType") = DirectCast(.Items(j).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue
                            _DtrAns("Removed") = DirectCast(.Items(j).FindControl("hidAnsRemoved"), HtmlInputHidden).Value

                            ' Every anaesthetist not marked removed is listed, whatever DAnsType
                            ' holds.
                            If _DtrAns("Removed") <> "1" Then
                                If _AnsName <> "" Then _AnsName += ","
                                _AnsName += DirectCast(.Items(j).FindControl("lblAnesthetistname"), Label).Text
                            End If
                            _DtTempAnesthetists.Rows.Add(_DtrAns)
                        Next
                        ' This is the same empty-safe sorted copy as for surgeons. It goes into
                        ' _DtAnsSet at position i without an AcceptChanges call.
                        _DtTempAnesthetists = If(_DtTempAnesthetists.Select("", "ItemSlno ASC").Count > 0, _DtTempAnesthetists.Select("", "ItemSlno ASC").CopyToDataTable(), New DataTable())
                        _DtAnsSet.Tables.Add(_DtTempAnesthetists)
                    End With
                    ' The joined names are stored on the surgery row itself, so they are part of
                    ' the outer data source after the rebind.
                    _Dtr("SurgeonName") = _SurgeonsName
                    _Dtr("Anaesthesiologist") = _AnsName
                    ' The row is added only after both child lists are read, and rows are added in
                    ' item order, so row i of _DtTempSurgery becomes item i after DataBind.
                    _DtTempSurgery.Rows.Add(_Dtr)
                    ' This item's diagnoses are read last. Their table is added to _DtDiagSet
                    ' after the surgery row, still at index i.
                    rptDiagnosis = DirectCast(RptAddSurgery.Items(i).FindControl("RptDiagnosis"), Repeater)
                    With rptDiagnosis
                        For k As Integer = 0 To rptDiagnosis.Items.Count - 1
                            _DtrDiag = _DtTempDiag.NewRow()
                            ' The diagnosis name comes from a hidden input, not a label. Level and
                            ' type come from each child item's dropdowns.
                            _DtrDiag("DiagnosisName") = DirectCast(.Items(k).FindControl("hiDiagName"), HtmlInputHidden).Value
                            _DtrDiag("DiagnosisCode") = DirectCast(.Items(k).FindControl("hidDiagCode"), HtmlInputHidden).Value
                            _DtrDiag("DiagnosisVersion") = DirectCast(.Items(k).FindControl("hidDiagVersion"), HtmlInputHidden).Value
                            _DtrDiag("DiagnosisLevel") = DirectCast(.Items(k).FindControl("cmbDiagLevel"), DropDownList).SelectedValue
                            _DtrDiag("DiagnosisType") = DirectCast(.Items(k).FindControl("cmbDiagType"), DropDownList).SelectedValue
                            _DtrDiag("Removed") = DirectCast(.Items(k).FindControl("hidDiagRemoved"), HtmlInputHidden).Value
                            _DtrDiag("ItemSlno") = DirectCast(.Items(k).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            _DtTempDiag.Rows.Add(_DtrDiag)
                        Next
                    End With
                    ' Diagnoses are sorted by ItemSlno as text, like the doctor lists. An empty
                    ' diagnosis repeater gives a table with no columns.
                    _DtTempDiag = If(_DtTempDiag.Select("", "ItemSlno ASC").Count > 0, _DtTempDiag.Select("", "ItemSlno ASC").CopyToDataTable(), New DataTable())
                    _DtDiagSet.Tables.Add(_DtTempDiag)

                Next

                ' A blank surgery code (a free-text surgery) becomes "0" just for the duplicate
                ' test below. Existing free-text rows store SurgeryCode as "", so they never match
                ' "0", and several free-text surgeries can be added. The code is set back to ""
                ' before it is stored.
                If DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidSurgeryCode"), HtmlInputHidden).Value = "" Then
                    ' Writing the hidden field's Value changes what the page renders back. That is
                    ' why the success path below sets it back to blank before the code is stored.
                    DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidSurgeryCode"), HtmlInputHidden).Value = "0"

                End If
                ' Duplicate test by surgery code against the rows just read back. A match warns
                ' and exits before any rebind, so the page keeps its posted state.
                If _DtTempSurgery.Select("SurgeryCode='" & DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidSurgeryCode"), HtmlInputHidden).Value & "'").Count = 0 Then
                    ' Columns not assigned below, such as OtherDiagnosis and PrioritySlno, stay
                    ' DBNull in the new row.
                    _Dtr = _DtTempSurgery.NewRow()
                    If (DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidSurgeryCode"), HtmlInputHidden).Value) = "0" Then
                        ' Restores the blank code, so neither the stored row nor the entry field
                        ' keeps the "0" used for the test.
                        DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidSurgeryCode"), HtmlInputHidden).Value = ""
                    End If
                    ' The new row takes its anaesthesia, surgeon and anticoagulant details from
                    ' the header entry fields, not from any existing row.
                    _Dtr("AnsType") = TxtAnaesthesiaType.Value
                    ' hdnAnasthTypecode supplies the code that goes with the typed anaesthesia
                    ' type. Only the typed name was checked for blank above.
                    _Dtr("AnsTypeCode") = hdnAnasthTypecode.Value

                    ' Remarks through SignificantMedical get fixed starting values. The Boolean
                    ' False values become the text "False", the same form the checkbox snapshots
                    ' take, and Saved becomes "0".
                    _Dtr("Remarks") = ""
                    _Dtr("Saved") = 0
                    _Dtr("Reschedule") = False
                    _Dtr("Medical") = False
                    _Dtr("Surgical") = False
                    _Dtr("Obs") = False
                    _Dtr("AdmsnOthers") = False
                    _Dtr("AdmsnOthersDetails") = ""

                    _Dtr("SurgicalAssistant") = False
                    _Dtr("IsolationRoom") = False
                    _Dtr("PreAnaesthesiaApp") = False
                    _Dtr("BloodRequired") = False
                    _Dtr("BloodInvestigation") = False
                    _Dtr("NoofUnits") = ""
                    _Dtr("Type") = ""
                    _Dtr("Site") = ""
                    _Dtr("Side") = ""
                    _Dtr("SignificantMedical") = ""


                    _Dtr("SurgeryType") = RptAddSurgery_TxtSurgeryType.Value

                    ' The type code comes from the entry template's hidden field. The type name
                    ' comes from the page-level text box RptAddSurgery_TxtSurgeryType.
                    _Dtr("SurgeryTypeCode") = DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidSurgeryTypeCode"), HtmlInputHidden).Value
                    _Dtr("SurgeryName") = RptAddSurgery_TxtSurgeryName.Value


                    _Dtr("SurgeryCode") = DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidSurgeryCode"), HtmlInputHidden).Value

                    ' Duration, CPT code and alias come from hidden fields filled by the surgery
                    ' lookup, not from typed text.
                    _Dtr("SurgeryDuration") = DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidSurgeryDuration"), HtmlInputHidden).Value
                    _Dtr("SurgeryCptCode") = DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidCptCode"), HtmlInputHidden).Value
                    _Dtr("SurgeryAliasName") = DirectCast(RptAddSurgery.Controls(0).Controls(0).FindControl("hidAliasName"), HtmlInputHidden).Value
                    ' The free text is stored for every new row, lookup or free-text, with
                    ' whatever the text area holds.
                    _Dtr("SurgeryFreeText") = txtSurgeryText.Value
                    _Dtr("ReqNo") = ""
                    ' The new surgery has no surgeon or anaesthetist child rows yet, so its
                    ' summary columns are seeded from txtReq_Docname and TxtAnaesthesiologist
                    ' instead.
                    _Dtr("SurgeonName") = txtReq_Docname.Value
                    _Dtr("Anaesthesiologist") = TxtAnaesthesiologist.Value
                    ' Items.Count still counts the rows before this add, so only the first surgery
                    ' on the page is marked primary.
                    If RptAddSurgery.Items.Count < 1 Then
                        _Dtr("PrimarySurgery") = "Y"
                    Else
                        _Dtr("PrimarySurgery") = "N"
                    End If
                    ' The header anticoagulant fields are copied even when optYesHead is not
                    ' checked. The rebind loop below then sets the radio pair from the medicine
                    ' name alone.
                    _Dtr("Prn_Stopmedicinedays") = txtNoofdaysHead.Value
                    _Dtr("Prc_Medicines") = txtMedicineNameHead.Value
                    _Dtr("PreOperativeInstruct") = txtPreOperative.Value


                    ' The row is added last, so after binding the new surgery is the final
                    ' repeater item, the one the restore loop below leaves alone.
                    _DtTempSurgery.Rows.Add(_Dtr)
                Else
                    _GenFx.RunScript(Me, "ShowError('Warning','Surgery already added');", False)
                    RptAddSurgery_TxtSurgeryName.Focus()
                    Exit Sub
                End If


                ' Rebinding recreates every item. Nested repeaters and dropdowns come back empty
                ' until the loop below refills them.
                _DtTempSurgery.AcceptChanges()
                RptAddSurgery.DataSource = _DtTempSurgery
                ' DataBind discards the posted items and builds one item per row of
                ' _DtTempSurgery, in row order. Controls not bound from a column come back at
                ' their template defaults.
                RptAddSurgery.DataBind()
                Dim _TxtDSurName As HtmlInputText

                With RptAddSurgery
                    ' This pass covers every item, including the new one, because it works from
                    ' the rebound values rather than from the snapshots.
                    For i As Integer = 0 To RptAddSurgery.Items.Count - 1


                        ' The anticoagulant yes/no pair is derived from whether the row has a
                        ' medicine name; the choice itself is not stored in the row.
                        If DirectCast(RptAddSurgery.Items(i).FindControl("txtMedicineName"), HtmlTextArea).Value.Trim() <> "" Then

                            ' Both radio buttons are set explicitly, so the pair always ends up
                            ' with exactly one checked, whatever the template default is.
                            DirectCast(RptAddSurgery.Items(i).FindControl("rdoYes"), RadioButton).Checked = True
                            DirectCast(RptAddSurgery.Items(i).FindControl("rdoNo"), RadioButton).Checked = False
                        Else


                            DirectCast(RptAddSurgery.Items(i).FindControl("rdoYes"), RadioButton).Checked = False
                            DirectCast(RptAddSurgery.Items(i).FindControl("rdoNo"), RadioButton).Checked = True
                        End If

                        ' Each Focus call replaces the previous one, so the surgeon box of the
                        ' last row ends up focused.
                        _TxtDSurName = DirectCast(RptAddSurgery.Items(i).FindControl("txtDSurName"), HtmlInputText)
                        _TxtDSurName.Focus()
                    Next

                End With
                With RptAddSurgery
                    ' Stops one short of the last item. The row just added has no snapshot, so
                    ' _DtSurSet, _DtAnsSet, _DtDiagSet and the four ArrayLists hold one entry
                    ' fewer than the rebound repeater. With three existing rows and one new, i
                    ' runs 0 to 2, and the fourth row keeps its empty defaults.
                    For i As Integer = 0 To RptAddSurgery.Items.Count - 2
                        ' Table i of each DataSet was added while reading item i, and the rebind
                        ' kept that order, so index i pairs each snapshot with the item it came
                        ' from.
                        rptSurgeons = DirectCast(.Items(i).FindControl("RptSurgens"), Repeater)
                        rptSurgeons.DataSource = _DtSurSet.Tables(i)
                        rptSurgeons.DataBind()
                        With rptSurgeons
                            For k As Integer = 0 To rptSurgeons.Items.Count - 1
                                ' The doctor type is not set by binding, so it is reapplied for
                                ' each child item. The stored value must be one of the list's
                                ' values, including "" for newly added doctors, because a
                                ' DropDownList rejects a SelectedValue it does not contain.
                                DirectCast(.Items(k).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = _DtSurSet.Tables(i).Rows(k)("DSurType")
                            Next
                        End With
                        rptAnesDoc = DirectCast(.Items(i).FindControl("RptAnsDoc"), Repeater)
                        ' The tables in _DtAnsSet are the sorted copies, the same ones bound here,
                        ' so Rows(k) lines up with child item k when the types are restored.
                        rptAnesDoc.DataSource = _DtAnsSet.Tables(i)
                        rptAnesDoc.DataBind()
                        With rptAnesDoc
                            For k As Integer = 0 To rptAnesDoc.Items.Count - 1
                                DirectCast(.Items(k).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue = _DtAnsSet.Tables(i).Rows(k)("DAnsType")
                            Next
                        End With
                        rptDiagnosis = DirectCast(.Items(i).FindControl("RptDiagnosis"), Repeater)
                        rptDiagnosis.DataSource = _DtDiagSet.Tables(i)
                        rptDiagnosis.DataBind()
                        With rptDiagnosis
                            For k As Integer = 0 To rptDiagnosis.Items.Count - 1
                                DirectCast(.Items(k).FindControl("cmbDiagLevel"), DropDownList).SelectedValue = _DtDiagSet.Tables(i).Rows(k)("DiagnosisLevel")
                                DirectCast(.Items(k).FindControl("cmbDiagType"), DropDownList).SelectedValue = _DtDiagSet.Tables(i).Rows(k)("DiagnosisType")
                            Next
                        End With

                        cmbSurPriority = DirectCast(.Items(i).FindControl("DdlSurPriority"), DropDownList)
                        ' ToString turns the stored selection back into the string DropDownList
                        ' expects. As with the child lists, the value must be one of the list's
                        ' items.
                        cmbSurPriority.SelectedValue = _ArrPriority.Item(i).ToString()
                        cmbWoundLevel = DirectCast(.Items(i).FindControl("cmbWoundLevel"), DropDownList)
                        cmbWoundLevel.SelectedValue = _ArrWoundLevel.Item(i).ToString()
                        cmbPaymentType = DirectCast(.Items(i).FindControl("cmbPaymentType"), DropDownList)
                        cmbPaymentType.SelectedValue = _ArrPaymentType.Item(i).ToString()
                        cmbSurPosition = DirectCast(.Items(i).FindControl("cmbSurPosition"), DropDownList)
                        cmbSurPosition.SelectedValue = _ArrSurPosition.Item(i).ToString()

                    Next
                End With
                ' Clears the surgery entry fields for the next add. The anaesthesia and
                ' anticoagulant header fields are left as they are.
                RptAddSurgery_TxtSurgeryType.Value = ""
                RptAddSurgery_TxtSurgeryName.Value = ""
                txtSurgeryText.Value = ""

                txtPreOperative.Value = ""

            Case "AddSurgens"
                ' RptSrgn is the surgeon repeater inside the surgery item that raised the command.
                ' Only this item's lists are read and rebound in this branch.
                Dim RptSrgn As Repeater = DirectCast(e.Item.FindControl("RptSurgens"), Repeater)

                ' The doctor code is filled only by picking from the lookup. Typed text alone
                ' leaves it blank and is refused here.
                If DirectCast(e.Item.FindControl("hidSurDocCode"), HtmlInputHidden).Value = "" Then

                    _GenFx.RunScript(Me, "ShowError('Warning','Surgeon name cannot be blank');", False)
                    DirectCast(e.Item.FindControl("txtDSurName"), HtmlInputText).Focus()
                    Return
                End If
                ' These column adds assume _DtSurgn has no columns yet in this request, since
                ' adding a duplicate column name throws. Only one command branch runs per
                ' postback.
                _DtSurgn.Columns.Add("DSurName")
                _DtSurgn.Columns.Add("DSurCode")
                _DtSurgn.Columns.Add("DSurType")
                _DtSurgn.Columns.Add("ItemSlno")
                _DtSurgn.Columns.Add("Removed")
                With RptSrgn
                    ' The rows of _DtSurgn are cleared before reading, so the table holds only
                    ' this item's posted surgeons.
                    _DtSurgn.Clear()
                    ' Surgeons are read in display order, and each child item's type dropdown
                    ' value is captured so it survives the rebind below.
                    For i As Integer = 0 To RptSrgn.Items.Count - 1

                        _Dtr = _DtSurgn.NewRow()
                        _Dtr("DSurName") = DirectCast(.Items(i).FindControl("lblSurgeonName"), Label).Text
                        _Dtr("DSurCode") = DirectCast(.Items(i).FindControl("hidSDocCode"), HtmlInputHidden).Value
                        _Dtr("ItemSlno") = DirectCast(.Items(i).FindControl("hidSurItemSlno"), HtmlInputHidden).Value
                        _Dtr("DSurType") = DirectCast(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue
                        _Dtr("Removed") = DirectCast(.Items(i).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                        ' Ends holding the ItemSlno of the last row in display order, converted to
                        ' Integer. The new doctor gets that value plus one, so rows 1, 2, 3 give
                        ' 4.
                        iItemslno = _Dtr("ItemSlno")
                        _DtSurgn.Rows.Add(_Dtr)

                    Next
                End With



                ' The new row is created before the checks but added only on the success path. On
                ' the warning paths it is never added to the table.
                _Dtr = _DtSurgn.NewRow()
                Dim _TxtDSurName As HtmlInputText = DirectCast(e.Item.FindControl("txtDSurName"), HtmlInputText)
                Dim _hidSurDocCode As HtmlInputHidden = DirectCast(e.Item.FindControl("hidSurDocCode"), HtmlInputHidden)

                ' Removed doctors stay in _DtSurgn with Removed = "1", so a doctor removed earlier
                ' still counts as already added.
                If _DtSurgn.Select("DSurCode='" & _hidSurDocCode.Value & "'").Count = 0 Then

                    ' This point is reached only when the code is new. A picked code with a blank
                    ' name box goes to the else branch, which warns and redraws the list.
                    If _TxtDSurName.Value <> "" Then

                        _Dtr("DSurName") = _TxtDSurName.Value
                        _Dtr("DSurCode") = _hidSurDocCode.Value
                        ' With no surgeons listed, the loop above never runs and iItemslno keeps
                        ' its starting 0, so the first doctor gets 1.
                        _Dtr("ItemSlno") = iItemslno + 1
                        _Dtr("DSurType") = ""
                        ' Removed is "0", not "1", so the new doctor counts as active in the
                        ' surgeon summary the next time AddRow reads this item.
                        _Dtr("Removed") = 0
                        _DtSurgn.Rows.Add(_Dtr)
                        ' The sorted copy is taken after the add, so it has at least one row and
                        ' CopyToDataTable never meets an empty sequence.
                        Dim _dtRows As DataTable = _DtSurgn.Select("", "ItemSlno ASC").CopyToDataTable()

                        ' CopyToDataTable made _dtRows a separate table just before this, so
                        ' AcceptChanges on _DtSurgn does not touch the bound copy.
                        _DtSurgn.AcceptChanges()
                        RptSrgn.DataSource = _dtRows

                        RptSrgn.DataBind()
                        With RptSrgn
                            For i As Integer = 0 To RptSrgn.Items.Count - 1
                                ' The types are restored from the sorted copy that the repeater
                                ' shows, so each stays with its doctor.
                                DirectCast(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = _dtRows.Rows(i)("DSurType")


                            Next
                        End With
                        ' The name and its hidden code are cleared together, so a second click
                        ' without a fresh lookup pick fails the blank-code check at the top of
                        ' this branch.
                        _TxtDSurName.Value = ""
                        _hidSurDocCode.Value = ""
                        _TxtDSurName.Focus()

                    Else
                        ' Here a code was picked but the name box is empty. The list is redrawn
                        ' from the rows read back, sorted by ItemSlno, before exiting.
                        _GenFx.RunScript(Me, "ShowError('Warning','Please add a doctor');", False)
                        RptSrgn.DataSource = _DtSurgn.Select("", "ItemSlno ASC")
                        RptSrgn.DataBind()
                        With RptSrgn
                            For i As Integer = 0 To RptSrgn.Items.Count - 1
                                DirectCast(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = _DtSurgn.Rows(i)("DSurType")


                            Next
                        End With
                        _TxtDSurName.Focus()
                        Exit Sub
                    End If

                Else
                    _GenFx.RunScript(Me, "ShowError('Warning','Doctor already exist');", False)
                    ' A duplicate always has at least one matching row, so this sorted copy is
                    ' never empty.
                    RptSrgn.DataSource = _DtSurgn.Select("", "ItemSlno ASC").CopyToDataTable()
                    RptSrgn.DataBind()
                    With RptSrgn
                        For i As Integer = 0 To RptSrgn.Items.Count - 1
                            DirectCast(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = _DtSurgn.Rows(i)("DSurType")


                        Next
                    End With
                    _TxtDSurName.Value = ""
                    _TxtDSurName.Focus()
                    Exit Sub
                End If


                ' After a surgeon is added, the same row's anaesthetists, diagnoses and toggled
                ' sections are read back and rebound too, each with its dropdown selections
                ' reapplied.
                Dim RptAnesDoc As Repeater = DirectCast(e.Item.FindControl("RptAnsDoc"), Repeater)

                ' _DtAns gets its columns here, on the same assumption as _DtSurgn above: it has
                ' none yet in this request.
                _DtAns.Columns.Add("DAnsName")
                _DtAns.Columns.Add("DAnsCode")
                _DtAns.Columns.Add("DAnsType")
                _DtAns.Columns.Add("ItemSlno")

                _DtAns.Columns.Add("Removed")
                With RptAnesDoc
                    _DtAns.Clear()


                    ' No anaesthetist is added in this branch. The list is read and redrawn so its
                    ' type selections survive alongside the surgeon change.
                    For i As Integer = 0 To RptAnesDoc.Items.Count - 1

                        _Dtr = _DtAns.NewRow()
                        _Dtr("DAnsName") = DirectCast(.Items(i).FindControl("lblAnesthetistname"), Label).Text
                        _Dtr("DAnsCode") = DirectCast(.Items(i).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                        _Dtr("ItemSlno") = DirectCast(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value
                        _Dtr("DAnsType") = DirectCast(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue
                        iItemslno = _Dtr("ItemSlno")
                        _Dtr("Removed") = DirectCast(.Items(i).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                        _DtAns.Rows.Add(_Dtr)

                    Next
                End With
                ' A DataRow array from Select can be bound directly. The array is sorted by
                ' ItemSlno as text.
                RptAnesDoc.DataSource = _DtAns.Select("", "ItemSlno ASC")
                RptAnesDoc.DataBind()
                With RptAnesDoc
                    For i As Integer = 0 To RptAnesDoc.Items.Count - 1
                        DirectCast(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue = _DtAns.Rows(i)("DAnsType")

                    Next
                End With
                ' This is a local table, so its columns can be added without touching any
                ' class-level field.
                Dim _DtDiag As DataTable = New DataTable()
                _DtDiag.Columns.Add("DiagnosisName")
                _DtDiag.Columns.Add("DiagnosisCode")
                _DtDiag.Columns.Add("DiagnosisVersion")
                _DtDiag.Columns.Add("DiagnosisLevel")
                _DtDiag.Columns.Add("DiagnosisType")
                _DtDiag.Columns.Add("Removed")
                _DtDiag.Columns.Add("ItemSlno")

                Dim rptDiagnosis As Repeater = DirectCast(e.Item.FindControl("RptDiagnosis"), Repeater)
                With rptDiagnosis
                    For j As Integer = 0 To rptDiagnosis.Items.Count - 1
                        _Dtr = _DtDiag.NewRow()
                        _Dtr("DiagnosisName") = DirectCast(.Items(j).FindControl("hiDiagName"), HtmlInputHidden).Value
                        _Dtr("DiagnosisCode") = DirectCast(.Items(j).FindControl("hidDiagCode"), HtmlInputHidden).Value
                        _Dtr("DiagnosisVersion") = DirectCast(.Items(j).FindControl("hidDiagVersion"), HtmlInputHidden).Value
                        _Dtr("DiagnosisLevel") = DirectCast(.Items(j).FindControl("cmbDiagLevel"), DropDownList).SelectedValue
                        _Dtr("DiagnosisType") = DirectCast(.Items(j).FindControl("cmbDiagType"), DropDownList).SelectedValue
                        _Dtr("Removed") = DirectCast(.Items(j).FindControl("hidDiagRemoved"), HtmlInputHidden).Value
                        _Dtr("ItemSlno") = DirectCast(.Items(j).FindControl("hidItemSlno"), HtmlInputHidden).Value
                        _DtDiag.Rows.Add(_Dtr)
                    Next
                End With
                ' Diagnoses are rebound in read order without sorting, so _DtDiag.Rows(k) matches
                ' child item k in the restore loop.
                rptDiagnosis.DataSource = _DtDiag
                rptDiagnosis.DataBind()
                With rptDiagnosis
                    For k As Integer = 0 To rptDiagnosis.Items.Count - 1
                        DirectCast(.Items(k).FindControl("cmbDiagLevel"), DropDownList).SelectedValue = _DtDiag.Rows(k)("DiagnosisLevel")
                        DirectCast(.Items(k).FindControl("cmbDiagType"), DropDownList).SelectedValue = _DtDiag.Rows(k)("DiagnosisType")
                    Next
                End With

                Dim _ChkOthers As HtmlInputCheckBox
                Dim _divAccOtherDet As HtmlGenericControl

                _ChkOthers = DirectCast(e.Item.FindControl("chkOthers"), HtmlInputCheckBox)
                _divAccOtherDet = DirectCast(e.Item.FindControl("divAccOtherDet"), HtmlGenericControl)
                ' The server-side display style follows the checkbox, so the other-admission
                ' details are shown after the postback only when it is ticked.
                If _ChkOthers.Checked = True Then

                    ' Removing the display style lets the block show, and adding display:none
                    ' hides it. The choice is made from the posted checkbox on every branch that
                    ' redraws this item.
                    _divAccOtherDet.Style.Remove("display")
                Else
                    _divAccOtherDet.Style.Add("display", "none")
                End If

                Dim _ChkBloodReq As HtmlInputCheckBox
                Dim _trBlood As HtmlTableRow

                _ChkBloodReq = DirectCast(e.Item.FindControl("chkBloodReq"), HtmlInputCheckBox)
                _trBlood = DirectCast(e.Item.FindControl("trbloodunits"), HtmlTableRow)

                ' Likewise, the blood units row is shown only while blood is required.
                If _ChkBloodReq.Checked = True Then
                    _trBlood.Style.Remove("display")
                Else
                    _trBlood.Style.Add("display", "none")
                End If
            Case "AddAnaesthetists"

                ' This branch mirrors the surgeon branch with the lists swapped: the anaesthetist
                ' list gains a doctor, and the surgeon and diagnosis lists of the same item are
                ' redrawn.
                Dim RptAnesDoc As Repeater = DirectCast(e.Item.FindControl("RptAnsDoc"), Repeater)

                ' Same rule as for surgeons: a code from the lookup is required.
                If DirectCast(e.Item.FindControl("hidAnsDocCode"), HtmlInputHidden).Value = "" Then

                    _GenFx.RunScript(Me, "ShowError('Warning','Anesthesiologist name cannot be blank');", False)
                    DirectCast(e.Item.FindControl("TxtDAnsName"), HtmlInputText).Focus()
                    Return
                End If

                _DtAns.Columns.Add("DAnsName")
                _DtAns.Columns.Add("DAnsCode")
                _DtAns.Columns.Add("DAnsType")
                _DtAns.Columns.Add("ItemSlno")
                _DtAns.Columns.Add("Removed")
                With RptAnesDoc
                    _DtAns.Clear()

                    For i As Integer = 0 To RptAnesDoc.Items.Count - 1
                        _Dtr = _DtAns.NewRow()
                        _Dtr("DAnsName") = DirectCast(.Items(i).FindControl("lblAnesthetistname"), Label).Text
                        _Dtr("DAnsCode") = DirectCast(.Items(i).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                        _Dtr("ItemSlno") = DirectCast(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value
                        ' iItemslno tracks the last anaesthetist read, so the new one is numbered
                        ' after it. The surgeon loop further down overwrites it only after the new
                        ' row has been numbered.
                        iItemslno = _Dtr("ItemSlno")
                        _Dtr("DAnsType") = DirectCast(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue
                        _Dtr("Removed") = DirectCast(.Items(i).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                        _DtAns.Rows.Add(_Dtr)

                    Next
                End With

                _Dtr = _DtAns.NewRow()
                Dim _TxtDAnsName As HtmlInputText = DirectCast(e.Item.FindControl("TxtDAnsName"), HtmlInputText)
                Dim _hidAnsDocCode As HtmlInputHidden = DirectCast(e.Item.FindControl("hidAnsDocCode"), HtmlInputHidden)

                ' As with surgeons, removed anaesthetists still count as present.
                If _DtAns.Select("DAnsCode='" & _hidAnsDocCode.Value & "'").Count = 0 Then
                    If _TxtDAnsName.Value <> "" Then

                        _Dtr("DAnsName") = _TxtDAnsName.Value
                        _Dtr("DAnsCode") = _hidAnsDocCode.Value
                        ' Example: anaesthetists with ItemSlno 1 and 2 give the new one 3. An
                        ' empty list gives 1.
                        _Dtr("ItemSlno") = iItemslno + 1
                        _Dtr("DAnsType") = ""
                        _Dtr("Removed") = 0
                        _DtAns.Rows.Add(_Dtr)

                        ' Here AcceptChanges runs before the sorted copy, the reverse of the
                        ' surgeon branch. The copy holds the same rows either way.
                        _DtAns.AcceptChanges()

                        ' The sorted copy is both bound and used for the type restore, so each
                        ' type stays with its anaesthetist.
                        Dim _dtRows As DataTable = _DtAns.Select("", "ItemSlno ASC").CopyToDataTable()
                        RptAnesDoc.DataSource = _dtRows
                        RptAnesDoc.DataBind()
                        With RptAnesDoc
                            For i As Integer = 0 To RptAnesDoc.Items.Count - 1
                                DirectCast(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue = _dtRows.Rows(i)("DAnsType")


                            Next
                        End With
                        ' The name and hidden code are cleared together, as in the surgeon branch,
                        ' so the next add needs a fresh lookup pick.
                        _TxtDAnsName.Value = ""
                        _hidAnsDocCode.Value = ""
                        _TxtDAnsName.Focus()
                    Else
                        ' Unlike the surgeon branch, both warnings here exit without rebinding the
                        ' anaesthetist list.
                        _GenFx.RunScript(Me, "ShowError('Warning','Please add a doctor ');", False)
                        _TxtDAnsName.Focus()
                        Exit Sub
                    End If

                Else

                    _GenFx.RunScript(Me, "ShowError('Warning','Doctor already exist');", False)
                    _TxtDAnsName.Value = ""
                    _TxtDAnsName.Focus()
                    Exit Sub
                End If

                ' _RptSurgeons is this item's surgeon list. It is read and redrawn without any
                ' change to its rows.
                Dim _RptSurgeons As Repeater = DirectCast(e.Item.FindControl("RptSurgens"), Repeater)

                ' _DtSurgn gets its columns here, under the same one-branch-per-postback
                ' assumption as in the AddSurgens branch.
                _DtSurgn.Columns.Add("DSurName")
                _DtSurgn.Columns.Add("DSurCode")
                _DtSurgn.Columns.Add("DSurType")
                _DtSurgn.Columns.Add("ItemSlno")
                _DtSurgn.Columns.Add("Removed")
                With _RptSurgeons
                    _DtSurgn.Clear()

                    For i As Integer = 0 To _RptSurgeons.Items.Count - 1
                        _Dtr = _DtSurgn.NewRow()
                        _Dtr("DSurName") = DirectCast(.Items(i).FindControl("lblSurgeonName"), Label).Text
                        _Dtr("DSurCode") = DirectCast(.Items(i).FindControl("hidSDocCode"), HtmlInputHidden).Value
                        _Dtr("DSurType") = DirectCast(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue
                        _Dtr("ItemSlno") = DirectCast(.Items(i).FindControl("hidSurItemSlno"), HtmlInputHidden).Value
                        _Dtr("Removed") = DirectCast(.Items(i).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                        iItemslno = _Dtr("ItemSlno")
                        _DtSurgn.Rows.Add(_Dtr)
                    Next
                End With
                ' No surgeon is added here; the surgeon list is only redrawn alongside the
                ' anaesthetist change.
                _RptSurgeons.DataSource = _DtSurgn.Select("", "ItemSlno ASC")
                _RptSurgeons.DataBind()
                With _RptSurgeons
                    For i As Integer = 0 To _RptSurgeons.Items.Count - 1

                        DirectCast(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = _DtSurgn.Rows(i)("DSurType")


                    Next
                End With

                Dim _DtDiag As DataTable = New DataTable()
                _DtDiag.Columns.Add("DiagnosisName")
                _DtDiag.Columns.Add("DiagnosisCode")
                _DtDiag.Columns.Add("DiagnosisVersion")
                _DtDiag.Columns.Add("DiagnosisLevel")
                _DtDiag.Columns.Add("DiagnosisType")
                _DtDiag.Columns.Add("Removed")
                _DtDiag.Columns.Add("ItemSlno")

                Dim rptDiagnosis As Repeater = DirectCast(e.Item.FindControl("RptDiagnosis"), Repeater)
                With rptDiagnosis
                    For j As Integer = 0 To rptDiagnosis.Items.Count - 1
                        _Dtr = _DtDiag.NewRow()
                        _Dtr("DiagnosisName") = DirectCast(.Items(j).FindControl("hiDiagName"), HtmlInputHidden).Value
                        _Dtr("DiagnosisCode") = DirectCast(.Items(j).FindControl("hidDiagCode"), HtmlInputHidden).Value
                        _Dtr("DiagnosisVersion") = DirectCast(.Items(j).FindControl("hidDiagVersion"), HtmlInputHidden).Value
                        _Dtr("DiagnosisLevel") = DirectCast(.Items(j).FindControl("cmbDiagLevel"), DropDownList).SelectedValue
                        _Dtr("DiagnosisType") = DirectCast(.Items(j).FindControl("cmbDiagType"), DropDownList).SelectedValue
                        _Dtr("Removed") = DirectCast(.Items(j).FindControl("hidDiagRemoved"), HtmlInputHidden).Value
                        _Dtr("ItemSlno") = DirectCast(.Items(j).FindControl("hidItemSlno"), HtmlInputHidden).Value
                        _DtDiag.Rows.Add(_Dtr)
                    Next
                End With
                rptDiagnosis.DataSource = _DtDiag
                rptDiagnosis.DataBind()
                With rptDiagnosis
                    For k As Integer = 0 To rptDiagnosis.Items.Count - 1
                        DirectCast(.Items(k).FindControl("cmbDiagLevel"), DropDownList).SelectedValue = _DtDiag.Rows(k)("DiagnosisLevel")
                        DirectCast(.Items(k).FindControl("cmbDiagType"), DropDownList).SelectedValue = _DtDiag.Rows(k)("DiagnosisType")
                    Next
                End With
                Dim _ChkOthers As HtmlInputCheckBox
                Dim _divAccOtherDet As HtmlGenericControl

                _ChkOthers = DirectCast(e.Item.FindControl("chkOthers"), HtmlInputCheckBox)
                _divAccOtherDet = DirectCast(e.Item.FindControl("divAccOtherDet"), HtmlGenericControl)
                ' The other-admission block and the blood units row are shown or hidden from the
                ' posted checkboxes, as in the surgeon branch.
                If _ChkOthers.Checked = True Then

                    _divAccOtherDet.Style.Remove("display")
                Else
                    _divAccOtherDet.Style.Add("display", "none")
                End If

                Dim _ChkBloodReq As HtmlInputCheckBox
                Dim _trBlood As HtmlTableRow

                _ChkBloodReq = DirectCast(e.Item.FindControl("chkBloodReq"), HtmlInputCheckBox)
                _trBlood = DirectCast(e.Item.FindControl("trbloodunits"), HtmlTableRow)

                If _ChkBloodReq.Checked = True Then
                    _trBlood.Style.Remove("display")
                Else
                    _trBlood.Style.Add("display", "none")
                End If


            Case "AddDiagnosis"

                ' The table is set up first, but the blank-code check below returns before any
                ' existing diagnosis is read.
                Dim _DtDiag As DataTable = New DataTable()
                _DtDiag.Columns.Add("DiagnosisName")
                _DtDiag.Columns.Add("DiagnosisCode")
                _DtDiag.Columns.Add("DiagnosisVersion")
                _DtDiag.Columns.Add("DiagnosisLevel")
                _DtDiag.Columns.Add("DiagnosisType")
                _DtDiag.Columns.Add("Removed")
                _DtDiag.Columns.Add("ItemSlno")
                ' A diagnosis code from the lookup is required.
                If DirectCast(e.Item.FindControl("hidDiagnosisCode"), HtmlInputHidden).Value = "" Then

                    _GenFx.RunScript(Me, "ShowError('Warning','Diagnosis name cannot be blank');", False)
                    DirectCast(e.Item.FindControl("txtDiagnosisName"), HtmlInputText).Focus()
                    Return


                End If
                ' These are the existing diagnoses of this item, read in display order, including
                ' any marked removed.
                Dim rptDiagnosis As Repeater = DirectCast(e.Item.FindControl("RptDiagnosis"), Repeater)
                With rptDiagnosis
                    For i As Integer = 0 To rptDiagnosis.Items.Count - 1
                        _Dtr = _DtDiag.NewRow()
                        _Dtr("DiagnosisName") = DirectCast(.Items(i).FindControl("hiDiagName"), HtmlInputHidden).Value
                        _Dtr("DiagnosisCode") = DirectCast(.Items(i).FindControl("hidDiagCode"), HtmlInputHidden).Value
                        _Dtr("DiagnosisVersion") = DirectCast(.Items(i).FindControl("hidDiagVersion"), HtmlInputHidden).Value
                        _Dtr("DiagnosisLevel") = DirectCast(.Items(i).FindControl("cmbDiagLevel"), DropDownList).SelectedValue
                        _Dtr("DiagnosisType") = DirectCast(.Items(i).FindControl("cmbDiagType"), DropDownList).SelectedValue
                        _Dtr("Removed") = DirectCast(.Items(i).FindControl("hidDiagRemoved"), HtmlInputHidden).Value
                        _Dtr("ItemSlno") = DirectCast(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                        _DtDiag.Rows.Add(_Dtr)
                    Next
                End With
                _Dtr = _DtDiag.NewRow()
                Dim _TxtDiagName As HtmlInputText = DirectCast(e.Item.FindControl("txtDiagnosisName"), HtmlInputText)
                Dim _hidDiagCode As HtmlInputHidden = DirectCast(e.Item.FindControl("hidDiagnosisCode"), HtmlInputHidden)
                ' The new diagnosis takes its version from this item's hidMainDiagVersion field.
                Dim _MainDiagVersion As HtmlInputHidden = DirectCast(e.Item.FindControl("hidMainDiagVersion"), HtmlInputHidden)
                ' Duplicate test by diagnosis code, including rows marked removed.
                If _DtDiag.Select("[DiagnosisCode]='" & _hidDiagCode.Value & "'").Count = 0 Then
                    If _TxtDiagName.Value <> "" Then
                        _Dtr("DiagnosisName") = _TxtDiagName.Value
                        _Dtr("DiagnosisCode") = _hidDiagCode.Value
                        _Dtr("DiagnosisVersion") = _MainDiagVersion.Value
                        _Dtr("DiagnosisLevel") = ""
                        _Dtr("DiagnosisType") = ""
                        ' Removed "0" marks the new diagnosis as active, matching the doctor
                        ' branches.
                        _Dtr("Removed") = 0
                        _DtDiag.Rows.Add(_Dtr)

                        ' Bound in read order without sorting, so repeater items index straight
                        ' into _DtDiag below.
                        rptDiagnosis.DataSource = _DtDiag
                        rptDiagnosis.DataBind()
                        With rptDiagnosis
                            For i As Integer = 0 To rptDiagnosis.Items.Count - 1
                                DirectCast(.Items(i).FindControl("cmbDiagLevel"), DropDownList).SelectedValue = _DtDiag.Rows(i)("DiagnosisLevel")
                                DirectCast(.Items(i).FindControl("cmbDiagType"), DropDownList).SelectedValue = _DtDiag.Rows(i)("DiagnosisType")
                            Next
                        End With
                        ' Clearing both fields means another click needs a fresh lookup pick
                        ' before another diagnosis is accepted.
                        _TxtDiagName.Value = String.Empty
                        _hidDiagCode.Value = String.Empty
                    Else
                        ' There is no Exit Sub here. After this warning, the anaesthetist and
                        ' surgeon lists below are still rebound; the duplicate branch exits
                        ' instead.
                        _GenFx.RunScript(Me, "ShowError('Warning','Please add a diagnosis')", False)
                        _TxtDiagName.Value = ""
                        _TxtDiagName.Focus()
                    End If
                Else
                    _GenFx.RunScript(Me, "ShowError('Warning','Diagnosis already exists')", False)
                    _TxtDiagName.Value = ""
                    _TxtDiagName.Focus()
                    Exit Sub
                End If

                ' From here the anaesthetist and surgeon lists of the same item are read and
                ' redrawn, so their type selections are kept after the diagnosis change.
                Dim RptAnesDoc As Repeater = DirectCast(e.Item.FindControl("RptAnsDoc"), Repeater)

                _DtAns.Columns.Add("DAnsName")
                _DtAns.Columns.Add("DAnsCode")
                _DtAns.Columns.Add("DAnsType")
                _DtAns.Columns.Add("ItemSlno")
                _DtAns.Columns.Add("Removed")
                With RptAnesDoc
                    _DtAns.Clear()

                    For i As Integer = 0 To RptAnesDoc.Items.Count - 1
                        _Dtr = _DtAns.NewRow()
                        _Dtr("DAnsName") = DirectCast(.Items(i).FindControl("lblAnesthetistname"), Label).Text
                        _Dtr("DAnsCode") = DirectCast(.Items(i).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                        _Dtr("ItemSlno") = DirectCast(.Items(i).FindControl("hidanItemSlno"), HtmlInputHidden).Value
                        _Dtr("DAnsType") = DirectCast(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue
                        iItemslno = _Dtr("ItemSlno")
                        _Dtr("Removed") = DirectCast(.Items(i).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                        _DtAns.Rows.Add(_Dtr)

                    Next
                End With
                ' The anaesthetists are bound as a DataRow array sorted by ItemSlno as text.
                RptAnesDoc.DataSource = _DtAns.Select("", "ItemSlno ASC")
                RptAnesDoc.DataBind()
                With RptAnesDoc
                    For i As Integer = 0 To RptAnesDoc.Items.Count - 1
                        DirectCast(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue = _DtAns.Rows(i)("DAnsType")


                    Next
                End With

                Dim RptSrgn As Repeater = DirectCast(e.Item.FindControl("RptSurgens"), Repeater)

                _DtSurgn.Columns.Add("DSurName")
                _DtSurgn.Columns.Add("DSurCode")
                _DtSurgn.Columns.Add("DSurType")
                _DtSurgn.Columns.Add("ItemSlno")
                _DtSurgn.Columns.Add("Removed")
                With RptSrgn
                    _DtSurgn.Clear()

                    For i As Integer = 0 To RptSrgn.Items.Count - 1
                        _Dtr = _DtSurgn.NewRow()
                        _Dtr("DSurName") = DirectCast(.Items(i).FindControl("lblSurgeonName"), Label).Text
                        _Dtr("DSurCode") = DirectCast(.Items(i).FindControl("hidSDocCode"), HtmlInputHidden).Value
                        _Dtr("DSurType") = DirectCast(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue
                        _Dtr("ItemSlno") = DirectCast(.Items(i).FindControl("hidSurItemSlno"), HtmlInputHidden).Value
                        _Dtr("Removed") = DirectCast(.Items(i).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                        iItemslno = _Dtr("ItemSlno")
                        _DtSurgn.Rows.Add(_Dtr)
                    Next
                End With
                RptSrgn.DataSource = _DtSurgn.Select("", "ItemSlno ASC")
                RptSrgn.DataBind()
                With RptSrgn
                    For i As Integer = 0 To RptSrgn.Items.Count - 1
                        DirectCast(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = _DtSurgn.Rows(i)("DSurType")


                    Next
                End With
                Dim _ChkOthers As HtmlInputCheckBox
                Dim _divAccOtherDet As HtmlGenericControl

                _ChkOthers = DirectCast(e.Item.FindControl("chkOthers"), HtmlInputCheckBox)
                _divAccOtherDet = DirectCast(e.Item.FindControl("divAccOtherDet"), HtmlGenericControl)
                If _ChkOthers.Checked = True Then

                    _divAccOtherDet.Style.Remove("display")
                Else
                    _divAccOtherDet.Style.Add("display", "none")
                End If

                Dim _ChkBloodReq As HtmlInputCheckBox
                Dim _trBlood As HtmlTableRow

                _ChkBloodReq = DirectCast(e.Item.FindControl("chkBloodReq"), HtmlInputCheckBox)
                _trBlood = DirectCast(e.Item.FindControl("trbloodunits"), HtmlTableRow)

                If _ChkBloodReq.Checked = True Then
                    _trBlood.Style.Remove("display")
                Else
                    _trBlood.Style.Add("display", "none")
                End If


            Case "LoadIPDiagnosis"
                ' ReloadOrder runs first in both diagnosis-load branches, before this item's
                ' diagnosis list is replaced.
                ReloadOrder()
                Dim rptDiagnosis As Repeater = DirectCast(e.Item.FindControl("RptDiagnosis"), Repeater)
                ' Replaces the row's diagnosis list with those from the inpatient record,
                ' discarding anything already listed.
                Dim _DtDiagnosisIP As DataTable = New TheaterBLL().GetIPDiagnosis(txtpatientId.Value, hidOpnKey.Value, hiddocode.Value, hidVscslno.Value, Session("HoCode"))
                ' A Nothing result binds an empty table, so Items.Count is 0 and the loop below
                ' never reads _DtDiagnosisIP. A returned table must carry DiagnosisLevel and
                ' DiagnosisType columns.
                If Not IsNothing(_DtDiagnosisIP) Then
                    ' The returned table is bound directly, so the child items follow its row
                    ' order and Rows(i) below lines up with item i.
                    rptDiagnosis.DataSource = _DtDiagnosisIP
                    rptDiagnosis.DataBind()
                Else
                    ' The warning appears only for a Nothing result. A returned table with no rows
                    ' binds without a warning and leaves the list empty.
                    _GenFx.RunScript(Me, "ShowError('Warning','No diagnosis to add');", False)
                    rptDiagnosis.DataSource = New DataTable
                    rptDiagnosis.DataBind()
                End If


                With rptDiagnosis
                    For i As Integer = 0 To rptDiagnosis.Items.Count - 1
                        ' Level and type are not set by binding, so they are taken from the
                        ' returned table by row index.
                        DirectCast(.Items(i).FindControl("cmbDiagLevel"), DropDownList).SelectedValue = _DtDiagnosisIP.Rows(i)("DiagnosisLevel")
                        DirectCast(.Items(i).FindControl("cmbDiagType"), DropDownList).SelectedValue = _DtDiagnosisIP.Rows(i)("DiagnosisType")
                    Next
                End With


                Dim _ChkOthers As HtmlInputCheckBox
                Dim _divAccOtherDet As HtmlGenericControl

                ' As in the add branches, the item's toggled sections are shown or hidden from its
                ' posted checkboxes.
                _ChkOthers = DirectCast(e.Item.FindControl("chkOthers"), HtmlInputCheckBox)
                _divAccOtherDet = DirectCast(e.Item.FindControl("divAccOtherDet"), HtmlGenericControl)
                If _ChkOthers.Checked = True Then

                    _divAccOtherDet.Style.Remove("display")
                Else
                    _divAccOtherDet.Style.Add("display", "none")
                End If

                Dim _ChkBloodReq As HtmlInputCheckBox
                Dim _trBlood As HtmlTableRow

                _ChkBloodReq = DirectCast(e.Item.FindControl("chkBloodReq"), HtmlInputCheckBox)
                _trBlood = DirectCast(e.Item.FindControl("trbloodunits"), HtmlTableRow)

                If _ChkBloodReq.Checked = True Then
                    _trBlood.Style.Remove("display")
                Else
                    _trBlood.Style.Add("display", "none")
                End If


            Case "LoadOPDiagnosis"
                ReloadOrder()
                Dim rptDiagnosis As Repeater = DirectCast(e.Item.FindControl("RptDiagnosis"), Repeater)
                ' Falls back to hidConDocode when hiddocode is blank or only spaces. Otherwise the
                ' untrimmed hiddocode is passed.
                Dim DocCode As String = If(hiddocode.Value.Trim.Length = 0, hidConDocode.Value, hiddocode.Value)
                ' Same replace-and-warn handling as the inpatient load.
                Dim _DtDiagnosisOP As DataTable = New TheaterBLL().GetOPDiagnosis(txtpatientId.Value, hidOpnKey.Value, DocCode, hidVscslno.Value, Session("HoCode"))
                ' This is the same Nothing test as in the inpatient branch. Only the lookup method
                ' and the doctor code passed differ.
                If Not IsNothing(_DtDiagnosisOP) Then
                    rptDiagnosis.DataSource = _DtDiagnosisOP
                    rptDiagnosis.DataBind()
                Else
                    _GenFx.RunScript(Me, "ShowError('Warning','No diagnosis to add');", False)
                    rptDiagnosis.DataSource = New DataTable
                    rptDiagnosis.DataBind()
                End If
                With rptDiagnosis
                    For i As Integer = 0 To rptDiagnosis.Items.Count - 1
                        DirectCast(.Items(i).FindControl("cmbDiagLevel"), DropDownList).SelectedValue = _DtDiagnosisOP.Rows(i)("DiagnosisLevel")
                        DirectCast(.Items(i).FindControl("cmbDiagType"), DropDownList).SelectedValue = _DtDiagnosisOP.Rows(i)("DiagnosisType")
                    Next
                End With
                Dim _ChkOthers As HtmlInputCheckBox
                Dim _divAccOtherDet As HtmlGenericControl

                _ChkOthers = DirectCast(e.Item.FindControl("chkOthers"), HtmlInputCheckBox)
                _divAccOtherDet = DirectCast(e.Item.FindControl("divAccOtherDet"), HtmlGenericControl)
                If _ChkOthers.Checked = True Then

                    _divAccOtherDet.Style.Remove("display")
                Else
                    _divAccOtherDet.Style.Add("display", "none")
                End If


                Dim _ChkBloodReq As HtmlInputCheckBox
                Dim _trBlood As HtmlTableRow

                _ChkBloodReq = DirectCast(e.Item.FindControl("chkBloodReq"), HtmlInputCheckBox)
                _trBlood = DirectCast(e.Item.FindControl("trbloodunits"), HtmlTableRow)

                If _ChkBloodReq.Checked = True Then
                    _trBlood.Style.Remove("display")
                Else
                    _trBlood.Style.Add("display", "none")
                End If

            Case "AddEquipment"
                ' Equipment rows carry only a name, a code and an ItemSlno. The table is local and
                ' rebuilt from this item's equipment repeater on each command.
                Dim _DtEquipment As DataTable = New DataTable()
                Dim rptEquipmentHead As Repeater = DirectCast(e.Item.FindControl("rptEquipmentHead"), Repeater)
                _DtEquipment.Columns.Add("EQ_NAME")
                _DtEquipment.Columns.Add("EQ_CODE")
                _DtEquipment.Columns.Add("ItemSlno")
                With rptEquipmentHead

                    _DtEquipment.Clear()
                    ' Read the row's current equipment list back before the add.
                    For i As Integer = 0 To rptEquipmentHead.Items.Count - 1
                        _Dtr = _DtEquipment.NewRow()
                        _Dtr("EQ_NAME") = DirectCast(.Items(i).FindControl("lblEqName"), Label).Text
                        _Dtr("EQ_CODE") = DirectCast(.Items(i).FindControl("hdnEquipmentCode"), HtmlInputHidden).Value
                        _Dtr("ItemSlno") = DirectCast(.Items(i).FindControl("hdnItemSlno"), HtmlInputHidden).Value
                        _DtEquipment.Rows.Add(_Dtr)
                    Next
                End With
                ' strEQCODE is the code held in this item's hdnEQCODE field, and it is the value
                ' checked for blank and duplicates below.
                Dim strEQCODE As String = DirectCast(e.Item.FindControl("hdnEQCODE"), HtmlInputHidden).Value
                ' An item is added only with a code from the lookup, a non-blank name, and no
                ' existing row with that code. Otherwise the list is just rebound, with no
                ' warning.
                If _DtEquipment.Select("EQ_CODE='" & strEQCODE & "'").Count = 0 And strEQCODE <> "" And DirectCast(e.Item.FindControl("txtEquipment"), HtmlInputText).Value.Trim() <> "" Then
                    ' The three tests are joined with And, so all are evaluated even when an
                    ' earlier one is false. Example: a list holding code E1 and a pick of E1 fails
                    ' the first test, so nothing is added.
                    _Dtr = _DtEquipment.NewRow()
                    _Dtr("EQ_NAME") = DirectCast(e.Item.FindControl("txtEquipment"), HtmlInputText).Value
                    _Dtr("EQ_CODE") = strEQCODE
                    ' Every equipment row takes its ItemSlno from the page-level hidSlno, not from
                    ' a running count.
                    _Dtr("ItemSlno") = hidSlno.Value
                    _DtEquipment.Rows.Add(_Dtr)
                End If

                ' The list is rebound whether or not a row was added, which redraws it from the
                ' values read back. AcceptChanges first marks every row as unchanged.
                _DtEquipment.AcceptChanges()
                rptEquipmentHead.DataSource = _DtEquipment
                rptEquipmentHead.DataBind()
                ' The name box is cleared after every equipment command, whether or not an item
                ' was added.
                DirectCast(e.Item.FindControl("txtEquipment"), HtmlInputText).Value = ""
                ' The script always focuses the equipment box of the first surgery row (client
                ' index 0), whichever row posted.
                _GenFx.RunScript(Me, "$('#RptAddSurgery_txtEquipment_0').focus();", True)
        End Select
    End Sub
End Class
