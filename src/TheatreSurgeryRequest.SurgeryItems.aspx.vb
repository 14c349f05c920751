' Fills and maintains each surgery entry of the RptAddSurgery repeater on the theatre surgery
' request page. When an item is bound, page flags (AnaesthesiologistReq, DiagnosisReq,
' ShowPaymentType, AdmissionTypeReq, SurgeryOtherDet) show, hide or mark its sections mandatory.
' The same step loads the lookup dropdowns and seeds the nested surgeon and anaesthesiologist
' repeaters from the page's requesting-doctor fields. When _DtAllData has rows, the item is then
' refilled with the request's saved surgeons, anaesthesiologists, equipment and diagnoses from the
' table kept in ViewState("DataContent"), wherever saved rows exist. ItemCreated wires the nested
' repeaters' events on every request, and the two ItemCommand handlers delete a row by rebuilding
' the list from the controls already rendered and rebinding it. The class-level _DtSurgn table is
' reused by every item and by surgeon deletion, so each step clears it before filling.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.HttpServerUtility
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web.Services

Partial Class Theatre_TheatreSurgeryRequest
    Inherits System.Web.UI.Page

#Region "Repeater Data Bound"

    ''' <summary>
    ''' Runs once per bound item. Header, footer and separator items fall through untouched, because
    ''' only Item and AlternatingItem pass the check below. Any exception is caught inside this
    ''' handler, so a failure in one item is logged and reported, and the repeater still goes on to
    ''' bind the items after it.
    ''' </summary>
    Protected Sub RptAddSurgery_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptAddSurgery.ItemDataBound
        Try

            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then

                ' These four work tables are created fresh for this item. Only _DtSurgn lives at
                ' class level, so it is the only table that needs clearing before reuse further
                ' down.
                Dim dtESURGEON As New DataTable

                Dim dtAnsDoctors As New DataTable

                Dim dtDiagnosis As New DataTable

                Dim dtAnaesthesiologist As New DataTable

                Dim RptSurgens As Repeater
                Dim divAnesthesiologists As HtmlGenericControl = DirectCast(e.Item.FindControl("divAnesthesiologists"), HtmlGenericControl)
                Dim TxtAnsType As HtmlInputText = DirectCast(e.Item.FindControl("TxtAnsType"), HtmlInputText)
                ' The Mandatory class is appended to the existing class list rather than replacing
                ' it, so the element keeps its layout classes; with AnaesthesiologistReq "Y", a
                ' class of "col" becomes "col Mandatory".
                If Not IsNothing(divAnesthesiologists) Then
                    If (AnaesthesiologistReq = "Y") Then
                        divAnesthesiologists.Attributes("class") = divAnesthesiologists.Attributes("class") & " Mandatory"
                        TxtAnsType.Attributes("class") = TxtAnsType.Attributes("class") & " Mandatory"
                    End If
                End If
                Dim divDiagnosis As HtmlGenericControl = DirectCast(e.Item.FindControl("divDiagnosis"), HtmlGenericControl)

                ' Only the diagnosis container is flagged here; unlike the anaesthesiologist
                ' section, no input inside it gets the Mandatory class.
                If Not IsNothing(divDiagnosis) Then
                    If (DiagnosisReq = "Y") Then
                        divDiagnosis.Attributes("class") = divDiagnosis.Attributes("class") & " Mandatory"
                    End If
                End If
                ' Payment Type
                Dim tdPaymentTypeName As HtmlTableCell
                Dim tdPaymentTypeControl As HtmlTableCell

                tdPaymentTypeName = DirectCast(e.Item.FindControl("tdPaymentTypeName"), HtmlTableCell)
                tdPaymentTypeControl = DirectCast(e.Item.FindControl("tdPaymentTypeControl"), HtmlTableCell)

                If Not IsNothing(tdPaymentTypeName) AndAlso Not IsNothing(tdPaymentTypeControl) Then
                    ' Only the exact value "N" hides the two payment cells. Any other value leaves
                    ' them as the markup renders them, so both cells are shown or hidden together.
                    If ShowPaymentType = "N" Then
                        tdPaymentTypeName.Visible = False
                        tdPaymentTypeControl.Visible = False
                    End If
                End If

                Dim DivSurgeryAdmissionType As HtmlGenericControl = DirectCast(e.Item.FindControl("DivSurgeryAdmissionType"), HtmlGenericControl)
                If Not IsNothing(DivSurgeryAdmissionType) Then
                    ' With AdmissionTypeReq "Y" the admission-type block is shown; otherwise the
                    ' whole block is left out of the rendered output.
                    If AdmissionTypeReq = "Y" Then
                        DivSurgeryAdmissionType.Visible = True
                        Dim chkAccOthers As HtmlInputCheckBox = DirectCast(e.Item.FindControl("chkOthers"), HtmlInputCheckBox)
                        Dim divAccOtherDet As HtmlGenericControl = DirectCast(e.Item.FindControl("divAccOtherDet"), HtmlGenericControl)
                        ' The other-details panel is shown or hidden on the server to match the
                        ' checkbox, so the rendered item opens with the layout that the checkbox
                        ' state calls for.
                        If chkAccOthers.Checked Then
                            divAccOtherDet.Style.Remove("display")
                        Else
                            divAccOtherDet.Style.Add("display", "none")
                        End If
                    Else
                        DivSurgeryAdmissionType.Visible = False
                    End If
                End If

                ' The hidden field holds the primary flag as "Y". Any other value leaves the
                ' visible checkbox as the markup or posted state has it, so this step can check
                ' the box but never clears it.
                If DirectCast(e.Item.FindControl("hdnPrimary"), HtmlInputHidden).Value = "Y" Then
                    DirectCast(e.Item.FindControl("chkPrimary"), HtmlInputCheckBox).Checked = True
                End If

                ' The free-text checkbox is derived from the text itself. Text made only of
                ' whitespace counts as empty and unchecks the box.
                If DirectCast(e.Item.FindControl("txtSurgeryFreeText"), HtmlTextArea).Value.Trim() = "" Then
                    DirectCast(e.Item.FindControl("chkItemFreeText"), HtmlInputCheckBox).Checked = False

                Else
                    DirectCast(e.Item.FindControl("chkItemFreeText"), HtmlInputCheckBox).Checked = True
                End If

                '''Repeated Sugeons
                RptSurgens = DirectCast(e.Item.FindControl("RptSurgens"), Repeater)
                Dim CmbWoundLevel As DropDownList = DirectCast(e.Item.FindControl("cmbWoundLevel"), DropDownList)
                Dim dtWoundLevel As DataTable
                ' The wound-level list is fetched again for every bound item, as are the
                ' payment-type and position lists further down, so three surgery items mean three
                ' calls for each list.
                dtWoundLevel = (New TheaterBLL).GetWoundLevels()

                If Not IsNothing(CmbWoundLevel) Then
                    CmbWoundLevel.DataSource = dtWoundLevel
                    CmbWoundLevel.DataTextField = "SWC_DESC"
                    CmbWoundLevel.DataValueField = "SW_CODE"
                    CmbWoundLevel.DataBind()

                End If

                Dim CmbPaymentType As DropDownList = DirectCast(e.Item.FindControl("cmbPaymentType"), DropDownList)
                Dim dtPaymentType As DataTable
                dtPaymentType = (New TheaterBLL).GetSurgeryPaymentTypes()

                If Not IsNothing(CmbPaymentType) Then
                    CmbPaymentType.DataSource = dtPaymentType
                    CmbPaymentType.DataTextField = "SPC_DESC"
                    CmbPaymentType.DataValueField = "SP_PTCODE"
                    CmbPaymentType.DataBind()

                End If

                ' Default surgeon list. When the page already has a requesting doctor, that doctor
                ' becomes the only row, with ItemSlno 1 and type CHEIFSURG. Otherwise the repeater
                ' is bound to an empty table with no columns, which renders no rows. Saved
                ' surgeons further down can replace this default.
                With RptSurgens
                    ' _DtSurgn is shared by every item and by RptSur_ItemCommand, so its rows are
                    ' emptied first, and its columns are added only the first time the table is
                    ' used.
                    Call _DtSurgn.Clear()
                    If _DtSurgn.Columns.Count = 0 Then
                        _DtSurgn.Columns.Add("DSurName")
                        _DtSurgn.Columns.Add("DSurCode")
                        _DtSurgn.Columns.Add("DSurType")
                        _DtSurgn.Columns.Add("ItemSlno")
                        _DtSurgn.Columns.Add("Removed")
                    End If

                    If Not txtReq_Docname.Value = "" Then
                        Dim DrSurgn As DataRow = _DtSurgn.NewRow
                        DrSurgn("DSurName") = txtReq_Docname.Value
                        DrSurgn("DSurCode") = hiddocode.Value
                        DrSurgn("ItemSlno") = 1
                        DrSurgn("DSurType") = "CHEIFSURG"
                        DrSurgn("Removed") = 0
                        _DtSurgn.Rows.Add(DrSurgn)
                        _DtSurgn.AcceptChanges()
                        ' Select with an empty filter returns every row, sorted; CopyToDataTable
                        ' turns the result back into a table for binding. A row was just added, so
                        ' the result is never empty at this point.
                        RptSurgens.DataSource = _DtSurgn.Select("", "ItemSlno ASC").CopyToDataTable
                        RptSurgens.DataBind()

                        ' Repeater items pair with _DtSurgn rows by index. That pairing holds here
                        ' because the table has exactly one row.
                        For item = 0 To RptSurgens.Items.Count - 1
                            CType(RptSurgens.Items(item).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = _DtSurgn.Rows(item)("DSurType")
                        Next item

                    Else

                        dtESURGEON.AcceptChanges()
                        RptSurgens.DataSource = dtESURGEON
                        RptSurgens.DataBind()

                    End If

                End With


                ''''Anaesthesiologist
                Dim RptAnsDoc As Repeater = DirectCast(e.Item.FindControl("RptAnsDoc"), Repeater)

                ''' Diagnosis 

                Dim RptDiagnosis As Repeater = DirectCast(e.Item.FindControl("RptDiagnosis"), Repeater)

                ' dtAnaesthesiologist is new for this item, so its columns are added here before
                ' the seed row below.
                If dtAnaesthesiologist.Columns.Count = 0 Then
                    dtAnaesthesiologist.Columns.Add("DAnsName")
                    dtAnaesthesiologist.Columns.Add("DAnsCode")
                    dtAnaesthesiologist.Columns.Add("DAnsType")
                    dtAnaesthesiologist.Columns.Add("ItemSlno")
                    dtAnaesthesiologist.Columns.Add("Removed")
                End If

                With RptAnsDoc
                    Call dtAnaesthesiologist.Clear()

                    ' Seeds the anaesthesiologist list with the page-level anaesthesiologist as
                    ' row ItemSlno 1, with a blank type.
                    If Not TxtAnaesthesiologist.Value = "" Then
                        Dim drItem As DataRow = dtAnaesthesiologist.NewRow
                        drItem("DAnsName") = TxtAnaesthesiologist.Value
                        drItem("DAnsCode") = hdnanasthCode.Value
                        drItem("ItemSlno") = 1
                        drItem("DAnsType") = ""
                        drItem("Removed") = 0
                        dtAnaesthesiologist.Rows.Add(drItem)
                        dtAnaesthesiologist.AcceptChanges()

                        RptAnsDoc.DataSource = dtAnaesthesiologist.Select("", "ItemSlno ASC").CopyToDataTable
                        RptAnsDoc.DataBind()

                        For item = 0 To RptAnsDoc.Items.Count - 1
                            CType(RptAnsDoc.Items(item).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue = dtAnaesthesiologist.Rows(item)("DAnsType")
                        Next item
                    End If
                    ' This bind runs whether or not a row was added, so the repeater ends up bound
                    ' straight to the table: one row when an anaesthesiologist is set, none
                    ' otherwise. The saved list further down can still replace it.
                    dtAnaesthesiologist.AcceptChanges()
                    RptAnsDoc.DataSource = dtAnaesthesiologist
                    RptAnsDoc.DataBind()
                End With
                ' Exactly one load button is displayed. An empty IP number shows only btnLoadOp,
                ' and any IP text shows only btnLoadIp.
                If (Div_IP_Number.InnerText.Trim.Length = 0) Then
                    CType(e.Item.FindControl("btnLoadIp"), Button).Style.Add("display", "none")
                    CType(e.Item.FindControl("btnLoadOp"), Button).Style.Remove("display")
                Else
                    CType(e.Item.FindControl("btnLoadIp"), Button).Style.Remove("display")
                    CType(e.Item.FindControl("btnLoadOp"), Button).Style.Add("display", "none")
                End If

                ' Saved-request path. It runs only when _DtAllData has rows and takes the request
                ' number from the first row. The detail rows come from the table in
                ' ViewState("DataContent"), and none of the steps below run if that table is
                ' missing or empty.
                If _DtAllData.Rows.Count > 0 Then

                    If _DtSurgn.Columns.Count = 0 Then
                        _DtSurgn.Columns.Add("DSurName")
                        _DtSurgn.Columns.Add("DSurCode")
                        _DtSurgn.Columns.Add("DSurType")
                        _DtSurgn.Columns.Add("ItemSlno")
                        _DtSurgn.Columns.Add("Removed")
                    End If

                    If dtAnsDoctors.Columns.Count = 0 Then
                        dtAnsDoctors.Columns.Add("DAnsName")
                        dtAnsDoctors.Columns.Add("DAnsCode")
                        dtAnsDoctors.Columns.Add("DAnsType")
                        dtAnsDoctors.Columns.Add("ItemSlno")
                        dtAnsDoctors.Columns.Add("Removed")
                    End If

                    ' dtDiagnosis is local and new for each item, so its columns are added without
                    ' the count check used for the other tables.
                    dtDiagnosis.Columns.Add("DiagnosisName")
                    dtDiagnosis.Columns.Add("DiagnosisCode")
                    dtDiagnosis.Columns.Add("DiagnosisVersion")
                    dtDiagnosis.Columns.Add("DiagnosisLevel")
                    dtDiagnosis.Columns.Add("DiagnosisType")
                    dtDiagnosis.Columns.Add("Removed")

                    Dim SrNo As String = _DtAllData.Rows(0)("ReqNo").ToString()

                    Dim dtDistinctManageCols As DataTable

                    Dim dt As DataTable = DirectCast(ViewState("DataContent"), DataTable)

                    If Not IsNothing(dt) Then
                        If (dt.Rows.Count > 0) Then

                            Dim dcols() As String = {"ReqNo", "DOC_NAME", "DO_CODE", "SRC_TYPE", "SRN_ORDER" _
                            , "SRC_RESOURCETYPE"}
                            ' ToTable(True, dcols) keeps only the listed columns and drops rows
                            ' that repeat across them. If the content table held one row per
                            ' surgeon per diagnosis, a surgeon listed against three diagnoses
                            ' would collapse to one row here.
                            Dim DVManage = New DataView(dt)

                            dtDistinctManageCols = DVManage.ToTable(True, dcols)

                            If (dtDistinctManageCols.Rows.Count > 0) Then

                                ''ESURGEON
                                Dim dtsurgeons() As DataRow
                                ' Surgeon rows are those with SRC_TYPE "SR" for this request
                                ' number, ordered by SRN_ORDER. When none match, the default
                                ' surgeon binding from above stays in place.
                                dtsurgeons = dtDistinctManageCols.Select("ReqNo='" & SrNo & "' AND SRC_TYPE='" & "SR" & "'", "SRN_ORDER ASC")
                                If (dtsurgeons.Count > 0) Then
                                    Dim DrSurgn As DataRow
                                    ' Clearing here drops the default requesting-doctor row, so
                                    ' the saved list replaces it instead of being added after it.
                                    _DtSurgn.Clear()
                                    For Each dr As DataRow In dtsurgeons
                                        DrSurgn = _DtSurgn.NewRow()
                                        DrSurgn("DSurName") = dr("DOC_NAME")
                                        DrSurgn("DSurCode") = dr("DO_CODE")
                                        DrSurgn("ItemSlno") = dr("SRN_ORDER")
                                        DrSurgn("DSurType") = dr("SRC_RESOURCETYPE")
                                        DrSurgn("Removed") = 0

                                        _DtSurgn.Rows.Add(DrSurgn)
                                    Next
                                    _DtSurgn.AcceptChanges()
                                    ' ItemSlno was added without a type, so it is a string column
                                    ' and this sort is by text. Orders 1, 2 and 10 come back as 1,
                                    ' 10, 2. The same array feeds the binding and the type
                                    ' restore, so each item index matches its row.
                                    Dim surRows As DataRow() = _DtSurgn.Select("", "ItemSlno")
                                    RptSurgens.DataSource = surRows
                                    RptSurgens.DataBind()

                                    For item = 0 To RptSurgens.Items.Count - 1
                                        ' A null resource type makes the dropdown fall back to its
                                        ' first entry instead of taking a missing value.
                                        If Not IsDBNull(surRows(item)("DSurType")) Then
                                            CType(RptSurgens.Items(item).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = surRows(item)("DSurType")
                                        Else
                                            CType(RptSurgens.Items(item).FindControl("cmbSurDoctorType"), DropDownList).SelectedIndex = 0
                                        End If

                                    Next item
                                End If

                                'Anesthetops
                                Dim dtAnsDoc() As DataRow
                                ' Anaesthesiologist rows are those with SRC_TYPE "AN".
                                ' dtAnsDoctors is local and starts empty, so no Clear is needed,
                                ' and with no match the anaesthesiologist binding from above
                                ' stays.
                                dtAnsDoc = dtDistinctManageCols.Select("ReqNo='" & SrNo & "' AND SRC_TYPE='" & "AN" & "'", "SRN_ORDER ASC")

                                If (dtAnsDoc.Count > 0) Then
                                    Dim DrAnsDoct As DataRow
                                    For Each dr As DataRow In dtAnsDoc
                                        DrAnsDoct = dtAnsDoctors.NewRow()
                                        DrAnsDoct("DAnsName") = dr("DOC_NAME")
                                        DrAnsDoct("DAnsCode") = dr("DO_CODE")
                                        DrAnsDoct("ItemSlno") = dr("SRN_ORDER")
                                        DrAnsDoct("DAnsType") = dr("SRC_RESOURCETYPE")
                                        DrAnsDoct("Removed") = 0
                                        dtAnsDoctors.Rows.Add(DrAnsDoct)
                                    Next
                                    dtAnsDoctors.AcceptChanges()
                                    ' The same text sort on ItemSlno applies as for the surgeons,
                                    ' and the type restore walks the same sorted array.
                                    Dim ansRows As DataRow() = dtAnsDoctors.Select("", "ItemSlno")
                                    RptAnsDoc.DataSource = ansRows
                                    RptAnsDoc.DataBind()
                                    For item = 0 To RptAnsDoc.Items.Count - 1
                                        If Not IsDBNull(ansRows(item)("DAnsType")) Then
                                            CType(RptAnsDoc.Items(item).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue = ansRows(item)("DAnsType")
                                        Else
                                            CType(RptAnsDoc.Items(item).FindControl("cmbAnesDoctorType"), DropDownList).SelectedIndex = 0
                                        End If

                                    Next item
                                End If

                                ''' To Bind the Equipments assigned to the request
                                Dim rptEquipment As Repeater

                                rptEquipment = DirectCast(e.Item.FindControl("rptEquipmentHead"), Repeater)

                                ' Equipment is looked up by the HoCode session value and this
                                ' request number. An empty result leaves the equipment repeater
                                ' unbound here rather than binding it to nothing.
                                Dim dtEquipmentAssignment As DataTable = (New TheaterBLL).GetEquipmentAssignmentsBySrNo(Session("HoCode"), SrNo)

                                If dtEquipmentAssignment.Rows.Count > 0 Then
                                    rptEquipment.DataSource = dtEquipmentAssignment
                                    rptEquipment.DataBind()
                                End If
                            End If

                            ''DX
                            If DiagnosisReq = "Y" Then
                                ' Diagnoses come from the same content table, deduplicated across
                                ' these six columns, and they are read only when the diagnosis
                                ' section is required.
                                Dim dcolsdx() As String = {"ReqNo", "DiagnosisCode", "DiagnosisVersion", "DiagnosisType", "DiagnosisLevel",
                                                "DiagnosisName"}

                                Dim DVManagedx = New DataView(dt)

                                Dim dtDistinctManageColsdx = DVManagedx.ToTable(True, dcolsdx)

                                If dtDistinctManageColsdx.Rows.Count > 0 Then
                                    Dim dtItemsdx() As DataRow

                                    ' Rows with a null diagnosis code are left out. No sort is
                                    ' given, so the diagnoses keep the order of the distinct
                                    ' table, and the repeater items follow dtDiagnosis row order.
                                    dtItemsdx = dtDistinctManageColsdx.Select("ReqNo='" & SrNo & "' and diagnosiscode is not null")

                                    If (dtItemsdx.Count > 0) Then
                                        Dim DrDX As DataRow
                                        For Each dr As DataRow In dtItemsdx


                                            DrDX = dtDiagnosis.NewRow()
                                            DrDX("DiagnosisName") = dr("DiagnosisName")
                                            DrDX("DiagnosisCode") = dr("DiagnosisCode")
                                            DrDX("DiagnosisVersion") = dr("DiagnosisVersion")
                                            DrDX("DiagnosisLevel") = dr("DiagnosisLevel")
                                            DrDX("DiagnosisType") = dr("DiagnosisType")
                                            DrDX("Removed") = 0

                                            dtDiagnosis.Rows.Add(DrDX)
                                        Next
                                        dtDiagnosis.AcceptChanges()
                                        RptDiagnosis.DataSource = dtDiagnosis
                                        RptDiagnosis.DataBind()

                                        For item = 0 To RptDiagnosis.Items.Count - 1

                                            ' Concatenating with an empty string turns a null
                                            ' level or type into an empty string before it is
                                            ' matched against the dropdown values.
                                            CType(RptDiagnosis.Items(item).FindControl("cmbDiagLevel"), DropDownList).SelectedValue = dtDiagnosis.Rows(item)("DiagnosisLevel") & ""
                                            CType(RptDiagnosis.Items(item).FindControl("cmbDiagType"), DropDownList).SelectedValue = dtDiagnosis.Rows(item)("DiagnosisType") & ""

                                        Next
                                    End If
                                End If
                            Else
                                ' When diagnoses are not required, the repeater is bound to an
                                ' empty table, so no diagnosis rows render for this item on the
                                ' saved-request path.
                                RptDiagnosis.DataSource = New DataTable()
                                RptDiagnosis.DataBind()
                            End If
                        End If
                    End If
                End If
                Dim divOtherDetails As HtmlGenericControl = DirectCast(e.Item.FindControl("divOtherDetails"), HtmlGenericControl)
                If Not IsNothing(DivSurgeryAdmissionType) Then

                    ' SurgeryOtherDet "Y" shows the other-details block. Inside it, the
                    ' blood-units row is displayed only while the blood-required box is checked,
                    ' so the server render matches the checkbox.
                    If SurgeryOtherDet = "Y" Then
                        divOtherDetails.Visible = True
                        Dim chkBloodReq As HtmlInputCheckBox = DirectCast(e.Item.FindControl("chkBloodReq"), HtmlInputCheckBox)
                        Dim trbloodunits As HtmlTableRow = DirectCast(e.Item.FindControl("trbloodunits"), HtmlTableRow)
                        If chkBloodReq.Checked Then
                            trbloodunits.Style.Remove("display")
                        Else
                            trbloodunits.Style.Add("display", "none")
                        End If
                    Else
                        divOtherDetails.Visible = False
                    End If
                End If
                Dim cmbSurPosition As DropDownList = DirectCast(e.Item.FindControl("cmbSurPosition"), DropDownList)
                ' The positions list is bound for every item, both new and saved, after the
                ' request data has been applied.
                Dim dtSurPosition As DataTable = (New TheaterBLL).GetSurgeryPositions()
                If Not IsNothing(cmbSurPosition) Then
                    cmbSurPosition.DataSource = dtSurPosition
                    cmbSurPosition.DataTextField = "SSC_DESC"
                    cmbSurPosition.DataValueField = "SS_CODE"
                    cmbSurPosition.DataBind()
                End If

                ' The print button is revealed only when hidPrevSlno holds non-blank text.
                ' Otherwise it keeps whatever display style the markup gives it.
                If (hidPrevSlno.Value.Trim.Length > 0) Then
                    CType(e.Item.FindControl("divPrintBtn"), HtmlGenericControl).Style.Remove("display")

                End If
            End If

        Catch ex As Exception
            ' The log entry records the method name, message and raw URL. The page then carries on
            ' rendering and reports the failure to the user.
            Dim objNew As New GenFunction
            objNew.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl(), ex, "", "")
            objNew.RunScript(Me, "ShowError('Error','Something went wrong');", False)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The nested repeaters live inside each surgery item, so their events cannot be wired with
    ''' Handles. ItemCreated also fires on postbacks, where items are rebuilt from view state
    ''' without binding, so the nested delete commands are handled after a postback as well as on
    ''' first bind.
    ''' </summary>
    Protected Sub RptAddSurgery_ItemCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptAddSurgery.ItemCreated

        Dim rptseq As Repeater

        Dim rptans As Repeater

        Dim rptdiag As Repeater

        rptseq = DirectCast(e.Item.FindControl("RptSurgens"), Repeater)

        If Not rptseq Is Nothing Then
            AddHandler rptseq.ItemDataBound, AddressOf RptSur_ItemDataBound
            AddHandler rptseq.ItemCommand, AddressOf RptSur_ItemCommand
        End If

        rptans = DirectCast(e.Item.FindControl("RptAnsDoc"), Repeater)

        If Not rptans Is Nothing Then
            AddHandler rptans.ItemDataBound, AddressOf RptAns_ItemDataBound
            AddHandler rptans.ItemCommand, AddressOf RptAns_ItemCommand
        End If

        rptdiag = DirectCast(e.Item.FindControl("RptDiagnosis"), Repeater)

        If Not rptans Is Nothing Then
            AddHandler rptdiag.ItemDataBound, AddressOf RptDiagnosis_ItemDataBound
            AddHandler rptdiag.ItemCommand, AddressOf RptDiagnosis_ItemCommand
        End If

        ' The equipment repeater gets only a command handler. Its rows are bound directly in
        ' RptAddSurgery_ItemDataBound with no per-row handler.
        Dim rptEQ As Repeater = DirectCast(e.Item.FindControl("rptEquipmentHead"), Repeater)

        If Not rptEQ Is Nothing Then
            AddHandler rptEQ.ItemCommand, AddressOf rptEquipmentHead_ItemCommand
        End If

    End Sub

#Region "Equipment Deletion"

    ''' <summary>
    ''' Deletes by rebuilding. Every rendered row whose equipment code differs from the command
    ''' argument is copied into a new table, and the repeater is rebound to it. Codes A, B, C with
    ''' argument B give A, C; any row sharing the argument's code is dropped, and the kept ItemSlno
    ''' values are not renumbered.
    ''' </summary>
    Public Sub rptEquipmentHead_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs)

        Dim dtEquipmentold As New DataTable

        Dim obj As New GenFunction

        Dim dr As DataRow

        Dim rptEQDetails As Repeater = DirectCast(source, Repeater)

        ' Only the three values the rows carry back through their controls are kept, which is all
        ' the rebind needs.
        dtEquipmentold.Columns.Add("EQ_NAME")

        dtEquipmentold.Columns.Add("EQ_CODE")

        dtEquipmentold.Columns.Add("ItemSlno")

        Select Case e.CommandName
            Case "DeleteEQItem"
                With rptEQDetails

                    Call dtEquipmentold.Clear()

                    For item = 0 To rptEQDetails.Items.Count - 1
                        ' The argument is compared as text with each row's hidden code, so it must
                        ' match the hidden value exactly for the row to be dropped.
                        If e.CommandArgument <> CType(rptEQDetails.Items(item).FindControl("hdnEquipmentCode"), HtmlInputHidden).Value Then
                            dr = dtEquipmentold.NewRow
                            dr("EQ_NAME") = CType(rptEQDetails.Items(item).FindControl("lblEqName"), Label).Text
                            dr("EQ_CODE") = CType(rptEQDetails.Items(item).FindControl("hdnEquipmentCode"), HtmlInputHidden).Value
                            dr("ItemSlno") = CType(rptEQDetails.Items(item).FindControl("hdnItemSlno"), HtmlInputHidden).Value
                            dtEquipmentold.Rows.Add(dr)
                        End If
                    Next

                    Call dtEquipmentold.AcceptChanges()
                    rptEQDetails.DataSource = dtEquipmentold
                    rptEQDetails.DataBind()

                    ' Focus goes to the equipment box by its generated client ID, which is the box
                    ' in the first surgery item, whichever item held the deleted row.
                    obj.RunScript(Me, "$('#RptAddSurgery_txtEquipment_0').focus();", True)

                End With

        End Select
    End Sub

#End Region

#Region "SurgeonCommand"

    ''' <summary>
    ''' Surgeon deletion follows the same rebuild pattern as equipment deletion, keyed on each row's
    ''' hidSurItemSlno. Each remaining row's name, code, selected type and removed flag is read back
    ''' from its controls into the shared _DtSurgn, and the repeater is rebound to it.
    ''' </summary>
    Public Sub RptSur_ItemCommand(ByVal source As Object, ByVal e As RepeaterCommandEventArgs)

        Dim dr As DataRow

        Dim rptSurgeonDetails As Repeater = DirectCast(source, Repeater)

        _DtSurgn.Columns.Add("DSurName")
        _DtSurgn.Columns.Add("DSurCode")
        _DtSurgn.Columns.Add("ItemSlno")
        _DtSurgn.Columns.Add("DSurType")
        _DtSurgn.Columns.Add("Removed")

        Dim Counter As Integer

        Select Case e.CommandName
            Case "DeleteItem"
                With rptSurgeonDetails

                    ' The shared table is emptied so that only the rows read back from this
                    ' repeater are rebound, not rows left over from an earlier item.
                    Call _DtSurgn.Clear()

                    For item = 0 To rptSurgeonDetails.Items.Count - 1
                        ' The argument is compared as text with each row's serial number, and
                        ' every row whose serial equals it is left out of the rebuilt list.
                        If (e.CommandArgument <> CType(rptSurgeonDetails.Items(item).FindControl("hidSurItemSlno"), HtmlInputHidden).Value) Then
                            dr = _DtSurgn.NewRow
                            dr("DSurName") = CType(rptSurgeonDetails.Items(item).FindControl("lblSurgeonName"), Label).Text
                            dr("DSurCode") = CType(rptSurgeonDetails.Items(item).FindControl("hidSDocCode"), HtmlInputHidden).Value
                            dr("DSurType") = CType(rptSurgeonDetails.Items(item).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue
                            If (e.CommandArgument = CType(rptSurgeonDetails.Items(item).FindControl("hidSurItemSlno"), HtmlInputHidden).Value) Then
                                dr("Removed") = 1
                            Else
                                ' Each kept row takes its removed flag from its own hidden field,
                                ' so flags posted back for other rows survive the rebind.
                                dr("Removed") = CType(rptSurgeonDetails.Items(item).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                            End If

                            ' The existing serial number is carried over unchanged; deleting
                            ' serial 2 from 1, 2, 3 leaves 1 and 3.
                            dr("ItemSlno") = CType(rptSurgeonDetails.Items(item).FindControl("hidSurItemSlno"), HtmlInputHidden).Value
                            Counter = dr("ItemSlno")

                            _DtSurgn.Rows.Add(dr)
                        End If
                    Next
                    _DtSurgn.AcceptChanges()
                    ' The same text sort applies here, and the types are restored from the same
                    ' sorted rows that the repeater shows.
                    Dim surRows As DataRow() = _DtSurgn.Select("", "ItemSlno ASC")
                    rptSurgeonDetails.DataSource = surRows
                    rptSurgeonDetails.DataBind()

                    With rptSurgeonDetails
                        For item = 0 To rptSurgeonDetails.Items.Count - 1
                            ' As on first bind, a null type makes the dropdown fall back to its
                            ' first entry.
                            If Not IsDBNull(surRows(item)("DSurType")) Then
                                CType(rptSurgeonDetails.Items(item).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = surRows(item)("DSurType")
                            Else
                                CType(rptSurgeonDetails.Items(item).FindControl("cmbSurDoctorType"), DropDownList).SelectedIndex = 0
                            End If

                        Next item
                    End With
                End With

        End Select
    End Sub
#End Region

End Class
