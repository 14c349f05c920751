Namespace ASP
    Partial Public Class theatre_theatresurgeryrequest_aspx

        ''' <summary>
        ''' Shared by every instance of the page type, so the one-time block in the constructor runs
        ''' on the first construction only, and later instances reuse the string resource and
        ''' dependency list it stored.
        ''' </summary>
        Private Shared __initialized As Boolean

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            ' Relative URLs of child controls resolve against this path's folder, ~/Theatre/. For
            ' example, "../img/search.png" on the search image becomes ~/img/search.png.
            CType(Me, System.Web.UI.TemplateControl).AppRelativeVirtualPath = "~/Theatre/TheatreSurgeryRequest.aspx"
            If (theatre_theatresurgeryrequest_aspx.__initialized = False) Then
                ' Static markup blocks rendered later through CreateResourceBasedLiteralControl
                ' come from this shared resource, so it has to be loaded before any control tree
                ' is built.
                theatre_theatresurgeryrequest_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies() As String = New String(0) {}
                dependencies(0) = "~/Theatre/TheatreSurgeryRequest.aspx"
                ' The dependency list holds only the page's own markup file, wrapped into the form
                ' the base page keeps for checking whether that file has changed.
                theatre_theatresurgeryrequest_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is raised only after both shared values are assigned. If reading the
                ' resource throws, the next instance runs the block again instead of using
                ' half-set state.
                theatre_theatresurgeryrequest_aspx.__initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False stops the framework from binding page handlers by name, such as
        ''' Page_Load. Any page event handler has to be attached explicitly, for example with a
        ''' Handles clause or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlTitle
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTitle = New System.Web.UI.HtmlControls.HtmlTitle()
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Surgery Request"))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlHead = New System.Web.UI.HtmlControls.HtmlHead("head")
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' The title is added as the head's first and only child. __Render__control2 renders it
            ' through Controls(0), so adding another child before it would put that control in the
            ' title's place.
            __parser.AddParsedSubObject(Me.__BuildControl__control3())
            ' With a render delegate set, the head no longer writes its children itself.
            ' __Render__control2 emits all the static head markup and renders the title between
            ' the meta tag and the stylesheet links.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control2))
            Return __ctrl
        End Function

        ''' <summary>
        ''' The inline script is built by interleaving fixed text with Request values, which look up
        ''' the key in query string, form, cookies and server variables in that order. A missing key
        ''' yields Nothing, which writes nothing. Each test then compares an empty literal: if (''
        ''' != "") is false, so the branch is skipped.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            __w.Write(vbCrLf & "    <meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" />" & vbCrLf & "    ")
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "    <link href=""../node_modules/jquery-ui/dist/themes/cupertino/jquery-ui.min.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf &
                "    <link href=""../node_modules/jquery-datetimepicker/build/jquery.datetimepicker.min.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf &
                "    <script type=""text/javascript"" src=""../node_modules/jquery/dist/jquery.min.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"" src=""../node_modules/jquery-ui/dist/jquery-ui.min.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"" src=""../node_modules/jquery-datetimepicker/build/jquery.datetimepicker.full.min.js""></script>" & vbCrLf & vbCrLf &
                "<script type=""text/javascript"">" & vbCrLf & "            var PopupMode = '")
            ' PopupMode is declared as a global before TheatreSurgeryReq.js is included, so that
            ' script sees the value when it loads. Without Popup in the request it holds an empty
            ' string.
            __w.Write(Request("Popup"))
            __w.Write("';" & vbCrLf & "</script>" & vbCrLf & vbCrLf & "<script type=""text/javascript"" src=""../js/ot/TheatreSurgeryReq.js""></script>" & vbCrLf & vbCrLf &
                "<script type=""text/javascript"">" & vbCrLf & vbCrLf & "            if ('")
            __w.Write(Request("Popup"))
            ' Only the exact value Y switches to popup layout. Popup=Y makes the test read if ('Y'
            ' == 'Y'), which hides the title bar and right close button and zeroes the top
            ' margins. Values such as y or YES keep the normal layout.
            __w.Write("' == 'Y') {" & vbCrLf & "                $('.TitleDisplay,#DivRightCloseButton').hide();" & vbCrLf &
                "                $('#PGBorder,#SummaryDiv').css({ 'margin-top': '0px' });" & vbCrLf & "            }" & vbCrLf & "            if ('")
            __w.Write(Request("Defsel"))
            ' Any non-empty Defsel makes the script call funPatientpopclose with three arguments:
            ' the patient number, the DoCode value and the server's current time.
            __w.Write("' != """") {" & vbCrLf & "                funPatientpopclose('")
            __w.Write(Request("Pt_No"))
            __w.Write("', '")
            __w.Write(Request("DoCode"))
            __w.Write("', '")
            ' In this custom pattern, hh is a 12-hour clock and tt is the AM/PM designator. The
            ' slashes and colons are replaced by the current culture's date and time separators,
            ' so the exact text the client receives depends on the server's culture settings.
            __w.Write(DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss tt"))
            __w.Write("');" & vbCrLf & "            }" & vbCrLf & "            if ('")
            __w.Write(Request("Pt_No"))
            ' When Pt_No is present it is also copied into the patient id box, so the same number
            ' reaches both that box and the funPatientpopclose call above.
            __w.Write("' != """") {" & vbCrLf & "                $(""#txtpatientId"").val(""")
            __w.Write(Request("Pt_No"))
            ' The picker shows day-month-year with a 24-hour time, while its time-change callback
            ' stores year-month-day in the hidden hidSelDate field. Server code reading
            ' hidSelDate.Value gets that second form, not the text shown in txtreqDate.
            __w.Write(""");" & vbCrLf & "            }" & vbCrLf & "            $(""#txtreqDate"").datetimepicker({" & vbCrLf &
                "                format: 'd-m-Y H:i'," & vbCrLf & "                ontimechange: function (date) {" & vbCrLf &
                "                    $(""#hidSelDate"").val(date.dateFormat('Y-m-d H:i'));" & vbCrLf & "                }" & vbCrLf & "            });" & vbCrLf &
                "            if ('")
            __w.Write(Request("ScheduleAlert"))
            ' With any ScheduleAlert value, funOpenBox receives whatever hdnODid holds when this
            ' script runs. The trailing assignment requires a global named txntoedit to exist
            ' already. Otherwise the browser raises a ReferenceError and stops this script block.
            __w.Write("' != """") {" & vbCrLf & "                funOpenBox($(""#hdnODid"").val());" & vbCrLf & "            }" & vbCrLf & vbCrLf &
                "            var txnid = txntoedit;" & vbCrLf & "           " & vbCrLf & "</script>" & vbCrLf & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
            Dim __ctrl As System.Web.UI.ScriptManager = New System.Web.UI.ScriptManager()
            Me.ScriptManager1 = __ctrl
            ' Applying the stylesheet skin first lets the explicit settings below override skin
            ' values, since each later assignment replaces the skinned one.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ScriptManager1"
            ' Release mode makes the manager use the release versions of its client script
            ' libraries.
            __ctrl.ScriptMode = System.Web.UI.ScriptMode.Release
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' This markup belongs to the progress template. It is instantiated only inside the
            ' UpdateProgress container and displayed by its client script during partial
            ' postbacks.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            <div id=""divLoadStatus"" class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf &
                "                Processing.. Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivLoadMessage() As System.Web.UI.UpdateProgress
            Dim __ctrl As System.Web.UI.UpdateProgress = New System.Web.UI.UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' No AssociatedUpdatePanelID is set, so the progress message appears for an
            ' asynchronous postback started by any update panel on the page.
            __ctrl.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnODid() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            ' The field is assigned before the ID is set, so server code and the rendered tree
            ' share this instance. The head script reads its client-side value when ScheduleAlert
            ' is present.
            Me.hdnODid = __ctrl
            __ctrl.ID = "hdnODid"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnDiagShow() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdnDiagShow = __ctrl
            __ctrl.ID = "hdnDiagShow"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidSelDate() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            ' hidSelDate is written on the client only by the date picker's time-change callback.
            ' Until the user changes the time, it posts back the value it was rendered with.
            Me.hidSelDate = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSelDate"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControltxtpatientId() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
            ' The head script copies Pt_No into this box when the request supplies one; otherwise
            ' it renders empty. The Mandatory class is rendered as given.
            Me.txtpatientId = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 13px; width: 80px; float: left;")
            __ctrl.ID = "txtpatientId"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControllblPtno() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.lblPtno = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblPtno"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            ' The label starts hidden through its inline style, so any text placed in it stays
            ' invisible until client script changes the display.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none")
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' The whitespace literal is the label's initial content. Setting InnerText or
            ' InnerHtml from server code replaces this child rather than appending to it.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnID() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdnID = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnID"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlimgsearch() As System.Web.UI.HtmlControls.HtmlImage
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlImage = New System.Web.UI.HtmlControls.HtmlImage()
            Me.imgsearch = __ctrl
            __ctrl.TemplateControl = Me
            ' Resolved relative to ~/Theatre/, so this points at ~/img/search.png, one folder
            ' above the page. The image itself starts hidden.
            __ctrl.Src = "../img/search.png"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
            __ctrl.ID = "imgsearch"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
            __ctrl.Alt = ""
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlimgsera() As System.Web.UI.HtmlControls.HtmlAnchor
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlAnchor = New System.Web.UI.HtmlControls.HtmlAnchor()
            ' No href or server click handler is set on the anchor. It only groups the hidden
            ' hdnID field and the search image, in markup order with whitespace literals between
            ' them.
            Me.imgsera = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "imgsera"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-top: -1px;")
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnID())
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            __parser.AddParsedSubObject(Me.__BuildControlimgsearch())
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlimhNewPatient() As System.Web.UI.HtmlControls.HtmlImage
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlImage = New System.Web.UI.HtmlControls.HtmlImage()
            Me.imhNewPatient = __ctrl
            __ctrl.TemplateControl = Me
            ' Unlike the search image's ../ path, this one has no parent step, so it resolves
            ' inside the page folder to ~/Theatre/img/newPatient.png.
            __ctrl.Src = "img/newPatient.png"
            __ctrl.ID = "imhNewPatient"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Click to add new patient")
            __ctrl.Height = 16
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding-right: 0px;")
            __ctrl.Alt = ""
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControldivNewPatient() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.divNewPatient = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divNewPatient"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
            ' Clicking runs the client-side AddNewPatient function. The div posts nothing back to
            ' the server by itself.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "AddNewPatient();")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: inline; float: left; margin-left: 10px;")
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    New" & vbCrLf & "                                    "))
            __parser.AddParsedSubObject(Me.__BuildControlimhNewPatient())
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds one of the header's value divs (class bedshift_popup_txt2, width 95%), as the
        ''' markup declares each of them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildValueDiv(ByVal id As String) As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            ' The helper stores the control in no field. Each caller assigns the result to its own
            ' field, and the id passed in becomes the server ID and the base of the rendered id.
            __ctrl.TemplateControl = Me
            __ctrl.ID = id
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 95%;")
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' The whitespace literal is the div's initial content. Writing a value with InnerText
            ' or InnerHtml replaces it, so the div shows only that value.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Each wrapper below sets its field before returning, so the field and the control placed
        ''' in the tree are the same object. Server code writing a header value through the field
        ''' therefore changes what is rendered.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_IP_Number() As System.Web.UI.HtmlControls.HtmlGenericControl
            Me.Div_IP_Number = Me.__BuildValueDiv("Div_IP_Number")
            Return Me.Div_IP_Number
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Patient_Name() As System.Web.UI.HtmlControls.HtmlGenericControl
            Me.Div_Patient_Name = Me.__BuildValueDiv("Div_Patient_Name")
            Return Me.Div_Patient_Name
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Nursing_Station() As System.Web.UI.HtmlControls.HtmlGenericControl
            Me.Div_Nursing_Station = Me.__BuildValueDiv("Div_Nursing_Station")
            Return Me.Div_Nursing_Station
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Sur_Req_Admis_Reason() As System.Web.UI.HtmlControls.HtmlGenericControl
            Me.Div_Sur_Req_Admis_Reason = Me.__BuildValueDiv("Div_Sur_Req_Admis_Reason")
            Return Me.Div_Sur_Req_Admis_Reason
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Admission_Date() As System.Web.UI.HtmlControls.HtmlGenericControl
            Me.Div_Admission_Date = Me.__BuildValueDiv("Div_Admission_Date")
            Return Me.Div_Admission_Date
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Sur_Req_ReqDate() As System.Web.UI.HtmlControls.HtmlGenericControl
            Me.Div_Sur_Req_ReqDate = Me.__BuildValueDiv("Div_Sur_Req_ReqDate")
            Return Me.Div_Sur_Req_ReqDate
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Bed_Number() As System.Web.UI.HtmlControls.HtmlGenericControl
            Me.Div_Bed_Number = Me.__BuildValueDiv("Div_Bed_Number")
            Return Me.Div_Bed_Number
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_Room_Type() As System.Web.UI.HtmlControls.HtmlGenericControl
            Me.Div_Room_Type = Me.__BuildValueDiv("Div_Room_Type")
            Return Me.Div_Room_Type
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhdnBdCode() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdnBdCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnBdCode"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControltxtReq_Docname() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
            Me.txtReq_Docname = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtReq_Docname"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 13px; width: 64%;")
            ' The doctor name box carries the same Mandatory class as the patient id box, rendered
            ' unchanged.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControllblnonconfirm() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
            Me.lblnonconfirm = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblnonconfirm"
            ' Clicking the label toggles the checkbox only while the checkbox's rendered id is
            ' exactly chkNonConfirmed. The for value is a fixed string and is not adjusted for
            ' naming containers.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("for", "chkNonConfirmed")
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        Non-Confirmed"))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlchkNonConfirmed() As System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox = New System.Web.UI.HtmlControls.HtmlInputCheckBox()
            Me.chkNonConfirmed = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkNonConfirmed"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControltxtSurDate() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
            Me.txtSurDate = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtSurDate"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 13px; width: 120px;")
            ' The readonly attribute stops the user typing into the field, but browsers still post
            ' its value. The server receives whatever script or server code placed there.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control13() As System.Web.UI.WebControls.ListItem
            Dim __ctrl As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
            __ctrl.Value = "WD"
            __ctrl.Text = "Ward"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As System.Web.UI.WebControls.ListItem
            Dim __ctrl As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
            __ctrl.Value = "VI"
            __ctrl.Text = "VIP"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As System.Web.UI.WebControls.ListItem
            Dim __ctrl As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
            ' Value is the code posted back and returned by SelectedValue, and Text is what the
            ' user sees. Choosing "ICU/NICU" yields "IN".
            __ctrl.Value = "IN"
            __ctrl.Text = "ICU/NICU"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control16() As System.Web.UI.WebControls.ListItem
            Dim __ctrl As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
            __ctrl.Value = "SS"
            __ctrl.Text = "Short Stay"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control11(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)
            __ctrl.Add(Me.__BuildControl__control13())
            __ctrl.Add(Me.__BuildControl__control14())
            __ctrl.Add(Me.__BuildControl__control15())
            __ctrl.Add(Me.__BuildControl__control16())
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlcmbAccomodationType() As System.Web.UI.WebControls.DropDownList
            Dim __ctrl As System.Web.UI.WebControls.DropDownList = New System.Web.UI.WebControls.DropDownList()
            Me.cmbAccomodationType = __ctrl
            __ctrl.TemplateControl = Me
            ' Skin values are applied before the ID and the style attribute, so the explicit
            ' settings that follow take precedence where they overlap.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cmbAccomodationType"
            ' The style string keeps the line break and indentation from the markup. Browsers
            ' treat these as whitespace inside the CSS.
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 20px; width: 120px;" & vbCrLf & "                                                padding: 0px")
            ' Items go into the list's own item collection rather than through AddParsedSubObject,
            ' so they are option entries, not child controls.
            Me.__BuildControl__control11(__ctrl.Items)
            Return __ctrl
        End Function

    End Class
End Namespace
