' Code-behind for the theatre surgery request page. ReloadOrder rebuilds the anaesthetist and
' surgeon sub-lists from the posted controls of the RptAddSurgery repeater and rebinds them sorted
' by item serial number. CleanLabels blanks the patient header fields. Two shared page methods
' serve client script: PatientNumberConvert passes a patient number to PatientBLL, and
' CheckSurgeryDetails returns an HTML table of a patient's surgery requests with a count.
Imports Cylaza.Mediware.CAS.Domain
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Partial Class Theatre_TheatreSurgeryRequest
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Reads what the user currently sees in each row's nested repeaters into two in-memory tables,
    ''' then rebinds those repeaters ordered by ItemSlno.
    ''' </summary>
    Private Sub ReloadOrder()
        Dim rptSurgens As New Repeater, rptAnsDoc As New Repeater
        ' Both tables get untyped columns, so every value, ItemSlno included, is stored and sorted
        ' as a string.
        Dim dtOrder, dtResult As New DataTable
        Dim dr As DataRow
        Try
            With RptAddSurgery
                ' Each pass clears the tables and reassigns rptAnsDoc and rptSurgens. After the
                ' loop they hold only the last surgery row's doctors, and only that row's
                ' repeaters are rebound below.
                For i As Integer = 0 To RptAddSurgery.Items.Count - 1
                    rptAnsDoc = CType(.Items(i).FindControl("RptAnsDoc"), Repeater)
                    rptSurgens = CType(.Items(i).FindControl("RptSurgens"), Repeater)
                    ' Columns are added once, on the first pass. Clear() later drops rows but
                    ' keeps the schema.
                    If dtOrder.Columns.Count = 0 Then
                        dtOrder.Columns.Add("DAnsName")
                        dtOrder.Columns.Add("DAnsCode")
                        dtOrder.Columns.Add("DAnsType")
                        dtOrder.Columns.Add("ItemSlno")
                        dtOrder.Columns.Add("Removed")
                    End If
                    If dtResult.Columns.Count = 0 Then
                        dtResult.Columns.Add("DSurName")
                        dtResult.Columns.Add("DSurCode")
                        dtResult.Columns.Add("ItemSlno")
                        dtResult.Columns.Add("DSurType")
                        dtResult.Columns.Add("Removed")
                    End If
                    With rptAnsDoc
                        dtOrder.Clear()
                        For j As Integer = 0 To rptAnsDoc.Items.Count - 1
                            dr = dtOrder.NewRow
                            dr("DAnsName") = CType(.Items(j).FindControl("lblAnesthetistname"), Label).Text
                            dr("DAnsCode") = CType(.Items(j).FindControl("hidAnDocCode"), HtmlInputHidden).Value
                            dr("DAnsType") = CType(.Items(j).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue
                            ' The hidden ItemSlno and Removed values go into the table so that
                            ' serial order and removal flags survive the rebind.
                            dr("ItemSlno") = CType(.Items(j).FindControl("hidanItemSlno"), HtmlInputHidden).Value
                            dr("Removed") = CType(.Items(j).FindControl("hidAnsRemoved"), HtmlInputHidden).Value
                            dtOrder.Rows.Add(dr)
                        Next
                    End With
                    With rptSurgens
                        dtResult.Clear()
                        For k As Integer = 0 To rptSurgens.Items.Count - 1
                            dr = dtResult.NewRow

                            dr("DSurName") = CType(.Items(k).FindControl("lblSurgeonName"), Label).Text
                            dr("DSurCode") = CType(.Items(k).FindControl("hidSDocCode"), HtmlInputHidden).Value
                            dr("DSurType") = CType(.Items(k).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue
                            dr("ItemSlno") = CType(.Items(k).FindControl("hidSurItemSlno"), HtmlInputHidden).Value
                            dr("Removed") = CType(.Items(k).FindControl("hidSurRemoved"), HtmlInputHidden).Value
                            dtResult.Rows.Add(dr)
                        Next
                    End With
                Next
            End With

            ' The rebind is skipped whenever hidCancelRemoved holds any value, so the repeaters
            ' keep their posted state.
            If hidCancelRemoved.Value = "" Then
                ' The sort is by text, so "10" comes before "2". Each bound item i matches
                ' surRows(i), and the loop below relies on that alignment.
                Dim surRows As DataRow() = dtResult.Select("", "ItemSlno ASC")
                rptSurgens.DataSource = surRows
                rptSurgens.DataBind()
                With rptSurgens
                    For i As Integer = 0 To rptSurgens.Items.Count - 1
                        ' DataBind rebuilds the dropdowns, so the saved doctor type is selected
                        ' again. A null type falls back to the first entry.
                        If Not IsDBNull(surRows(i)("DSurType")) Then
                            CType(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedValue = surRows(i)("DSurType")
                        Else
                            CType(.Items(i).FindControl("cmbSurDoctorType"), DropDownList).SelectedIndex = 0
                        End If
                    Next
                End With
                ' The anaesthetist list follows the same pattern as the surgeon list: sort, bind,
                ' then restore the dropdown selections.
                Dim ansRows As DataRow() = dtOrder.Select("", "ItemSlno ASC")
                rptAnsDoc.DataSource = ansRows
                rptAnsDoc.DataBind()
                With rptAnsDoc
                    For i As Integer = 0 To rptAnsDoc.Items.Count - 1
                        If Not IsDBNull(ansRows(i)("DAnsType")) Then
                            CType(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedValue = ansRows(i)("DAnsType")
                        Else
                            CType(.Items(i).FindControl("cmbAnesDoctorType"), DropDownList).SelectedIndex = 0
                        End If
                    Next
                End With
            End If
        Catch ex As Exception
            ' Failures are logged with the method name and request URL. The user then sees a
            ' generic client-side error instead of an exception page.
            _genFun.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
        End Try
    End Sub
    ''' <summary>
    ''' A shared page method callable from client script. It holds no page state and returns
    ''' whatever PatientBLL gives for the input.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function PatientNumberConvert(ByVal value As String) As String
        Dim _domObj As New PatientBLL
        Dim patientNo As String = _domObj.PatientNumberConvert(value)
        PatientNumberConvert = patientNo
    End Function

    ''' <summary>
    ''' Clears the patient summary fields. txtReq_Docname is an input, so its Value is cleared
    ''' rather than its InnerText.
    ''' </summary>
    Private Sub CleanLabels()
        Div_IP_Number.InnerText = String.Empty
        Div_Patient_Name.InnerText = String.Empty
        Div_Nursing_Station.InnerText = String.Empty
        Div_Sur_Req_Admis_Reason.InnerText = String.Empty
        Div_Admission_Date.InnerText = String.Empty
        txtReq_Docname.Value = String.Empty
        Div_Room_Type.InnerText = String.Empty
        Div_Bed_Number.InnerText = String.Empty
    End Sub

    ''' <summary>
    ''' Shared, so it cannot use the page's _genFun field and creates its own GenFunction for
    ''' logging and date formatting.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function CheckSurgeryDetails(ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _genFun As New GenFunction
        Dim _keyvalue As New System.Collections.Generic.Dictionary(Of String, String)
        Dim pCount As Integer = 0
        Dim sb As New StringBuilder
        Dim _domObj As New TheaterBLL
        Dim _dtSurReq As New DataTable
        Try
            pCount = 0
            ' Reading paramData("Pt_No") throws if the key is absent, and the catch then returns
            ' Nothing. A key present with a null value gets the "No data found.." reply instead.
            If Not IsNothing(paramData("Pt_No")) Then


                ' The Count sent to the client comes from a separate query, so it need not equal
                ' the number of table rows built here.
                pCount = _domObj.GetPatientSurgeryRequest(paramData("Pt_No"))
                _dtSurReq = _domObj.GetPatientSurgeryRequestDetails(paramData("Pt_No"))

                ' Callers tell results apart by "success": the string "True" with Detail and
                ' Count, or the text "No data found..". Values are converted to strings because
                ' the dictionary holds strings.
                If _dtSurReq.Rows.Count > 0 Then
                    sb.AppendLine("<table id='tblSurgery' border='0' cellspacing='0' cellpadding='4' class='CommonTable dataTable' style = 'margin-left: 0px; width:100%;'><thead> ")
                    sb.AppendLine("<tr role='row'> <th class='TAL W2'>Sl#</th><th class='TAL W2'>Requested Date</th><th class='TAL W2'>Scheduled Date</th>")
                    sb.AppendLine("<th class='TAL W2'>Surgery Name</th>")
                    sb.AppendLine("<th class='TAL W2'>Requested Doctor</th>")
                    sb.AppendLine("<th class='TAL W2'>Priority</th></thead><tbody>")
                    Dim sQryDt As String = ""
                    Dim sTbdDt As String = ""
                    Dim sCancelLink As String = ""

                    For i As Integer = 0 To _dtSurReq.Rows.Count - 1
                        ' The Sl# column is 1-based: row index 0 is shown as 1.
                        sb.AppendLine("<tr style='cursor:default !important;'><td class='TAL W2'>" + (i + 1).ToString + "</td>")
                        sQryDt = IIf(IsDBNull(_dtSurReq.Rows(i)("Rq_Date")), "", _dtSurReq.Rows(i)("Rq_Date"))
                        If sQryDt <> "" Then
                            sb.AppendLine("<td class='TAL W2'>" + HttpUtility.HtmlEncode(sQryDt) + "</td>")
                        Else
                            sb.AppendLine("<td class='TAL W2'>" + "</td>")
                        End If
                        ' The scheduled column prefers TBD_DATE, formatted as day/month/year with
                        ' a 12-hour time. Otherwise it uses Rq_Surdate as stored, or blank when
                        ' both are null.
                        If Not IsDBNull(_dtSurReq.Rows(i)("TBD_DATE")) Then
                            sTbdDt = _genFun.GetDateString(CDate(_dtSurReq.Rows(i)("TBD_DATE")), "dd/MM/yyyy hh:mm:ss tt")
                        Else
                            sTbdDt = IIf(IsDBNull(_dtSurReq.Rows(i)("Rq_Surdate")), "", _dtSurReq.Rows(i)("Rq_Surdate"))
                        End If

                        sCancelLink = ""

                        ' The red "Schedule Cancelled" marker is appended after the encoded date,
                        ' so it stays markup. It appears only when the scheduled date is not
                        ' empty.
                        If _dtSurReq.Rows(i)("TB_CANCEL") = "Y" Then
                            sCancelLink = "<span style='font-weight:bold;color:red;'>(Schedule Cancelled)</span>"
                        End If

                        If sTbdDt <> "" Then
                            sb.AppendLine("<td class='TAL W2'>" + HttpUtility.HtmlEncode(sTbdDt) + sCancelLink + "</td>")
                        Else
                            sb.AppendLine("<td class='TAL W2'>" + "</td>")
                        End If

                        ' Free-text columns are HTML-encoded because they are concatenated
                        ' straight into the returned markup.
                        sb.AppendLine("<td class='TAL W2' style='white-space:normal;word-break: break-word;'>" & IIf(_dtSurReq.Rows(i)("Src_Desc").ToString <> "", HttpUtility.HtmlEncode(_dtSurReq.Rows(i)("Src_Desc").ToString), "") & "</td>")
                        sb.AppendLine("<td class='TAL W2'>" & IIf(_dtSurReq.Rows(i)("Doc_Name").ToString <> "", HttpUtility.HtmlEncode(_dtSurReq.Rows(i)("Doc_Name").ToString), "") & "</td>")
                        sb.AppendLine("<td class='TAL W2'>" & IIf(_dtSurReq.Rows(i)("Priority").ToString <> "", HttpUtility.HtmlEncode(_dtSurReq.Rows(i)("Priority").ToString), "") & "</td>")
                    Next
                    _keyvalue.Add("success", True)
                    _keyvalue.Add("Detail", sb.ToString())
                    _keyvalue.Add("Count", pCount)
                Else
                    _keyvalue.Add("success", "No data found..")
                End If
            Else
                _keyvalue.Add("success", "No data found..")
            End If

            Return _keyvalue
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Any exception returns Nothing rather than a dictionary, so the client receives a
            ' null result.
            Return Nothing
        End Try
    End Function
End Class
