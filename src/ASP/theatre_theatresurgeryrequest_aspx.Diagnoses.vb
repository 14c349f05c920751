Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class theatre_theatresurgeryrequest_aspx
        Inherits Global.Theatre_TheatreSurgeryRequest

        ''' <summary>
        ''' Builds the hidden input hidDiagnosisCode, which sits right after the diagnosis text
        ''' input in divDiagnosis. No DataBinding handler is attached, so it renders empty unless a
        ''' posted value or server code fills it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control156() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidDiagnosisCode"
            Return hidden
        End Function

        ''' <summary>
        ''' Builds the hidden input hidMainDiagVersion, which is placed right after hidDiagnosisCode
        ''' in divDiagnosis. Like that field, it has no binding and holds only what is posted back
        ''' or set from code.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control157() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidMainDiagVersion"
            Return hidden
        End Function

        ''' <summary>
        ''' Builds the Add button that follows the two hidden fields. Its CommandName lets one
        ''' handler tell it apart from the delete buttons in the diagnosis rows.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control158() As Button
            Dim button As New Button()
            ' The stylesheet skin is applied before ID, CssClass and Text are assigned, so these
            ' explicit values win over any value the theme's skin sets for the same property.
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnAddDiagnosis"
            button.CssClass = "btnDiagAdd NewButton"
            button.Text = "Add"
            ' A Button with a CommandName raises Command on click and bubbles it to its
            ' containers. A Repeater above it would see this as ItemCommand with CommandName
            ' "AddDiagnosis".
            button.CommandName = "AddDiagnosis"
            Return button
        End Function

        ''' <summary>
        ''' Header template of RptDiagnosis. Each time the repeater creates its header, it passes
        ''' the new container here and receives one block of static markup. The footer closes tbody
        ''' and table, so this header markup has to open them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control160(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The markup comes from the page's resource string as a slice given by offset and
            ' length. Changing those two numbers changes which text is emitted.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(78085, 2229, True))
        End Sub

        ''' <summary>
        ''' Builds the literal that starts each diagnosis row. It opens the tr and the first cell,
        ''' writes the row number, opens a second cell with a div, and writes the diagnosis name
        ''' inside it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control162() As DataBoundLiteralControl
            ' Three static strings and two bound strings render interleaved as static0, bound0,
            ' static1, bound1, static2. The bound slots are filled by __DataBind__control162.
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                                <tr class=""body"">" & vbCrLf & "                                                                    <td>" & vbCrLf & "                                                                        ")
            literal.SetStaticString(1, vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                    <td>" & vbCrLf & "                                                                        <div>" & vbCrLf & "                                                                            ")
            literal.SetStaticString(2, vbCrLf & "                                                                        </div>" & vbCrLf & "                                                                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control162
            Return literal
        End Function

        ''' <summary>
        ''' Runs when RptDiagnosis binds an item. The CType requires the literal's BindingContainer
        ''' to be a RepeaterItem; outside a repeater item template it throws InvalidCastException.
        ''' </summary>
        Public Sub __DataBind__control162(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            ' ItemIndex is zero-based, so the first item shows "1" and the item with index 2 shows
            ' "3". hidItemSlno and the delete button's CommandArgument use the same formula.
            literal.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
            ' DataItem("DiagnosisName") is late-bound against the bound item's default indexer.
            ' Convert.ToString turns Nothing or DBNull into an empty string, and HtmlEncode makes
            ' the name safe to emit as text.
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("DiagnosisName"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds hiDiagName, which follows the name div in the row. It receives the same
        ''' DiagnosisName value as the visible text, but without HtmlEncode, so the value is the raw
        ''' column text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control163() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hiDiagName"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control163
            Return hidden
        End Function

        Public Sub __DataBinding__control163(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(container.DataItem("DiagnosisName"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the literal for the code cell. Static0 closes the name cell and opens the next
        ''' one, bound0 is the encoded DiagnosisCode, and static1 is only whitespace before the
        ''' hidden fields that follow.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control164() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                    <td>" & vbCrLf & "                                                                        ")
            literal.SetStaticString(1, vbCrLf & "                                                                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control164
            Return literal
        End Function

        Public Sub __DataBind__control164(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            ' The visible code is HTML-encoded, while hidDiagCode in the same cell receives the
            ' unencoded value.
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("DiagnosisCode"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds hidDiagCode, which holds the row's DiagnosisCode next to the visible code text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control165() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidDiagCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control165
            Return hidden
        End Function

        Public Sub __DataBinding__control165(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            ' A null or DBNull DiagnosisCode becomes an empty string through Convert.ToString
            ' rather than throwing.
            hidden.Value = Convert.ToString(container.DataItem("DiagnosisCode"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds hidDiagVersion. It is the only place in the row that carries DiagnosisVersion,
        ''' since that column is never rendered as visible text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control166() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidDiagVersion"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control166
            Return hidden
        End Function

        Public Sub __DataBinding__control166(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            ' DiagnosisVersion is converted with the current culture. A numeric version could
            ' therefore format differently under another culture.
            hidden.Value = Convert.ToString(container.DataItem("DiagnosisVersion"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the first level option. Its value is "1" and its text is Principal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control169() As ListItem
            Dim item As New ListItem()
            item.Value = "1"
            item.Text = "Principal"
            Return item
        End Function

        ''' <summary>
        ''' Builds the second level option. Its value is "2" and its text is Secondary.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control170() As ListItem
            Dim item As New ListItem()
            item.Value = "2"
            ' Because this item is marked Selected, every newly built row starts at Secondary
            ' until a posted value or code changes the selection.
            item.Selected = True
            item.Text = "Secondary"
            Return item
        End Function

        ''' <summary>
        ''' Items are added in this order, so Principal is index 0 and Secondary is index 1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control168(ByVal __ctrl As ListItemCollection)
            Dim principalItem As ListItem = __BuildControl__control169()
            __ctrl.Add(principalItem)
            Dim secondaryItem As ListItem = __BuildControl__control170()
            __ctrl.Add(secondaryItem)
        End Sub

        ''' <summary>
        ''' Builds cmbDiagLevel for each diagnosis row. The skin is applied first, then the ID, the
        ''' client onchange hook and the two options.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control167() As DropDownList
            Dim dropDown As New DropDownList()
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "cmbDiagLevel"
            ' On every change in the browser, the client function CheckPrinciapl runs with the
            ' select element as its argument. The name must match the page script exactly as
            ' written.
            CType(dropDown, IAttributeAccessor).SetAttribute("onchange", "CheckPrinciapl(this);")
            __BuildControl__control168(dropDown.Items)
            Return dropDown
        End Function

        ''' <summary>
        ''' Builds the Provisional option for the diagnosis type list, with value "1".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control173() As ListItem
            Dim item As New ListItem()
            item.Value = "1"
            item.Text = "Provisional"
            Return item
        End Function

        ''' <summary>
        ''' Builds the Final option with value "2". Neither type option is marked Selected, so the
        ''' list shows the first one, Provisional, by default.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control174() As ListItem
            Dim item As New ListItem()
            item.Value = "2"
            item.Text = "Final"
            Return item
        End Function

        ''' <summary>
        ''' Fills the type list so that Provisional is index 0 and Final is index 1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control172(ByVal __ctrl As ListItemCollection)
            Dim provisionalItem As ListItem = __BuildControl__control173()
            __ctrl.Add(provisionalItem)
            Dim finalItem As ListItem = __BuildControl__control174()
            __ctrl.Add(finalItem)
        End Sub

        ''' <summary>
        ''' Builds cmbDiagType, one per row. Unlike cmbDiagLevel, it has no client onchange hook.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control171() As DropDownList
            Dim dropDown As New DropDownList()
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "cmbDiagType"
            __BuildControl__control172(dropDown.Items)
            Return dropDown
        End Function

        ''' <summary>
        ''' Builds hidItemSlno, which holds the row's 1-based serial number.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control175() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidItemSlno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control175
            Return hidden
        End Function

        Public Sub __DataBinding__control175(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            ' Gives the same number as the visible row counter and the delete button's
            ' CommandArgument, so all three name the same row. For example, ItemIndex 0 yields
            ' "1".
            hidden.Value = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds hidDiagRemoved, which holds the row's Removed column value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control176() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidDiagRemoved"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control176
            Return hidden
        End Function

        Public Sub __DataBinding__control176(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            ' A missing or DBNull Removed value becomes an empty string, so code that reads this
            ' field must handle "" as well as the bound values.
            hidden.Value = Convert.ToString(container.DataItem("Removed"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the per-row delete ImageButton. The skin is applied first so that the URL, style,
        ''' command, CSS class, ID and tooltip set afterward take precedence.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control177() As ImageButton
            Dim imageButton As New ImageButton()
            imageButton.TemplateControl = Me
            imageButton.ApplyStyleSheetSkin(Me)
            ' The path is relative to the page's folder, so moving the page changes which image is
            ' requested.
            imageButton.ImageUrl = "../Img/Clear.png"
            CType(imageButton, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                                                            margin-top: 0px;")
            ' On click, the Command event bubbles to the repeater's ItemCommand with CommandName
            ' "DeleteDiagnosis". The row is identified by CommandArgument.
            imageButton.CommandName = "DeleteDiagnosis"
            imageButton.CssClass = "NewButton"
            imageButton.ID = "imgDiagDelete"
            imageButton.ToolTip = "Delete Item"
            AddHandler imageButton.DataBinding, AddressOf __DataBinding__control177
            Return imageButton
        End Function

        Public Sub __DataBinding__control177(ByVal sender As Object, ByVal e As EventArgs)
            Dim imageButton As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(imageButton.BindingContainer, RepeaterItem)
            ' The argument is the 1-based row number. The fourth item, with ItemIndex 3, sends
            ' "4", which matches that row's hidItemSlno.
            imageButton.CommandArgument = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item template of RptDiagnosis, run once per data item. The order of AddParsedSubObject
        ''' calls is the render order, and the literals between controls carry the closing and
        ''' opening td tags. Moving a control without its neighbouring literal breaks the row's cell
        ''' structure.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control161(ByVal __ctrl As Control)
            Dim rowStartLiteral As DataBoundLiteralControl = __BuildControl__control162()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowStartLiteral)
            Dim diagNameHidden As HtmlInputHidden = __BuildControl__control163()
            parser.AddParsedSubObject(diagNameHidden)
            Dim diagCodeLiteral As DataBoundLiteralControl = __BuildControl__control164()
            parser.AddParsedSubObject(diagCodeLiteral)
            Dim diagCodeHidden As HtmlInputHidden = __BuildControl__control165()
            parser.AddParsedSubObject(diagCodeHidden)
            ' These plain LiteralControls emit only line breaks and indentation. Removing them
            ' changes the whitespace but not the structure.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            Dim diagVersionHidden As HtmlInputHidden = __BuildControl__control166()
            parser.AddParsedSubObject(diagVersionHidden)
            ' Closes the code cell and opens the level cell, so cmbDiagLevel lands in its own
            ' column.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                    <td>" & vbCrLf & "                                                                        "))
            Dim diagLevelList As DropDownList = __BuildControl__control167()
            parser.AddParsedSubObject(diagLevelList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                    <td>" & vbCrLf & "                                                                        "))
            Dim diagTypeList As DropDownList = __BuildControl__control171()
            parser.AddParsedSubObject(diagTypeList)
            ' Opens a centered cell that holds the serial number, the removed flag and the delete
            ' button together.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                    <td align=""center"">" & vbCrLf & "                                                                        "))
            Dim itemSlnoHidden As HtmlInputHidden = __BuildControl__control175()
            parser.AddParsedSubObject(itemSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            Dim diagRemovedHidden As HtmlInputHidden = __BuildControl__control176()
            parser.AddParsedSubObject(diagRemovedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            Dim deleteButton As ImageButton = __BuildControl__control177()
            parser.AddParsedSubObject(deleteButton)
            ' Closes the last cell and the tr. Each repeater item therefore renders exactly one
            ' table row.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                </tr>" & vbCrLf & "                                                            "))
        End Sub

        ''' <summary>
        ''' Footer template. It closes the tbody and table that the header markup opens.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control178(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </tbody> </table>" & vbCrLf & "                                                            "))
        End Sub

        ''' <summary>
        ''' Builds RptDiagnosis. Each template is a CompiledTemplateBuilder around a build method,
        ''' so header, item and footer controls are created fresh each time the repeater
        ''' instantiates them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control159() As Repeater
            Dim repeater As New Repeater()
            ' The header, item and footer markup together form one table. The header must open it,
            ' each item adds one row, and the footer closes it.
            repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control160))
            repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control161))
            repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control178))
            repeater.ID = "RptDiagnosis"
            Return repeater
        End Function

        ''' <summary>
        ''' Builds DivTemp. It is absolutely positioned, 40% wide, and hidden with display none, so
        ''' it stays invisible until something changes its style.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control179() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            div.ID = "DivTemp"
            CType(div, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            CType(div, IAttributeAccessor).SetAttribute("style", "position: absolute;" & vbCrLf & "                                                                            width: 40%; display: none;")
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            ' Its content is a single resource-backed block of static markup.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80314, 286, True))
            Return div
        End Function

        ''' <summary>
        ''' Builds the text that goes inside txtOtherDiagnosis. Only static slot 1 is set, to a
        ''' single space, so the rendered content is the encoded OtherDiagnosis value followed by
        ''' one space.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control181() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(1, " ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control181
            Return literal
        End Function

        ''' <summary>
        ''' The CType requires the text area's binding container to be a RepeaterItem. This text
        ''' area sits in divDiagnosis and not in RptDiagnosis, so the container is whichever
        ''' repeater item holds divDiagnosis.
        ''' </summary>
        Public Sub __DataBind__control181(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            ' OtherDiagnosis is HTML-encoded because it becomes text inside the textarea element.
            ' A DBNull value leaves only the trailing space.
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("OtherDiagnosis"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Builds txtOtherDiagnosis, which is vertically resizable, 30px tall and nearly full
        ''' width. Its initial text comes from the bound literal added as its only child.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control180() As HtmlTextArea
            Dim textArea As New HtmlTextArea()
            textArea.ID = "txtOtherDiagnosis"
            CType(textArea, IAttributeAccessor).SetAttribute("style", "resize: vertical; height: 30px;" & vbCrLf & "                                                                            width: 98%;")
            ' The 1990-character limit is only a browser maxlength attribute. Nothing in this code
            ' checks the length of the posted value.
            CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "1990")
            Dim literal As DataBoundLiteralControl = __BuildControl__control181()
            Dim parser As IParserAccessor = CType(textArea, IParserAccessor)
            parser.AddParsedSubObject(literal)
            Return textArea
        End Function

        ''' <summary>
        ''' Builds divDiagnosis by appending, in render order: static markup, two buttons, markup,
        ''' the diagnosis input with its two hidden fields, the Add button, the RptDiagnosis table,
        ''' DivTemp, and the other-diagnosis text area. The resource slices and literals between
        ''' them carry the enclosing table markup, so the sequence cannot be reordered safely.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control152() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder divDiagShow")
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; color: Black; padding: 10px;" & vbCrLf & "                                                    box-sizing: border-box;")
            div.ID = "divDiagnosis"
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80600, 337, True))
            ' The two buttons come from __BuildControl__control153 and __BuildControl__control154
            ' and are separated only by whitespace.
            Dim firstButton As Button = __BuildControl__control153()
            parser.AddParsedSubObject(firstButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            Dim secondButton As Button = __BuildControl__control154()
            parser.AddParsedSubObject(secondButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80937, 718, True))
            ' The text input from __BuildControl__control155 is followed in the same cell by
            ' hidDiagnosisCode and hidMainDiagVersion.
            Dim diagnosisInput As HtmlInputText = __BuildControl__control155()
            parser.AddParsedSubObject(diagnosisInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            Dim diagnosisCodeHidden As HtmlInputHidden = __BuildControl__control156()
            parser.AddParsedSubObject(diagnosisCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            Dim mainDiagVersionHidden As HtmlInputHidden = __BuildControl__control157()
            parser.AddParsedSubObject(mainDiagVersionHidden)
            ' Closes the input cell and opens the cell for the Add button. This literal must stay
            ' between the version field and the button.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td>" & vbCrLf & "                                                                    "))
            Dim addDiagnosisButton As Button = __BuildControl__control158()
            parser.AddParsedSubObject(addDiagnosisButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81655, 262, True))
            ' RptDiagnosis sits between two resource slices, which supply the markup around the
            ' table that its own templates produce.
            Dim diagnosisRepeater As Repeater = __BuildControl__control159()
            parser.AddParsedSubObject(diagnosisRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81917, 1008, True))
            Dim tempDiv As HtmlGenericControl = __BuildControl__control179()
            parser.AddParsedSubObject(tempDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            Dim otherDiagnosisText As HtmlTextArea = __BuildControl__control180()
            parser.AddParsedSubObject(otherDiagnosisText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(82925, 390, True))
            Return div
        End Function

        ''' <summary>
        ''' Builds chkSurgAssReq. It is bound through the repeater item that contains it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control183() As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "chkSurgAssReq"
            AddHandler checkBox.DataBinding, AddressOf __DataBinding__control183
            Return checkBox
        End Function

        Public Sub __DataBinding__control183(ByVal sender As Object, ByVal e As EventArgs)
            Dim checkBox As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            Dim container As RepeaterItem = CType(checkBox.BindingContainer, RepeaterItem)
            ' CBool converts the SurgicalAssistant column value. The column must hold something
            ' convertible to Boolean, because CBool throws on DBNull or text such as "yes".
            checkBox.Checked = CBool(container.DataItem("SurgicalAssistant"))
        End Sub

        ''' <summary>
        ''' Builds the label for the surgical-assistant checkbox. Static0 opens the label's for
        ''' attribute, bound0 supplies the target id, and static1 closes the label, ends the cell
        ''' and row, and opens a new row and cell for what follows.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control184() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, "<label" & vbCrLf & "                                                                        for='")
            literal.SetStaticString(1, "'>" & vbCrLf & "                                                                        Surgical Assistant Required</label>" & vbCrLf & "                                                                </td>" & vbCrLf & "                                                            </tr>" & vbCrLf & "                                                            <tr>" & vbCrLf & "                                                                <td>" & vbCrLf & "                                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control184
            Return literal
        End Function

        Public Sub __DataBind__control184(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            ' The target id is built from a fixed prefix plus ItemIndex; item 2 gives
            ' "RptAddSurgery_chkSurgAssReq_2". It is not read from the checkbox's ClientID, so
            ' renaming the outer repeater or the checkbox breaks the label link.
            literal.SetDataBoundString(0, Convert.ToString("RptAddSurgery_chkSurgAssReq_" & container.ItemIndex, CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds chkIsolationRoom, bound like chkSurgAssReq.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control185() As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "chkIsolationRoom"
            AddHandler checkBox.DataBinding, AddressOf __DataBinding__control185
            Return checkBox
        End Function

        Public Sub __DataBinding__control185(ByVal sender As Object, ByVal e As EventArgs)
            Dim checkBox As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            Dim container As RepeaterItem = CType(checkBox.BindingContainer, RepeaterItem)
            ' The IsolationRoom column must convert to Boolean through CBool, for the same reason
            ' as SurgicalAssistant.
            checkBox.Checked = CBool(container.DataItem("IsolationRoom"))
        End Sub

        ''' <summary>
        ''' Builds the Isolation Room label literal. As with the surgical-assistant label, static1
        ''' closes the label, cell and row and opens the next row. The for value is filled by
        ''' __DataBind__control186 when the item binds.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control186() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.SetStaticString(0, "<label" & vbCrLf & "                                                                        for='")
            literal.SetStaticString(1, "'>" & vbCrLf & "                                                                        Isolation Room</label>" & vbCrLf & "                                                                </td>" & vbCrLf & "                                                            </tr>" & vbCrLf & "                                                            <tr>" & vbCrLf & "                                                                <td>" & vbCrLf & "                                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control186
            Return literal
        End Function

    End Class
End Namespace
