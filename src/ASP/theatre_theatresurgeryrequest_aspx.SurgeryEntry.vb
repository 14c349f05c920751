Option Explicit On


Namespace ASP
Partial Public Class theatre_theatresurgeryrequest_aspx
    Inherits Global.Theatre_TheatreSurgeryRequest

    ''' <summary>
    ''' Builds the div around the accommodation-type drop-down. The new div goes into its page field
    ''' before anything else, so page code can reach it. Its children are then added in markup
    ''' order, and that is the order in which they render.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivAccomType() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divAccomType = __ctrl
        ' Setting TemplateControl ties the control to this page, so relative paths and template
        ' lookups resolve against the page's own location.
        __ctrl.TemplateControl = Me
        __ctrl.ID = "divAccomType"
        ' Attributes set through IAttributeAccessor are written into the rendered tag unchanged,
        ' so the class list and the inline style, including its line break, appear exactly as
        ' given.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2 NonConfirmed")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "border: none;" & vbCrLf & "                                            width: 95%;")
        Dim __ctrl1 As Global.System.Web.UI.WebControls.DropDownList
        ' Children are added through IParserAccessor, the same route the markup parser takes, so
        ' the literal whitespace and the drop-down keep their positions from the markup.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        ' The whitespace literals keep the markup's line breaks and indentation around the
        ' drop-down; removing them changes only the rendered whitespace, not the behaviour.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        ' The drop-down is built by its own builder and becomes the div's only child that is not a
        ' literal.
        __ctrl1 = Me.__BuildControlcmbAccomodationType()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' The hidden-input builders that follow share one pattern: create the input, store it in its
    ''' page field, bind it to the page, and set a fixed ID and type. The ID feeds the rendered name
    ''' that the posted value is read back under, so renaming it loses that value on postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidPrevSlno() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidPrevSlno = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidPrevSlno"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Like the other hidden inputs, this one starts with an empty Value. It only holds something
    ''' once page code sets it or a postback fills it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidRemovedVal() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidRemovedVal = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidRemovedVal"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnLastSavePtNo() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnLastSavePtNo = __ctrl
        __ctrl.TemplateControl = Me
        ' Here the type attribute is set before the ID. The two assignments are independent, so
        ' their order does not change the result.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnLastSavePtNo"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnLastSaveIpNo() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnLastSaveIpNo = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnLastSaveIpNo"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnLastSaveReqDoCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnLastSaveReqDoCode = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnLastSaveReqDoCode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnLastSaveSrSlno() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnLastSaveSrSlno = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnLastSaveSrSlno"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidOpnKey() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidOpnKey = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidOpnKey"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidVscslno() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidVscslno = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidVscslno"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same pattern as the other hidden inputs; nothing here seeds a value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidConDocode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidConDocode = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidConDocode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidType() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidType = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidType"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Here the ID is set before the type attribute, the reverse of the neighbouring builders, with
    ''' the same outcome.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidSlno() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidSlno = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidSlno"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        Return __ctrl
    End Function

    ''' <summary>
    ''' The inputs prefixed RptAddSurgery_ are stored in page fields, so each exists once per page
    ''' rather than once per repeated row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptAddSurgery_TxtSurgeryType() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.RptAddSurgery_TxtSurgeryType = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "RptAddSurgery_TxtSurgeryType"
        ' The inline width is rendered as a style attribute; it only affects layout.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 30%;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptAddSurgery_TxtSurgeryName() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.RptAddSurgery_TxtSurgeryName = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' The Mandatory class is only a marker in the rendered markup; this builder does not
        ' itself require a value.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        __ctrl.ID = "RptAddSurgery_TxtSurgeryName"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 80%;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptAddSurgery_chkAllSurgery() As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox = New Global.System.Web.UI.HtmlControls.HtmlInputCheckBox()
        Me.RptAddSurgery_chkAllSurgery = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "RptAddSurgery_chkAllSurgery"
        ' The style attribute only aligns the checkbox vertically; its checked state is what posts
        ' back.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Free-text checkbox. Its title attribute becomes the browser tooltip, and the empty style
    ''' attribute is still rendered, as style="".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkFreeText() As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox = New Global.System.Web.UI.HtmlControls.HtmlInputCheckBox()
        Me.chkFreeText = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "chkFreeText"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Surgery Free Text Entry")
        Return __ctrl
    End Function

    ''' <summary>
    ''' The text area sets Rows to 3, but the inline height of 25px governs the displayed height,
    ''' and resize: none stops the user from enlarging it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtSurgeryText() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTextArea = New Global.System.Web.UI.HtmlControls.HtmlTextArea()
        Me.txtSurgeryText = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "txtSurgeryText"
        __ctrl.Cols = 20
        __ctrl.Rows = 3
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 80%;" & vbCrLf & "                                        resize: none; height: 25px;")
        ' The 2000-character limit is only a rendered attribute for the browser to apply; this
        ' builder does no length check on the server.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "2000")
        ' Browsers leave disabled fields out of the form post, so while this stays disabled the
        ' server receives no posted text for it. It must be enabled in the browser before submit
        ' for typed text to arrive.
        __ctrl.Disabled = True
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTxtAnaesthesiaType() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.TxtAnaesthesiaType = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtAnaesthesiaType"
        ' Assigning an empty Value renders an explicit empty value attribute at build time; on
        ' postback, the posted data loaded afterwards replaces it.
        __ctrl.Value = ""
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 80%;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' A hidden input rendered alongside the anaesthesia-type text box. It carries no value until
    ''' page code or a postback supplies one.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnAnasthTypecode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnAnasthTypecode = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnAnasthTypecode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTxtAnaesthesiologist() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.TxtAnaesthesiologist = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "TxtAnaesthesiologist"
        ' As with the anaesthesia-type box, the value starts empty on every build, and any posted
        ' text is loaded after this.
        __ctrl.Value = ""
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 80%;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnanasthCode() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnanasthCode = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnanasthCode"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The pre-operative text area renders its class list and data-templtype attribute as given,
    ''' for client script to read; data- attributes play no part in server processing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPreOperative() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTextArea = New Global.System.Web.UI.HtmlControls.HtmlTextArea()
        Me.txtPreOperative = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "txtPreOperative"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "resize: vertical; height: 160px;" & vbCrLf & "                                        width: 90%;")
        ' The 3990-character limit is again enforced only by the browser, through the rendered
        ' attribute.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "3990")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Dictionary EnableTemplate EMRTemplate")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("data-templtype", "PREOPINSTRUCT")
        Return __ctrl
    End Function

    ''' <summary>
    ''' ApplyStyleSheetSkin runs before the ID and other properties are set, so those later
    ''' assignments override anything a theme skin supplies. Moving the call after them would let
    ''' the skin overwrite them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControloptYesHead() As Global.System.Web.UI.WebControls.RadioButton
        Dim __ctrl As Global.System.Web.UI.WebControls.RadioButton = New Global.System.Web.UI.WebControls.RadioButton()
        Me.optYesHead = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "optYesHead"
        ' Both radio buttons use the group name ReqHead, so the browser lets only one of them be
        ' selected. Giving either one a different group name breaks that exclusivity.
        __ctrl.GroupName = "ReqHead"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "rdoClass")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControloptNoHead() As Global.System.Web.UI.WebControls.RadioButton
        Dim __ctrl As Global.System.Web.UI.WebControls.RadioButton = New Global.System.Web.UI.WebControls.RadioButton()
        Me.optNoHead = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "optNoHead"
        __ctrl.GroupName = "ReqHead"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "rdoClass")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtMedicineNameHead() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlTextArea = New Global.System.Web.UI.HtmlControls.HtmlTextArea()
        Me.txtMedicineNameHead = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.Rows = 3
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory tdMedicineHead")
        ' The value returned by the keypress handler decides whether the browser keeps each typed
        ' key. Pasted text does not pass through keypress, so it is not filtered this way.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
        __ctrl.ID = "txtMedicineNameHead"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%; resize: none; height: 25px;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "500")
        ' The empty placeholder attribute is still rendered, so no hint text appears in the box.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("placeholder", "")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtNoofdaysHead() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        Me.txtNoofdaysHead = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        ' MaxLength 2 renders maxlength="2": for example, "14" fits, but typing "140" stops at
        ' "14".
        __ctrl.MaxLength = 2
        __ctrl.ID = "txtNoofdaysHead"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 10%; margin-imgSurgeryAddleft: 5px;")
        ' As with the medicine-name box, keypress filtering covers typed keys only and is applied
        ' in the browser.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Template child: unlike the page-level inputs, it is not stored in a page field, because a
    ''' fresh copy is built into each container passed to the builder. Every copy carries the same
    ''' ID, so server code must reach it with FindControl on its container rather than through a
    ''' field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidSurgeryTypeCode"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same as the previous template child: unstored, and located by its ID within each container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidSurgeryCode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidSurgeryDuration"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Another unstored hidden input; a fresh one is made on each call, so containers never share
    ''' an instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidCptCode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidAliasName"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The add button is hidden with display:none, so it is not visible until script changes that
    ''' style. Its relative ImageUrl resolves against the page through TemplateControl.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As Global.System.Web.UI.WebControls.ImageButton
        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton = New Global.System.Web.UI.WebControls.ImageButton()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ImageUrl = "../Img/OK.png"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 5px; margin-left: 9px;" & vbCrLf & "                                margin-top: 0px; display: none;")
        ' CommandName travels with the Command event that the button bubbles up to its parents. A
        ' handler choosing its action by this string stops matching if the name changes.
        __ctrl.CommandName = "AddRow"
        ' TabIndex is a Short, so the integer 8 is converted explicitly; it sets the button's
        ' position in keyboard tab order.
        __ctrl.TabIndex = CType(8, Short)
        __ctrl.CssClass = "NewButton"
        __ctrl.ID = "imgAdd"
        __ctrl.ToolTip = "Add Item"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the container it is given: five hidden inputs, then the add button, each preceded by a
    ''' whitespace literal, and finally a closing block of static markup. Each call builds new
    ''' controls, so every container gets its own set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As System.Web.UI.Control)
        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl3 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl4 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl5 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl6 As Global.System.Web.UI.WebControls.ImageButton
        ' Adding through IParserAccessor keeps the children in exactly this order within the
        ' container, and that is the order in which they render.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        __ctrl1 = Me.__BuildControl__control19()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        __ctrl2 = Me.__BuildControl__control20()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        __ctrl3 = Me.__BuildControl__control21()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        __ctrl4 = Me.__BuildControl__control22()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        __ctrl5 = Me.__BuildControl__control23()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        __ctrl6 = Me.__BuildControl__control24()
        __parser.AddParsedSubObject(__ctrl6)
        ' The closing static markup is read from the page's string resource rather than an inline
        ' string. The arguments locate it within that resource, so they must match it exactly.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68431, 2342, True))
    End Sub

    ''' <summary>
    ''' A DataBoundLiteralControl with six static strings and five bound slots renders static 0,
    ''' bound 0, static 1, bound 1, up to bound 4, then static 5. The static pieces close and open
    ''' table cells around each value, and the last one leaves a cell open for the controls that
    ''' follow.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As Global.System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl = New Global.System.Web.UI.DataBoundLiteralControl(6, 5)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                            <tr class=""TableSurgeryHovertr"">" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        ' This cell allows word breaking, so a long surgery name wraps within the column instead
        ' of widening the table.
        __ctrl.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""white-space: normal; word-break: break-word;"">" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(3, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(4, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(5, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        ' The bound slots stay empty until DataBinding fires, so the row shows blank cells unless
        ' DataBind runs on its container.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control26
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the five bound slots from the current row's data item, reading each column by name. A
    ''' column missing from the data source raises an error at bind time.
    ''' </summary>
    Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' The cast requires the binding container to be a RepeaterItem; used inside any other
        ' container, it throws InvalidCastException.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is zero-based, so adding 1 numbers rows from one: the first item shows "1". A
        ' number holds no markup, so it is not HTML-encoded.
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        ' HtmlEncode makes data text display literally: a value containing "<b>" shows those
        ' characters rather than becoming markup.
        target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("SurgeryType"), System.Globalization.CultureInfo.CurrentCulture)))
        ' IIf evaluates both of its arguments, so SurgeryFreeText is read for every row even when
        ' SurgeryName is present. A null name becomes "" through ToString, which selects the free
        ' text. For example, name "" with free text "Excision of cyst" shows the free text, while
        ' name "Appendectomy" shows the name.
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(IIf(Container.DataItem("SurgeryName").ToString() = "", Container.DataItem("SurgeryFreeText").ToString(), Container.DataItem("SurgeryName").ToString()), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("SurgeryCptCode"), System.Globalization.CultureInfo.CurrentCulture)))
        ' Conversion uses the current culture, so a numeric duration is formatted by the request
        ' thread's culture; for instance, 1.5 can render as "1,5".
        target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("SurgeryDuration"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' chkPrimary is not stored in a field; like the other template children, it exists once per
    ''' container and is reached by ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox = New Global.System.Web.UI.HtmlControls.HtmlInputCheckBox()
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "chkPrimary"
        Return __ctrl
    End Function

    ''' <summary>
    ''' A second bound literal with four static pieces and three bound slots, alternating as before.
    ''' Pieces 0 and 2 open cells that wrap long text, and the last piece adds a small div titled
    ''' Other Details showing OD.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As Global.System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl = New Global.System.Web.UI.DataBoundLiteralControl(4, 3)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""white-space: normal; word-break: break-word;"">" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""white-space: normal; word-break: break-word;"">" & vbCrLf & "                                    ")
        __ctrl.SetStaticString(3, vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    <div title=""Other Details"" class=""NewButton divOtherSurgery"" style=""width: 20px;"">" & vbCrLf & "                                        OD</div>" & vbCrLf & "                                    ")
        ' The bound slots are filled only when the DataBinding event fires this handler; until
        ' then they render empty between the static pieces.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control28
        Return __ctrl
    End Function

End Class
End Namespace
