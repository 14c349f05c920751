Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class theatre_theatresurgeryrequest_aspx
        Inherits Global.Theatre_TheatreSurgeryRequest

        ''' <summary>
        ''' Sets the label's "for" attribute when its repeater item binds. The value is the fixed
        ''' prefix "RptAddSurgery_chkSurgical_" followed by the item's ItemIndex, so the item at
        ''' index 2 gets "RptAddSurgery_chkSurgical_2". The label points at its checkbox only while
        ''' that checkbox's client id follows the same prefix-plus-index pattern. Renaming the
        ''' repeater or the checkbox means changing this string as well.
        ''' </summary>
        Public Sub __DataBinding__control50(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlGenericControl = CType(sender, HtmlGenericControl)
            ' BindingContainer must be a RepeaterItem. If this control were placed outside a
            ' repeater item template, the CType would throw an InvalidCastException during
            ' binding.
            container = CType(target.BindingContainer, RepeaterItem)
            DirectCast(target, IAttributeAccessor).SetAttribute("for", Convert.ToString("RptAddSurgery_chkSurgical_" & CStr(container.ItemIndex), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the OBS/GYN checkbox with a fixed server ID. Its checked state is filled in
        ''' later, when the repeater item's DataBinding event raises the handler wired here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputCheckBox
            Dim result As HtmlInputCheckBox
            Dim built As New HtmlInputCheckBox()
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "checkbox")
            built.ID = "chkObsGyn"
            DirectCast(built, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
            AddHandler built.DataBinding, AddressOf __DataBinding__control51
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Copies the "Obs" column of the bound row into Checked. DataItem is indexed by column
        ''' name through late binding, so the data source must expose an "Obs" field. The value must
        ''' convert with CBool: a DBNull there makes CBool throw an InvalidCastException, and 0 or
        ''' "False" leaves the box unchecked.
        ''' </summary>
        Public Sub __DataBinding__control51(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Checked = CBool(container.DataItem("Obs"))
        End Sub

        ''' <summary>
        ''' Builds the label that sits next to the OBS/GYN checkbox. Its text is a literal child;
        ''' only its "for" attribute depends on the data item.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim built As New HtmlGenericControl("label")
            built.ID = "lblObsGyn"
            Dim parser As IParserAccessor = built
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        OBS/GYN"))
            AddHandler built.DataBinding, AddressOf __DataBinding__control52
            result = built
            Return result
        End Function

        Public Sub __DataBinding__control52(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlGenericControl = CType(sender, HtmlGenericControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Uses the same prefix-plus-ItemIndex scheme as the surgical label, here ending in
            ' "_chkObsGyn_". Item 0 gets "RptAddSurgery_chkObsGyn_0".
            DirectCast(target, IAttributeAccessor).SetAttribute("for", Convert.ToString("RptAddSurgery_chkObsGyn_" & CStr(container.ItemIndex), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the "Others" checkbox. Unlike the other checkboxes, it calls the client function
        ''' ShowHideDetails with its own rendered id on each click.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As HtmlInputCheckBox
            Dim result As HtmlInputCheckBox
            Dim built As New HtmlInputCheckBox()
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "checkbox")
            built.ID = "chkOthers"
            DirectCast(built, IAttributeAccessor).SetAttribute("style", "vertical-align: middle;")
            ' The browser passes this.id, the checkbox's rendered client id and not the server ID
            ' "chkOthers". Any script that reads that id depends on the repeater's client id
            ' format.
            DirectCast(built, IAttributeAccessor).SetAttribute("onclick", "ShowHideDetails(this.id);")
            AddHandler built.DataBinding, AddressOf __DataBinding__control53
            result = built
            Return result
        End Function

        Public Sub __DataBinding__control53(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Reads the "AdmsnOthers" column. As with "Obs", a DBNull value makes CBool throw.
            target.Checked = CBool(container.DataItem("AdmsnOthers"))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim built As New HtmlGenericControl("label")
            built.ID = "lblOthers"
            Dim parser As IParserAccessor = built
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        Others"))
            AddHandler built.DataBinding, AddressOf __DataBinding__control54
            result = built
            Return result
        End Function

        Public Sub __DataBinding__control54(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlGenericControl = CType(sender, HtmlGenericControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The "for" value follows the pattern "RptAddSurgery_chkOthers_" plus ItemIndex, for
            ' example "RptAddSurgery_chkOthers_1" for the second item.
            DirectCast(target, IAttributeAccessor).SetAttribute("for", Convert.ToString("RptAddSurgery_chkOthers_" & CStr(container.ItemIndex), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the free-text box for the "Others" details. MaxLength limits input in the browser
        ''' to 150 characters, but it is not enforced on the server side.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As HtmlInputText
            Dim result As HtmlInputText
            Dim built As New HtmlInputText()
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "text")
            built.ID = "txtOtherDet"
            built.MaxLength = 150
            AddHandler built.DataBinding, AddressOf __DataBinding__control56
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Fills the text box from "AdmsnOthersDetails" and turns a DBNull into an empty string.
        ''' IIf is a function, so it evaluates both branches and reads the column twice. Both reads
        ''' are harmless here. Any non-null value is converted with the current culture, so a text
        ''' value "left knee" is copied unchanged.
        ''' </summary>
        Public Sub __DataBinding__control56(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(IIf(IsDBNull(container.DataItem("AdmsnOthersDetails")), "", container.DataItem("AdmsnOthersDetails")), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Wraps the "Details" caption and the details text box in a span. The inline style
        ''' display: none hides the span when the page first renders. It becomes visible only if
        ''' client script changes that style.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim built As New HtmlGenericControl("span")
            built.ID = "divAccOtherDet"
            DirectCast(built, IAttributeAccessor).SetAttribute("style", "display: none; margin-top: -7px;")
            Dim detailsText As HtmlInputText
            Dim parser As IParserAccessor = built
            ' The caption literal is added before the text box, so "Details" renders to the left
            ' of the input.
            parser.AddParsedSubObject(New LiteralControl("Details" & vbCrLf & "                                                                    "))
            detailsText = __BuildControl__control56()
            parser.AddParsedSubObject(detailsText)
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Assembles the admission-type panel as a bordered div. The order of the
        ''' AddParsedSubObject calls is the render order: a resource-based literal first, then four
        ''' checkbox-and-label pairs, then the details span. Literal table-cell markup sits between
        ''' the pairs, so each later pair gets its own 12% wide cell. The details span takes the
        ''' last, unsized cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim built As New HtmlGenericControl("div")
            DirectCast(built, IAttributeAccessor).SetAttribute("class", "LGBorder")
            ' The style string contains a line break and indentation copied from the markup.
            ' Browsers treat that whitespace as ordinary separators between CSS declarations.
            DirectCast(built, IAttributeAccessor).SetAttribute("style", "color: Black; padding: 10px; margin-bottom: 2px; min-height: 64px;" & vbCrLf & "                                                    width: 100%; box-sizing: border-box;")
            built.ID = "DivSurgeryAdmissionType"
            Dim firstCheckBox As HtmlInputCheckBox
            Dim firstLabel As HtmlGenericControl
            Dim secondCheckBox As HtmlInputCheckBox
            Dim secondLabel As HtmlGenericControl
            Dim obsGynCheckBox As HtmlInputCheckBox
            Dim obsGynLabel As HtmlGenericControl
            Dim othersCheckBox As HtmlInputCheckBox
            Dim othersLabel, otherDetailsSpan As HtmlGenericControl
            Dim parser As IParserAccessor = built
            ' Inserts a literal through CreateResourceBasedLiteralControl rather than a string
            ' constant. The markup it carries is stored with the page's resources, so this line
            ' cannot show it.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70773, 511, True))
            firstCheckBox = __BuildControl__control47()
            parser.AddParsedSubObject(firstCheckBox)
            firstLabel = __BuildControl__control48()
            parser.AddParsedSubObject(firstLabel)
            ' Closes the current cell and opens a 12% wide one, so the next checkbox and label
            ' render in a column of their own.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 12%;"">" & vbCrLf & "                                                                "))
            secondCheckBox = __BuildControl__control49()
            parser.AddParsedSubObject(secondCheckBox)
            secondLabel = __BuildControl__control50()
            parser.AddParsedSubObject(secondLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 12%;"">" & vbCrLf & "                                                                "))
            obsGynCheckBox = __BuildControl__control51()
            parser.AddParsedSubObject(obsGynCheckBox)
            obsGynLabel = __BuildControl__control52()
            parser.AddParsedSubObject(obsGynLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 12%;"">" & vbCrLf & "                                                                "))
            othersCheckBox = __BuildControl__control53()
            parser.AddParsedSubObject(othersCheckBox)
            othersLabel = __BuildControl__control54()
            parser.AddParsedSubObject(othersLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
            ' The details span goes into the final cell. It is added after the "Others" pair, so
            ' it appears to that pair's right once shown.
            otherDetailsSpan = __BuildControl__control55()
            parser.AddParsedSubObject(otherDetailsSpan)
            ' Closes the last cell, the row and the table. These closing tags must match the
            ' opening markup emitted earlier in the panel, or the HTML becomes unbalanced.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Builds a surgeon-name text box with no DataBinding handler. Its value comes only from
        ''' the browser or from server code, never from a bound row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As HtmlInputText
            Dim result As HtmlInputText
            Dim built As New HtmlInputText()
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "text")
            built.ID = "txtDSurName"
            DirectCast(built, IAttributeAccessor).SetAttribute("class", "txtSurClass")
            DirectCast(built, IAttributeAccessor).SetAttribute("style", "width: 95%;")
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Builds a hidden field for a doctor code. It has no binding, so its value is whatever the
        ''' client or server code sets before a postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim built As New HtmlInputHidden()
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "hidden")
            built.ID = "hidSurDocCode"
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Builds the "Add" button. ApplyStyleSheetSkin runs before the properties are set, so the
        ''' CssClass and Text assigned after it override any values from the page theme's skin.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As Button
            Dim result As Button
            Dim built As New Button()
            built.ApplyStyleSheetSkin(Me)
            built.ID = "btnaddSurgens"
            built.CssClass = "btnSurgenAdd NewButton"
            built.Text = "Add"
            ' A Command event handler recognises this button by the exact string "AddSurgens". The
            ' spelling must match wherever that string is compared.
            built.CommandName = "AddSurgens"
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Header template of the surgeon repeater. It opens the "Sursortable" list once, before
        ''' any item, and the footer template supplies the matching &lt;/ul&gt;.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control62(templateContainer As Control)
            Dim parser As IParserAccessor = templateContainer
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                <ul class=""Sursortable"" style=""margin-top: 1px; margin-bottom: 1px;"">" & vbCrLf & "                                                            "))
        End Sub

        ''' <summary>
        ''' Builds the bold label that shows the surgeon's name in each list item.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As Label
            Dim result As Label
            Dim built As New Label()
            ' TemplateControl is set to the page, so the control resolves relative paths and
            ' resources against this page even though it is created inside a template.
            built.TemplateControl = Me
            built.ApplyStyleSheetSkin(Me)
            built.ID = "lblSurgeonName"
            DirectCast(built, IAttributeAccessor).SetAttribute("Style", "font-weight: bold; margin-top: 6px;" & vbCrLf & "                                                                            display: inline-block; color: black;")
            AddHandler built.DataBinding, AddressOf __DataBinding__control64
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Shows the "DSurName" column. Convert.ToString turns DBNull into an empty string, so a
        ''' missing name renders as a blank label and does not throw.
        ''' </summary>
        Public Sub __DataBinding__control64(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("DSurName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim built As New HtmlInputHidden()
            built.TemplateControl = Me
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "hidden")
            built.ID = "hidSDocCode"
            AddHandler built.DataBinding, AddressOf __DataBinding__control65
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Stores the row's "DSurCode" in a hidden field. The code is posted back with the item
        ''' even though the user never sees it.
        ''' </summary>
        Public Sub __DataBinding__control65(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("DSurCode"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the order box. The inline style display: none keeps it hidden, and its value is
        ''' computed during binding rather than read from the data.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As HtmlInputText
            Dim result As HtmlInputText
            Dim built As New HtmlInputText()
            built.TemplateControl = Me
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "text")
            built.ID = "txtSurOrder"
            DirectCast(built, IAttributeAccessor).SetAttribute("style", "width: 100%; background-color: #F7F7F7;" & vbCrLf & "                                                                            text-align: right; display: none;")
            AddHandler built.DataBinding, AddressOf __DataBinding__control66
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Produces a 1-based position from the item's place in the bound list: ItemIndex 0 gives
        ''' "1", and ItemIndex 3 gives "4". The value reflects only the order of the rows at bind
        ''' time, so reordering the source changes these numbers on the next bind.
        ''' </summary>
        Public Sub __DataBinding__control66(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' The "None" item is added first, so with nothing else selected the drop-down shows it by
        ''' default.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As ListItem
            Dim result As ListItem
            Dim built As New ListItem()
            built.Text = "None"
            built.Value = "NONE"
            result = built
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As ListItem
            Dim result As ListItem
            Dim built As New ListItem()
            built.Text = "Chief Surgeon"
            ' The value is spelled "CHEIFSURG", and the code that reads the selected value must
            ' use that exact string.
            built.Value = "CHEIFSURG"
            result = built
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As ListItem
            Dim result As ListItem
            Dim built As New ListItem()
            built.Text = "Assistant Surgeon01"
            built.Value = "ASTSURG01"
            result = built
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As ListItem
            Dim result As ListItem
            Dim built As New ListItem()
            built.Text = "Assistant Surgeon02"
            built.Value = "ASTSURG02"
            result = built
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As ListItem
            Dim result As ListItem
            Dim built As New ListItem()
            built.Text = "Assistant Surgeon03"
            built.Value = "ASTSURG03"
            result = built
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As ListItem
            Dim result As ListItem
            Dim built As New ListItem()
            built.Text = "Guest Surgeon"
            built.Value = "GUSTSURG"
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Adds the six role items in a fixed order: None, chief, three assistants, guest. This
        ''' order is the display order and fixes each item's index.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(items As ListItemCollection)
            Dim noneItem As ListItem = __BuildControl__control69()
            items.Add(noneItem)
            Dim chiefItem As ListItem = __BuildControl__control70()
            items.Add(chiefItem)
            Dim assistant1Item As ListItem = __BuildControl__control71()
            items.Add(assistant1Item)
            Dim assistant2Item As ListItem = __BuildControl__control72()
            items.Add(assistant2Item)
            Dim assistant3Item As ListItem = __BuildControl__control73()
            items.Add(assistant3Item)
            Dim guestItem As ListItem = __BuildControl__control74()
            items.Add(guestItem)
        End Sub

        ''' <summary>
        ''' Builds the surgeon-type drop-down. ApplyStyleSheetSkin runs before the width and CSS
        ''' class are set, so those explicit values take precedence over the skin.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As DropDownList
            Dim result As DropDownList
            Dim built As New DropDownList()
            built.TemplateControl = Me
            built.ApplyStyleSheetSkin(Me)
            built.ID = "cmbSurDoctorType"
            built.Width = New Unit(100.0, UnitType.Percentage)
            built.CssClass = "drpclass"
            ' Each change of selection calls the client function GetValue with the select element
            ' itself.
            DirectCast(built, IAttributeAccessor).SetAttribute("onchange", "GetValue(this);")
            ' The items are added while the control is built, not during binding. Every repeater
            ' item therefore starts with the same six choices.
            __BuildControl__control68(built.Items)
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Builds a hidden field for the type code. No DataBinding handler is attached, so binding
        ''' never fills it and it starts empty in each new item.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim built As New HtmlInputHidden()
            built.TemplateControl = Me
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "hidden")
            built.ID = "hiSurTypeCode"
            result = built
            Return result
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim built As New HtmlInputHidden()
            built.TemplateControl = Me
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "hidden")
            built.ID = "hidSurItemSlno"
            AddHandler built.DataBinding, AddressOf __DataBinding__control76
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Copies the row's "ItemSlno" into a hidden field. The delete button receives the same
        ''' value, so the row can be identified from either control on postback.
        ''' </summary>
        Public Sub __DataBinding__control76(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim built As New HtmlInputHidden()
            built.TemplateControl = Me
            DirectCast(built, IAttributeAccessor).SetAttribute("type", "hidden")
            built.ID = "hidSurRemoved"
            AddHandler built.DataBinding, AddressOf __DataBinding__control77
            result = built
            Return result
        End Function

        ''' <summary>
        ''' Writes the "Removed" column as text. A DBNull becomes an empty string, and a Boolean
        ''' becomes "True" or "False" in the current culture's conversion.
        ''' </summary>
        Public Sub __DataBinding__control77(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("Removed"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the per-row delete image button. Its "DeleteItem" command bubbles up with the
        ''' row's serial number as the argument.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As ImageButton
            Dim result As ImageButton
            Dim built As New ImageButton()
            built.TemplateControl = Me
            built.ApplyStyleSheetSkin(Me)
            ' The image path is relative to the page, one folder up. Moving the page to another
            ' folder changes where the browser looks for the image.
            built.ImageUrl = "../Img/Clear.png"
            DirectCast(built, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                                                            margin-top: 0px;")
            built.CommandName = "DeleteItem"
            built.CssClass = "NewButton"
            built.ID = "ImgSDelete"
            built.ToolTip = "Delete Item"
            AddHandler built.DataBinding, AddressOf __DataBinding__control78
            result = built
            Return result
        End Function

        Public Sub __DataBinding__control78(sender As Object, e As EventArgs)
            Dim container As RepeaterItem
            Dim target As ImageButton = CType(sender, ImageButton)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The CommandArgument is set from "ItemSlno" during binding. A handler for
            ' "DeleteItem" therefore receives the serial number of the clicked row rather than its
            ' position in the list.
            target.CommandArgument = Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item template of the surgeon repeater, run once for every item the repeater creates.
        ''' Children are added in render order, with resource-based literals between them. The
        ''' trailing literal closes the item's div and li, so each item renders as one list entry
        ''' inside the header's ul.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(templateContainer As Control)
            Dim surgeonNameLabel As Label
            Dim docCodeHidden As HtmlInputHidden
            Dim orderText As HtmlInputText
            Dim doctorTypeList As DropDownList
            Dim typeCodeHidden, itemSlnoHidden, removedHidden As HtmlInputHidden
            Dim deleteButton As ImageButton
            Dim parser As IParserAccessor = templateContainer
            ' The first resource-based literal carries the markup that opens the item, including
            ' the li and div that the closing literal at the end of this method expects.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71284, 444, True))
            surgeonNameLabel = __BuildControl__control64()
            parser.AddParsedSubObject(surgeonNameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            docCodeHidden = __BuildControl__control65()
            parser.AddParsedSubObject(docCodeHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71728, 290, True))
            orderText = __BuildControl__control66()
            parser.AddParsedSubObject(orderText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72018, 291, True))
            ' The drop-down sits between two literals. The typeCodeHidden field follows it
            ' directly, separated only by whitespace.
            doctorTypeList = __BuildControl__control67()
            parser.AddParsedSubObject(doctorTypeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            typeCodeHidden = __BuildControl__control75()
            parser.AddParsedSubObject(typeCodeHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72309, 286, True))
            itemSlnoHidden = __BuildControl__control76()
            parser.AddParsedSubObject(itemSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            removedHidden = __BuildControl__control77()
            parser.AddParsedSubObject(removedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            ' The delete button is added last inside the item's div, so it renders after the
            ' hidden fields.
            deleteButton = __BuildControl__control78()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </div>" & vbCrLf & "                                                                </li>" & vbCrLf & "                                                            "))
        End Sub

        ''' <summary>
        ''' Footer template. It closes the list opened by the header template after the last item
        ''' has rendered.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control79(templateContainer As Control)
            Dim parser As IParserAccessor = templateContainer
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </ul>" & vbCrLf & "                                                            "))
        End Sub

        ''' <summary>
        ''' Builds the surgeon repeater from three template builders. Each delegate runs when the
        ''' repeater creates the matching part: the header and footer once each, and the item
        ''' template once for every item. Controls created inside items are bound by the repeater's
        ''' DataBinding handlers, and those handlers read the item through BindingContainer.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As Repeater
            Dim result As Repeater
            Dim built As New Repeater()
            built.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control62))
            built.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control63))
            built.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control79))
            built.ID = "RptSurgens"
            result = built
            Return result
        End Function
    End Class
End Namespace
