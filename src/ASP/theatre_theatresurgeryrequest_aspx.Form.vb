Namespace ASP
    Partial Public Class theatre_theatresurgeryrequest_aspx
        Inherits Global.Theatre_TheatreSurgeryRequest

        ''' <summary>
        ''' Shared by all instances of the page. FrameworkInitialize passes it to
        ''' SetStringResourcePointer before the tree is built, and every
        ''' CreateResourceBasedLiteralControl call then copies its markup from that resource. It
        ''' therefore has to be in place before __BuildControlTree runs.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Shared file-dependency list. FrameworkInitialize hands it to AddWrappedFileDependencies
        ''' once per page instance, after the control tree has been built.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Creates the server-side save button and stores it in btSave before setting anything
        ''' else, so page code reading btSave gets the same instance that sits in the tree.
        ''' ApplyStyleSheetSkin runs first, so the ID, Text and CssClass set afterwards override
        ''' whatever a stylesheet-theme skin supplies.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtSave() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button = New System.Web.UI.WebControls.Button()
            Me.btSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            __ctrl.Text = "Save[Alt + S]"
            __ctrl.CssClass = "NewButton"
            ' The style is written as a raw HTML attribute rather than through the Style
            ' properties. display: none keeps the button in the control tree and in the rendered
            ' markup but invisible to the user.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 5px; height: 37px; width: 100px; display: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden input that starts with no value on every fresh build. Any value it carries on a
        ''' postback comes back from the client.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidFocus() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hidFocus = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFocus"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Plain HTML button. Because its type is button, clicking it does not submit the form the
        ''' way a submit button would. With display: none it is rendered but not shown.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnApplyAll() As System.Web.UI.HtmlControls.HtmlInputButton
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
            Me.btnApplyAll = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnApplyAll"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the UpdatePanel's content container. Each AddParsedSubObject call appends one
        ''' child, so this sequence is exactly the order of the rendered HTML, with literal markup
        ''' chunks alternating with server controls. Moving or dropping a call moves or drops that
        ''' piece of the page. The builders shown in this class assign their page field (btSave,
        ''' hidFocus, btnApplyAll), so those fields become non-null only when this method runs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As System.Web.UI.Control)
            ' Children are appended through IParserAccessor, the same interface the page parser
            ' uses, rather than through Controls.Add.
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' Longer static markup is not held as a string here but read from the page string
            ' resource. The first two arguments select a position and length within it, and True
            ' marks that text as ASCII-only. The resource and these arguments must stay in step,
            ' or the wrong markup renders.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(98699, 956, True))
            Dim ctlHidSelDate As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidSelDate()
            __parser.AddParsedSubObject(ctlHidSelDate)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(99655, 854, True))
            Dim ctlTxtPatientId As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtpatientId()
            __parser.AddParsedSubObject(ctlTxtPatientId)
            ' Whitespace-only literals reproduce the markup's indentation. Removing them changes
            ' only whitespace in the output.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            Dim ctlLblPtno As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControllblPtno()
            __parser.AddParsedSubObject(ctlLblPtno)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            Dim ctlImgSera As System.Web.UI.HtmlControls.HtmlAnchor = Me.__BuildControlimgsera()
            __parser.AddParsedSubObject(ctlImgSera)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            Dim ctlDivNewPatient As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivNewPatient()
            __parser.AddParsedSubObject(ctlDivNewPatient)
            ' Inline literals like this one close one table cell and open the next, here including
            ' the IP # label text. HTML tags therefore span several literals and the controls
            ' between them, so an edit to one chunk must keep the tags balanced with its
            ' neighbours.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td class=""W10"">" & vbCrLf & "                                IP #" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 20%"">" & vbCrLf & "                                "))
            Dim ctlDivIpNumber As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDiv_IP_Number()
            __parser.AddParsedSubObject(ctlDivIpNumber)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(100509, 256, True))
            Dim ctlDivPatientName As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDiv_Patient_Name()
            __parser.AddParsedSubObject(ctlDivPatientName)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(100765, 434, True))
            Dim ctlDivNursingStation As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDiv_Nursing_Station()
            __parser.AddParsedSubObject(ctlDivNursingStation)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(101199, 277, True))
            Dim ctlDivSurReqAdmisReason As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDiv_Sur_Req_Admis_Reason()
            __parser.AddParsedSubObject(ctlDivSurReqAdmisReason)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(101476, 282, True))
            Dim ctlDivAdmissionDate As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDiv_Admission_Date()
            __parser.AddParsedSubObject(ctlDivAdmissionDate)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(101758, 478, True))
            Dim ctlDivSurReqReqDate As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDiv_Sur_Req_ReqDate()
            __parser.AddParsedSubObject(ctlDivSurReqReqDate)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(102236, 264, True))
            Dim ctlHdnBdCode As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnBdCode()
            __parser.AddParsedSubObject(ctlHdnBdCode)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Dim ctlDivBedNumber As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDiv_Bed_Number()
            __parser.AddParsedSubObject(ctlDivBedNumber)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(102500, 277, True))
            Dim ctlDivRoomType As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlDiv_Room_Type()
            __parser.AddParsedSubObject(ctlDivRoomType)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(102777, 539, True))
            Dim ctlTxtReqDocname As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtReq_Docname()
            __parser.AddParsedSubObject(ctlTxtReqDocname)
            ' The Surgery Date cell holds both lblnonconfirm and the chkNonConfirmed checkbox. The
            ' literal after them opens the cell for txtSurDate inside a div with id Div1 and no
            ' runat attribute, so Div1 is plain HTML with no server field.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""W10"">" & vbCrLf & "                                    Surgery Date"))
            Dim ctlLblNonConfirm As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControllblnonconfirm()
            __parser.AddParsedSubObject(ctlLblNonConfirm)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Dim ctlChkNonConfirmed As System.Web.UI.HtmlControls.HtmlInputCheckBox = Me.__BuildControlchkNonConfirmed()
            __parser.AddParsedSubObject(ctlChkNonConfirmed)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 20%"">" & vbCrLf & "                                    <div id=""Div1"" style=""width: 95%;"">" & vbCrLf & "                                        "))
            Dim ctlTxtSurDate As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtSurDate()
            __parser.AddParsedSubObject(ctlTxtSurDate)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(103316, 311, True))
            Dim ctlDivAccomType As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivAccomType()
            __parser.AddParsedSubObject(ctlDivAccomType)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            ' hidPrevSlno and hidRemovedVal sit next to divAccomType in the same cell, inside the
            ' UpdatePanel. A partial postback of UpdatePanel1 therefore re-renders them along with
            ' the visible fields.
            Dim ctlHidPrevSlno As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidPrevSlno()
            __parser.AddParsedSubObject(ctlHidPrevSlno)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim ctlHidRemovedVal As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidRemovedVal()
            __parser.AddParsedSubObject(ctlHidRemovedVal)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(103627, 1808, True))
            ' The hdnLastSave* inputs and the hid* inputs after them are grouped here inside the
            ' panel, so their values are re-rendered whenever UpdatePanel1 refreshes. They are
            ' separated only by whitespace literals up to the resource literal after hidSlno.
            Dim ctlHdnLastSavePtNo As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnLastSavePtNo()
            __parser.AddParsedSubObject(ctlHdnLastSavePtNo)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim ctlHdnLastSaveIpNo As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnLastSaveIpNo()
            __parser.AddParsedSubObject(ctlHdnLastSaveIpNo)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim ctlHdnLastSaveReqDoCode As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnLastSaveReqDoCode()
            __parser.AddParsedSubObject(ctlHdnLastSaveReqDoCode)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim ctlHdnLastSaveSrSlno As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnLastSaveSrSlno()
            __parser.AddParsedSubObject(ctlHdnLastSaveSrSlno)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim ctlHidOpnKey As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidOpnKey()
            __parser.AddParsedSubObject(ctlHidOpnKey)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim ctlHidVscslno As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidVscslno()
            __parser.AddParsedSubObject(ctlHidVscslno)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim ctlHidConDocode As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidConDocode()
            __parser.AddParsedSubObject(ctlHidConDocode)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim ctlHidType As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidType()
            __parser.AddParsedSubObject(ctlHidType)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim ctlHidSlno As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidSlno()
            __parser.AddParsedSubObject(ctlHidSlno)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(105435, 735, True))
            ' TxtSurgeryType, TxtSurgeryName and chkAllSurgery have an RptAddSurgery_ prefix in
            ' their builder names. They are still added directly to this container here, not
            ' inside the repeater added further down.
            Dim ctlTxtSurgeryType As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControlRptAddSurgery_TxtSurgeryType()
            __parser.AddParsedSubObject(ctlTxtSurgeryType)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(106170, 383, True))
            Dim ctlTxtSurgeryName As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControlRptAddSurgery_TxtSurgeryName()
            __parser.AddParsedSubObject(ctlTxtSurgeryName)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Dim ctlChkAllSurgery As System.Web.UI.HtmlControls.HtmlInputCheckBox = Me.__BuildControlRptAddSurgery_chkAllSurgery()
            __parser.AddParsedSubObject(ctlChkAllSurgery)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(106553, 495, True))
            ' chkFreeText ends its cell, and the next literal opens a four-column cell holding the
            ' txtSurgeryText text area. The checkbox and the text area therefore render side by
            ' side in the same row.
            Dim ctlChkFreeText As System.Web.UI.HtmlControls.HtmlInputCheckBox = Me.__BuildControlchkFreeText()
            __parser.AddParsedSubObject(ctlChkFreeText)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td colspan=""4"">" & vbCrLf & "                                    "))
            Dim ctlTxtSurgeryText As System.Web.UI.HtmlControls.HtmlTextArea = Me.__BuildControltxtSurgeryText()
            __parser.AddParsedSubObject(ctlTxtSurgeryText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(107048, 365, True))
            ' Each anaesthesia text box is followed by its own hidden input (hdnAnasthTypecode,
            ' hdnanasthCode). The visible entry and the hidden value post back together.
            Dim ctlTxtAnaesthesiaType As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControlTxtAnaesthesiaType()
            __parser.AddParsedSubObject(ctlTxtAnaesthesiaType)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Dim ctlHdnAnasthTypecode As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnAnasthTypecode()
            __parser.AddParsedSubObject(ctlHdnAnasthTypecode)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(107413, 366, True))
            Dim ctlTxtAnaesthesiologist As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControlTxtAnaesthesiologist()
            __parser.AddParsedSubObject(ctlTxtAnaesthesiologist)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Dim ctlHdnAnasthCode As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnanasthCode()
            __parser.AddParsedSubObject(ctlHdnAnasthCode)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(107779, 506, True))
            Dim ctlTxtPreOperative As System.Web.UI.HtmlControls.HtmlTextArea = Me.__BuildControltxtPreOperative()
            __parser.AddParsedSubObject(ctlTxtPreOperative)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(108285, 505, True))
            ' optYesHead and optNoHead are WebControls.RadioButton, so whether they behave as one
            ' exclusive pair depends on their GroupName. The literal after optYesHead hard-codes
            ' label for="optYesHead", so the label targets the radio only if it renders with
            ' exactly that client id.
            Dim ctlOptYesHead As System.Web.UI.WebControls.RadioButton = Me.__BuildControloptYesHead()
            __parser.AddParsedSubObject(ctlOptYesHead)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    <label for=""optYesHead"">" & vbCrLf & "                                        Yes</label>" & vbCrLf & "                                    "))
            Dim ctlOptNoHead As System.Web.UI.WebControls.RadioButton = Me.__BuildControloptNoHead()
            __parser.AddParsedSubObject(ctlOptNoHead)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(108790, 474, True))
            Dim ctlTxtMedicineNameHead As System.Web.UI.HtmlControls.HtmlTextArea = Me.__BuildControltxtMedicineNameHead()
            __parser.AddParsedSubObject(ctlTxtMedicineNameHead)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(109264, 274, True))
            Dim ctlTxtNoofdaysHead As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControltxtNoofdaysHead()
            __parser.AddParsedSubObject(ctlTxtNoofdaysHead)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(109538, 569, True))
            ' The repeater is added after all the entry fields, so its output renders below them
            ' within the panel.
            Dim ctlRptAddSurgery As System.Web.UI.WebControls.Repeater = Me.__BuildControlRptAddSurgery()
            __parser.AddParsedSubObject(ctlRptAddSurgery)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            ' divPrevious and hiddocode follow the repeater directly, separated only by whitespace
            ' literals.
            Dim ctlDivPrevious As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivPrevious()
            __parser.AddParsedSubObject(ctlDivPrevious)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim ctlHidDocode As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhiddocode()
            __parser.AddParsedSubObject(ctlHidDocode)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(110107, 259, True))
            ' The cancel-related hidden inputs and btnCancel are the last children before the
            ' literal that closes a div. They render together inside that block.
            Dim ctlHdnCancelItemSlno As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnCancelItemSlno()
            __parser.AddParsedSubObject(ctlHdnCancelItemSlno)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim ctlHidCancelReqNo As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidCancelReqNo()
            __parser.AddParsedSubObject(ctlHidCancelReqNo)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim ctlHidCancelRemoved As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidCancelRemoved()
            __parser.AddParsedSubObject(ctlHidCancelRemoved)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim ctlHidCancelSurgeryDate As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidCancelSurgeryDate()
            __parser.AddParsedSubObject(ctlHidCancelSurgeryDate)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim ctlBtnCancel As System.Web.UI.HtmlControls.HtmlInputButton = Me.__BuildControlbtnCancel()
            __parser.AddParsedSubObject(ctlBtnCancel)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    "))
            ' btnsearch sits outside the div just closed. The resource literal after it leads into
            ' the row of page buttons.
            Dim ctlBtnSearch As System.Web.UI.WebControls.Button = Me.__BuildControlbtnsearch()
            __parser.AddParsedSubObject(ctlBtnSearch)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(110366, 822, True))
            ' View, temporary save, close, the hidden btSave, hidFocus and btnApplyAll follow in
            ' this order. The final literal closes the outer div, so anything added later would
            ' render outside it.
            Dim ctlBtnView As System.Web.UI.WebControls.Button = Me.__BuildControlbtnView()
            __parser.AddParsedSubObject(ctlBtnView)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
            Dim ctlBtnTempSave As System.Web.UI.WebControls.Button = Me.__BuildControlbtnTempSave()
            __parser.AddParsedSubObject(ctlBtnTempSave)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
            Dim ctlCloseButton As System.Web.UI.HtmlControls.HtmlInputButton = Me.__BuildControlCloseButton()
            __parser.AddParsedSubObject(ctlCloseButton)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
            ' btSave is added after CloseButton, so it renders last among the buttons. Its
            ' display: none keeps it invisible there.
            Dim ctlBtSave As System.Web.UI.WebControls.Button = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(ctlBtSave)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
            Dim ctlHidFocus As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhidFocus()
            __parser.AddParsedSubObject(ctlHidFocus)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
            Dim ctlBtnApplyAll As System.Web.UI.HtmlControls.HtmlInputButton = Me.__BuildControlbtnApplyAll()
            __parser.AddParsedSubObject(ctlBtnApplyAll)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' Creates UpdatePanel1 and stores it in its page field. Its content is the large builder
        ''' above, so every control inside is created by the panel's template, not directly by the
        ''' form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
            Dim __ctrl As System.Web.UI.UpdatePanel = New System.Web.UI.UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            ' The template is only wrapped in a delegate here. __BuildControl__control12 runs when
            ' the panel instantiates its template, and until then the fields it assigns are still
            ' Nothing.
            __ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ID = "UpdatePanel1"
            ' Conditional mode means an asynchronous postback refreshes this panel only when one
            ' of its triggers fires or server code calls Update on it. Its children count as
            ' triggers when ChildrenAsTriggers is left on.
            __ctrl.UpdateMode = System.Web.UI.UpdatePanelUpdateMode.Conditional
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the form and every control in it, storing it in form1. The ScriptManager is added
        ''' first, and the ASP.NET AJAX controls need it to already be on the page when they
        ''' initialize.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            ' The ScriptManager has to come before UpdateProgress and UpdatePanel1 in this
            ' sequence. Moving it below them makes those controls fail to find it when they
            ' initialize.
            Dim ctlScriptManager As System.Web.UI.ScriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(ctlScriptManager)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ctlDivLoadMessage As System.Web.UI.UpdateProgress = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(ctlDivLoadMessage)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(111188, 257, True))
            ' hdnODid and hdnDiagShow are placed outside UpdatePanel1. A partial postback of the
            ' panel does not re-render them, so server changes to their values do not reach the
            ' browser on such a postback.
            Dim ctlHdnODid As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnODid()
            __parser.AddParsedSubObject(ctlHdnODid)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim ctlHdnDiagShow As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControlhdnDiagShow()
            __parser.AddParsedSubObject(ctlHdnDiagShow)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            ' The panel is added after the hidden inputs and before the closing resource literal,
            ' which supplies the rest of the form's markup.
            Dim ctlUpdatePanel As System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(ctlUpdatePanel)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(111445, 323, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the page's whole tree: DOCTYPE and html opening, head, body with form1, then the
        ''' closing tags. Event validation is switched off and InitializeCulture runs before any
        ''' child control is created.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As theatre_theatresurgeryrequest_aspx)
            ' With event validation off, ASP.NET does not check posted-back values and event
            ' arguments against those registered during rendering. Client-side changes to control
            ' values are therefore accepted on postback.
            __ctrl.EnableEventValidation = False
            ' Culture is initialized before any control is built. Culture-dependent work during
            ' construction and later processing then sees the page's chosen culture.
            Me.InitializeCulture()
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' The DOCTYPE and html element are written as literal text ahead of the head control.
            ' Their text decides the document mode the browser uses for everything after it.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim ctlHead As System.Web.UI.HtmlControls.HtmlHead = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(ctlHead)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim ctlForm As System.Web.UI.HtmlControls.HtmlForm = Me.__BuildControlform1()
            __parser.AddParsedSubObject(ctlForm)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters here. The base initialization runs first, then the string resource is
        ''' bound so the resource literals can read it, then the tree is built, then file
        ''' dependencies are registered, and finally request validation is turned on.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput makes the request's input collections subject to ASP.NET request
            ' validation when they are read. Input the framework considers dangerous then throws
            ' HttpRequestValidationException at that point, not here.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed value rather than computing one, so every instance of this page type
        ''' reports the same hash code.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return 198392753
        End Function

        ''' <summary>
        ''' Adds nothing of its own; the whole request lifecycle is handled by the base class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
