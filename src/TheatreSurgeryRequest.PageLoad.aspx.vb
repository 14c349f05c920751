' Sets up the theatre surgery request form on each page load. It reads the theatre parameters for
' the session's HoCode into page fields, then uses those flags to show or hide controls and to add
' Mandatory markers. Behaviour then splits on whether a Pt_no query string is present: without it
' the user types or searches for a patient, and with it the patient number comes from hdnID.
' Client-side scripts queued through RunScript handle sorting, pickers and visibility. Any
' exception is logged and the user sees a generic error.
Imports Cylaza.Mediware.CAS.Domain
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Class Theatre_TheatreSurgeryRequest
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState


    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            _genFun.CheckSession()
            BindDataTableColumns()

            Dim _TheaterBLL As New TheaterBLL
            Dim dtTheaParam As DataTable
            ' Only the first row is read. If the table is Nothing or empty, the fields keep
            ' whatever values they already held.
            dtTheaParam = _TheaterBLL.GetsurgreqparmList(Session("HoCode").ToString.Trim)
            If Not IsNothing(dtTheaParam) Then
                If dtTheaParam.Rows.Count > 0 Then
                    EnablePatientReg = CStr(dtTheaParam.Rows(0).Item("MHC_THEATENABLEPATIENTREG"))
                    AnaesthesiologistReq = CStr(dtTheaParam.Rows(0).Item("MHC_THEATANAESTREQ"))
                    DiagnosisReq = CStr(dtTheaParam.Rows(0).Item("MHC_THEATDIAGREQ"))
                    ShowPaymentType = CStr(dtTheaParam.Rows(0).Item("MHC_THEATPAYTYPE"))
                    NonConfirmParam = CStr(dtTheaParam.Rows(0).Item("MHC_THALLOWNONCONFIRMSURGREQ"))
                    AdmissionTypeReq = CStr(dtTheaParam.Rows(0).Item("MHC_THSREQADMNTYPE"))
                    SurgeryOtherDet = CStr(dtTheaParam.Rows(0).Item("MHC_THSREQOTHERDETAILS"))
                End If
            End If


            ' The comparison is exact, so any value other than "Y" counts as not allowed. In that
            ' case the surgery date becomes mandatory on the client.
            If NonConfirmParam = "Y" Then
                lblnonconfirm.Visible = True
                chkNonConfirmed.Visible = True
            Else
                lblnonconfirm.Visible = False
                chkNonConfirmed.Visible = False
                _genFun.RunScript(Me, "$( '#txtSurDate' ).addClass( 'Mandatory' );", True)
            End If

            If EnablePatientReg = "Y" Then
                divNewPatient.Visible = True
            Else
                divNewPatient.Visible = False
            End If

            ' The first load starts with an empty repeater and blank patient details. Postbacks
            ' instead rerun the client scripts for sorting, scrolling and the date picker.
            If Not IsPostBack Then

                FillRepeater(Nothing)
                CleanLabels()
                LoadPatientInfo(Nothing, "", "", "")
            Else
                _genFun.RunScript(Me, "SurSort();Anessortable();SetScroll();DrawPicker();", False)
            End If

            If IsNothing(Request.QueryString("Pt_no")) Then
                txtpatientId.Visible = True
                imgsearch.Visible = True
                ' A non-empty PB value hides the close button.
                If Not IsNothing(Request("PB")) Then
                    If Request("PB").ToString.Trim.Length > 0 Then
                        CloseButton.Visible = False
                    End If
                End If
            Else
                txtpatientId.Visible = False
                ' JavaScriptStringEncode on the next line keeps quotes in the ID from breaking the
                ' script's string literal.
                lblPtno.InnerText = hdnID.Value
                _genFun.RunScript(Me, "$('#lblPtno').css( 'display','block' );", True)
                imgsearch.Visible = False
                ' The confirmation script and the focus target are set only on the first load, so
                ' they do not repeat on postbacks.
                If Not IsPostBack Then
                    _genFun.RunScript(Me, "$('#DivRightCloseButton').hide();$('#divNewPatient').hide();ConfirmSurgeryRequest('" + System.Web.HttpUtility.JavaScriptStringEncode(hdnID.Value) + "');", True)
                    hidFocus.Value = "#cmbAccomodationType"
                Else
                    _genFun.RunScript(Me, "$('#DivRightCloseButton').hide();$('#divNewPatient').hide();", True)
                End If

            End If

            If AnaesthesiologistReq = "Y" Then
                TxtAnaesthesiologist.Attributes("class") &= " Mandatory"
                TxtAnaesthesiaType.Attributes("class") &= " Mandatory"
            End If

            ' This check overrides the earlier visibility setting, so the search icon stays hidden
            ' once a patient ID is filled in.
            If txtpatientId.Value.Length > 0 Then
                imgsearch.Visible = False
            End If

            If IsPostBack Then
                _genFun.RunScript(Me, "", True)
            End If

            ' The apply-all icon is shown only when the repeater has at least one surgery row.
            If RptAddSurgery.Items.Count > 0 Then
                _genFun.RunScript(Me, "$('#imgApplyAll').show();", True)
            Else
                _genFun.RunScript(Me, "$('#imgApplyAll').hide();", True)
            End If

            _genFun.RunScript(Me, "AnticoagulantCheck();", True)

        Catch ex As Exception
            ' The log entry records the method name, the exception message and the raw URL so the
            ' failing request can be traced.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
        End Try

    End Sub

End Class
