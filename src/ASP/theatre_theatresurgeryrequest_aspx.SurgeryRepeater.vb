' Builds part of the surgery request page's server control tree: the item and footer templates of
' the RptAddSurgery repeater, the hidden details popup inside each item, and row pieces that show
' a request number, surgery and doctor. Each builder function creates one control, sets its
' attributes and ID, and attaches children through IParserAccessor.AddParsedSubObject, so the
' order of those calls is the order of the rendered HTML. Data-bound pieces register DataBinding
' handlers that read named columns from the current RepeaterItem's DataItem. They therefore yield
' values only when the owning repeater is data bound. Static markup comes either from inline
' LiteralControls or from contiguous chunks of the page's string resource.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class theatre_theatresurgeryrequest_aspx
        Inherits Global.Theatre_TheatreSurgeryRequest

        ''' <summary>
        ''' Builds the literal that becomes the text content of the medicine textarea. It has one
        ''' static slot and one data-bound slot, and only the data-bound slot is ever filled, so it
        ''' renders just the encoded medicine text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control219() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(1, 1)
            AddHandler literal.DataBinding, AddressOf __DataBind__control219
            Return literal
        End Function

        ''' <summary>
        ''' Runs when the enclosing item is data bound. The value sits between the textarea tags,
        ''' which is why it is HTML-encoded. A DBNull in Prc_Medicines becomes an empty string, so
        ''' the textarea renders empty.
        ''' </summary>
        Public Sub __DataBind__control219(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(If(Not IsDBNull(container.DataItem("Prc_Medicines")), container.DataItem("Prc_Medicines"), ""), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Creates the medicine name textarea for one repeater item. Its content comes from the
        ''' child literal, not from a Value assignment.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control218() As HtmlTextArea
            Dim textArea As New HtmlTextArea()
            textArea.Rows = 3
            CType(textArea, IAttributeAccessor).SetAttribute("class", "input_txt5 Mandatory")
            ' ValidAlphabet and the maxlength attribute are checked only in the browser. Nothing
            ' here limits what the server receives on postback.
            CType(textArea, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            ' The RepeaterItem is a naming container, so each item's txtMedicineName gets its own
            ' prefixed client ID.
            textArea.ID = "txtMedicineName"
            CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 96%; resize: none; height: auto !important")
            CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "500")
            CType(textArea, IAttributeAccessor).SetAttribute("placeholder", "")
            Dim literal As DataBoundLiteralControl = __BuildControl__control219()
            Dim parser As IParserAccessor = textArea
            ' Adding the literal as a parsed child is what places the bound text between the
            ' textarea's opening and closing tags.
            parser.AddParsedSubObject(literal)
            Return textArea
        End Function

        ''' <summary>
        ''' Second cell of the medicine row, 38% wide, holding the medicine textarea between
        ''' whitespace literals that keep the markup layout.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control217() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 38%")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            parser.AddParsedSubObject(__BuildControl__control218())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            Return cell
        End Function

        ''' <summary>
        ''' Third cell: a fixed label with no data binding.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control220() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 15%")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                Stop medicine before surgery" & vbCrLf & "                                                            "))
            Return cell
        End Function

        ''' <summary>
        ''' Number-of-days input for one item. MaxLength 2 limits browser entry to two characters,
        ''' for example 99 at most, while NumbersOnly filters keystrokes on the client.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control222() As HtmlInputText
            Dim input As New HtmlInputText()
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_txt5 Mandatory")
            input.MaxLength = 2
            input.ID = "txtNoofdays"
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 10%; margin-left: -3px;")
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            AddHandler input.DataBinding, AddressOf __DataBinding__control222
            Return input
        End Function

        ''' <summary>
        ''' Copies Prn_Stopmedicinedays into the input's value when the item binds. A DBNull in that
        ''' column yields an empty box rather than an error.
        ''' </summary>
        Public Sub __DataBinding__control222(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(If(Not IsDBNull(container.DataItem("Prn_Stopmedicinedays")), container.DataItem("Prn_Stopmedicinedays"), ""), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Fourth cell: the days input followed by the literal "Days" label, so the label renders
        ''' after the box.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control221() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "width: 35%")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            parser.AddParsedSubObject(__BuildControl__control222())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                Days" & vbCrLf & "                                                            "))
            Return cell
        End Function

        ''' <summary>
        ''' Fills the medicine row's cells in display order: the first cell, the 38% textarea cell,
        ''' the 15% label cell and the 35% days cell. Reordering these Add calls reorders the
        ''' columns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control215(ByVal __ctrl As HtmlTableCellCollection)
            __ctrl.Add(__BuildControl__control216())
            __ctrl.Add(__BuildControl__control217())
            __ctrl.Add(__BuildControl__control220())
            __ctrl.Add(__BuildControl__control221())
        End Sub

        ''' <summary>
        ''' Row holding the stop-medicine fields. It starts hidden through an inline style, so
        ''' anything that shows it must change that style on the client.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control214() As HtmlTableRow
            Dim row As New HtmlTableRow()
            row.ID = "trMedicine"
            CType(row, IAttributeAccessor).SetAttribute("style", "display: none")
            __BuildControl__control215(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' The table gets two rows, the first built by control208 and then the hidden medicine row,
        ''' in that order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control207(ByVal __ctrl As HtmlTableRowCollection)
            __ctrl.Add(__BuildControl__control208())
            __ctrl.Add(__BuildControl__control214())
        End Sub

        ''' <summary>
        ''' The tbAnti table spans the full width of its container div. Its ID is unique per
        ''' repeater item because of the item's naming container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control206() As HtmlTable
            Dim table As New HtmlTable()
            CType(table, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            table.ID = "tbAnti"
            __BuildControl__control207(table.Rows)
            Return table
        End Function

        ''' <summary>
        ''' Bordered div that wraps tbAnti. The style string contains a line break, which the
        ''' browser treats as whitespace inside the style attribute.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control205() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            div.ID = "divSelectFoot"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; color: Black; padding: 4px; box-sizing: border-box;" & vbCrLf & "                                                    margin-top: 2px;")
            CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            parser.AddParsedSubObject(__BuildControl__control206())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return div
        End Function

        ''' <summary>
        ''' Print button div. The click is handled by the client-side ShowPrint function, with no
        ''' server event attached.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control223() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            CType(div, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' The print button starts hidden (display: none).
            CType(div, IAttributeAccessor).SetAttribute("style", "float: left; width: 70px; padding: 2px;" & vbCrLf & "                                                color: Black; display: none;")
            div.ID = "divPrintBtn"
            CType(div, IAttributeAccessor).SetAttribute("onclick", "ShowPrint(this);")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <img src=""img/Print.png"" height=""15"" alt="" Print Report "" style=""margin-bottom: -3px;"" />" & vbCrLf & "                                                Print" & vbCrLf & "                                            "))
            Return div
        End Function

        ''' <summary>
        ''' Builds the details popup div shown inside each repeater item; it starts hidden. Children
        ''' are added strictly in render order, mixing server controls with static markup chunks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            ' Sets this page as the div's template control, matching how the page's other
            ' template-built controls are tied to it.
            div.TemplateControl = Me
            CType(div, IAttributeAccessor).SetAttribute("class", "divOtherDet")
            div.ID = "divOtherDet"
            CType(div, IAttributeAccessor).SetAttribute("style", "display: none; overflow: hidden;")
            Dim parser As IParserAccessor = div
            ' Static markup is read from the page's string resource by start offset and length.
            ' The chunks are contiguous: 86819 + 2088 = 88907, which is the offset of the next
            ' chunk. Changing the surrounding markup therefore shifts every later offset.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86819, 2088, True))
            parser.AddParsedSubObject(__BuildControl__control30())
            parser.AddParsedSubObject(__BuildControl__control33())
            parser.AddParsedSubObject(__BuildControl__control34())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            parser.AddParsedSubObject(__BuildControl__control35())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            parser.AddParsedSubObject(__BuildControl__control36())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            parser.AddParsedSubObject(__BuildControl__control37())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            parser.AddParsedSubObject(__BuildControl__control38())
            ' Opening and closing tags are split across separate literals and resource chunks.
            ' This literal opens a div that the literal after control40 closes, so the two must be
            ' edited together.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    <div>" & vbCrLf & "                                                                        "))
            parser.AddParsedSubObject(__BuildControl__control39())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            parser.AddParsedSubObject(__BuildControl__control40())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </div>" & vbCrLf & "                                                                    "))
            parser.AddParsedSubObject(__BuildControl__control42())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(88907, 718, True))
            parser.AddParsedSubObject(__BuildControl__control43())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(89625, 782, True))
            parser.AddParsedSubObject(__BuildControl__control44())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(90407, 720, True))
            parser.AddParsedSubObject(__BuildControl__control45())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(91127, 620, True))
            parser.AddParsedSubObject(__BuildControl__control46())
            ' Opens the left-hand half-width column, whose content continues through the following
            ' controls and resource chunks.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <div class=""bedshift_popup_lft"" style=""width: 49%;"">" & vbCrLf & "                                                    "))
            parser.AddParsedSubObject(__BuildControl__control57())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(91747, 344, True))
            parser.AddParsedSubObject(__BuildControl__control80())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(92091, 837, True))
            parser.AddParsedSubObject(__BuildControl__control100())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            parser.AddParsedSubObject(__BuildControl__control101())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(92928, 470, True))
            parser.AddParsedSubObject(__BuildControl__control102())
            ' Closes a table cell opened in earlier markup, so this literal depends on the
            ' preceding chunks keeping that cell open.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            "))
            parser.AddParsedSubObject(__BuildControl__control103())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            parser.AddParsedSubObject(__BuildControl__control104())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(93398, 491, True))
            parser.AddParsedSubObject(__BuildControl__control106())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            parser.AddParsedSubObject(__BuildControl__control127())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            parser.AddParsedSubObject(__BuildControl__control133())
            parser.AddParsedSubObject(__BuildControl__control134())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(93889, 444, True))
            parser.AddParsedSubObject(__BuildControl__control135())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(94333, 600, True))
            parser.AddParsedSubObject(__BuildControl__control137())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            parser.AddParsedSubObject(__BuildControl__control138())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            parser.AddParsedSubObject(__BuildControl__control139())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(94933, 306, True))
            parser.AddParsedSubObject(__BuildControl__control140())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(95239, 640, True))
            parser.AddParsedSubObject(__BuildControl__control149())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(__BuildControl__control152())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            parser.AddParsedSubObject(__BuildControl__control182())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ' Places the bordered medicine table after the preceding sections and before the
            ' button area.
            parser.AddParsedSubObject(__BuildControl__control205())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(95879, 361, True))
            parser.AddParsedSubObject(__BuildControl__control223())
            ' The OK button is plain markup, not a server control, so server code holds no
            ' reference to it; only client script can act on it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <input type=""button"" id=""btnODClose"" class=""NewButton"" value=""OK"" style=""width: 80px;"" />" & vbCrLf & "                                        </div>" & vbCrLf & "                                    "))
            Return div
        End Function

        ''' <summary>
        ''' Item template body, run once per data row: it adds the row's controls in order, ending
        ''' with the details popup. The closing literal ends the table cell and row, so each item
        ''' renders one complete table row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As Control)
            Dim firstLiteral As DataBoundLiteralControl = __BuildControl__control26()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(firstLiteral)
            parser.AddParsedSubObject(__BuildControl__control27())
            parser.AddParsedSubObject(__BuildControl__control28())
            parser.AddParsedSubObject(__BuildControl__control29())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Footer template: it closes the table and the surrounding div. These closing tags must
        ''' match whatever the header template opens, or the repeater's output becomes unbalanced.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control224(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table> </div>" & vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Creates the repeater and assigns it to the RptAddSurgery field before setting its
        ''' templates, so page code can reach it through that field. Each CompiledTemplateBuilder
        ''' calls its build method into a fresh container: the header and footer once each, and the
        ''' item template once per data row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRptAddSurgery() As Repeater
            Dim repeater As New Repeater()
            RptAddSurgery = repeater
            repeater.TemplateControl = Me
            repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control18))
            repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control25))
            repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control224))
            repeater.ID = "RptAddSurgery"
            Return repeater
        End Function

        ''' <summary>
        ''' Template body made of a single static markup chunk, starting right where the details
        ''' popup's last chunk ends (95879 + 361 = 96240).
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control225(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(96240, 2459, True))
        End Sub

        ''' <summary>
        ''' Row-start literal with five static strings around four bound values, rendered as s0 b0
        ''' s1 b1 s2 b2 s3 b3 s4. The bound slots are the row number, the request number, the style
        ''' of the multiple-request marker, and the surgery name.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control227() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(5, 4)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 2%;"">" & vbCrLf & "                                        ")
            literal.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 8%;"">" & vbCrLf & "                                        ")
            literal.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 17%; word-break: break-all; white-space: initial;"">" & vbCrLf & "                                        <div id=""DivMultipleSur"" title=""Multiple Surgery Request"" class=""Legend "" style='")
            literal.SetStaticString(3, "'>" & vbCrLf & "                                            <b>M</b>" & vbCrLf & "                                        </div>" & vbCrLf & "                                        ")
            literal.SetStaticString(4, vbCrLf & "                                        " & vbCrLf & "                                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control227
            Return literal
        End Function

        ''' <summary>
        ''' Fills the four bound slots when the item binds. The columns are read by name through
        ''' late binding, so the bound source must provide ReqNo, cnt, bookcnt and SurgeryName.
        ''' </summary>
        Public Sub __DataBind__control227(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' ItemIndex is zero-based, so the first item shows 1 and the tenth shows 10.
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("ReqNo"), CultureInfo.CurrentCulture)))
            ' Slot 2 lands inside the marker div's style attribute. With cnt = 2 and bookcnt = 1
            ' the condition is true and the red "M" marker shows; with both at 1 it gets
            ' display:none. Only one of two fixed strings is ever written, so no data value
            ' reaches the markup.
            target.SetDataBoundString(2, Convert.ToString(IIf(container.DataItem("cnt") > 1 Or container.DataItem("bookcnt") > 1, "display:block; color:red; margin-top: -2px;padding:2px;", "display:none;"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("SurgeryName"), CultureInfo.CurrentCulture)))
        End Sub

        ''' <summary>
        ''' Hidden field that carries the row's surgery code in the page, with a per-item client ID
        ''' thanks to the RepeaterItem naming container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control228() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hdnSurgeryCode"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control228
            Return hidden
        End Function

        ''' <summary>
        ''' Convert.ToString turns a DBNull code into an empty string, so a row without a code
        ''' renders an empty hidden value.
        ''' </summary>
        Public Sub __DataBinding__control228(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SurgeryCode"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Second hidden field, holding the surgery type code alongside the surgery code for the
        ''' same row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control229() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hdnSurgeryTypeCode"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control229
            Return hidden
        End Function

        Public Sub __DataBinding__control229(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SurgeryTypeCode"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Literal that closes the surgery cell and opens the 15% doctor cell. It renders as s0 b0
        ''' s1, so the doctor name falls inside the new cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control230() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 15%; white-space: initial;"">" & vbCrLf & "                                        ")
            literal.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control230
            Return literal
        End Function

        ''' <summary>
        ''' The doctor name is HTML-encoded because it is written directly into the cell markup.
        ''' </summary>
        Public Sub __DataBind__control230(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("DoctorName"), CultureInfo.CurrentCulture)))
        End Sub

    End Class

End Namespace
