' Declares the page's server controls as WithEvents fields, so that Handles clauses on this class
' can bind to their events, and holds DataSet and DataTable instances, public string fields and a
' GenFunction helper as state for one request. ASP.NET builds a new page instance for each
' request, so none of these fields keep their values between postbacks. Values that must survive a
' round trip can be carried in the hidden input controls, whose values are posted back with the
' form.
Partial Public Class Theatre_TheatreSurgeryRequest
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' A ScriptManager must be on the page before the UpdatePanel and UpdateProgress controls can
    ''' do partial-page updates.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    ''' <summary>
    ''' An UpdateProgress shows its progress template only while an asynchronous postback is
    ''' running.
    ''' </summary>
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    ''' <summary>
    ''' Each HtmlInputHidden posts its Value back with the form, so client script can set these
    ''' values and server code can read them on the next request.
    ''' </summary>
    Protected WithEvents hdnODid As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnDiagShow As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidSelDate As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtpatientId As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents lblPtno As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnID As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents imgsearch As Global.System.Web.UI.HtmlControls.HtmlImage
    Protected WithEvents imgsera As Global.System.Web.UI.HtmlControls.HtmlAnchor
    Protected WithEvents imhNewPatient As Global.System.Web.UI.HtmlControls.HtmlImage
    Protected WithEvents divNewPatient As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div_IP_Number As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div_Patient_Name As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div_Nursing_Station As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div_Sur_Req_Admis_Reason As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div_Admission_Date As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div_Sur_Req_ReqDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnBdCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents Div_Bed_Number As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div_Room_Type As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtReq_Docname As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents lblnonconfirm As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents chkNonConfirmed As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents txtSurDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Unlike most controls here this is a WebControls DropDownList, which by default keeps its
    ''' item list in view state across postbacks, so its items need not be rebound on every request.
    ''' </summary>
    Protected WithEvents cmbAccomodationType As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents divAccomType As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidPrevSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidRemovedVal As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnLastSavePtNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnLastSaveIpNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnLastSaveReqDoCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnLastSaveSrSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidOpnKey As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidVscslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidConDocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidType As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' These three are page-level fields. A control placed inside a Repeater item template is never
    ''' wired to a page field, so per-row controls have to be found with FindControl on each
    ''' RepeaterItem.
    ''' </summary>
    Protected WithEvents RptAddSurgery_TxtSurgeryType As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents RptAddSurgery_TxtSurgeryName As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents RptAddSurgery_chkAllSurgery As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents chkFreeText As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents txtSurgeryText As Global.System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents TxtAnaesthesiaType As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnAnasthTypecode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents TxtAnaesthesiologist As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnanasthCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtPreOperative As Global.System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents optYesHead As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents optNoHead As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents txtMedicineNameHead As Global.System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtNoofdaysHead As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' A Repeater renders its templates once for each row of its DataSource, and only when DataBind
    ''' is called.
    ''' </summary>
    Protected WithEvents RptAddSurgery As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents RptItemDetails As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents divPrevious As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hiddocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnCancelItemSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidCancelReqNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidCancelRemoved As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidCancelSurgeryDate As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' HtmlInputButton controls raise ServerClick on the server, while the WebControls Button
    ''' fields below raise Click. Handlers for the two kinds are therefore written differently.
    ''' </summary>
    Protected WithEvents btnCancel As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnsearch As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnView As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnTempSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents CloseButton As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents hidFocus As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnApplyAll As Global.System.Web.UI.HtmlControls.HtmlInputButton
    ''' <summary>
    ''' Postbacks raised by controls inside this UpdatePanel are partial renders, in which only the
    ''' panel's content is sent back to the browser.
    ''' </summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Class-level Dim fields are Private. Their New initializers run when each page instance is
    ''' built, so every request starts with empty sets and tables until code fills them.
    ''' </summary>
    Dim _DtSurSet As New DataSet
    Dim _DtAnsSet As New DataSet
    Dim _DtDiagSet As New DataSet
    Dim _DtSurgn As New DataTable
    Dim _DtAns As New DataTable
    Dim _DtAllData As New DataTable
    Dim _DtList As New DataTable

    ''' <summary>
    ''' These strings start as Nothing until assigned. Because they are Public, inline expressions
    ''' in the page markup can read them, since the markup compiles to a class that derives from
    ''' this one.
    ''' </summary>
    Public EnablePatientReg As String
    Public AnaesthesiologistReq As String
    Public DiagnosisReq As String
    Public ShowPaymentType As String
    Public NonConfirmParam As String
    Public AdmissionTypeReq As String
    Public SurgeryOtherDet As String
    ''' <summary>
    ''' One GenFunction instance is created for each page instance, so it is shared by every method
    ''' within a single request but never across requests.
    ''' </summary>
    Dim _genFun As New GenFunction

    ''' <summary>
    ''' The body is empty. VB runs the field initializers after the base Page constructor and before
    ''' this body, so every field above is already created when the constructor finishes.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
