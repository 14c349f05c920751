Option Explicit On


Namespace ASP
Partial Public Class theatre_theatresurgeryrequest_aspx
    Inherits Global.Theatre_TheatreSurgeryRequest

    ''' <summary>
    ''' Fills the one data-bound slot of the isolation-room label with the id its for attribute
    ''' points at: "RptAddSurgery_chkIsolationRoom_" plus the repeater row index. For the row at
    ''' ItemIndex 3 the slot becomes "RptAddSurgery_chkIsolationRoom_3".
    ''' </summary>
    Public Sub __DataBind__control186(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' The sender must sit inside a RepeaterItem template. If its binding container is anything
        ' else, this CType throws InvalidCastException during DataBind.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CStr of the non-negative ItemIndex gives plain digits, and Convert.ToString returns that
        ' string unchanged, so the culture argument has no effect on the id.
        target.SetDataBoundString(0, System.Convert.ToString("RptAddSurgery_chkIsolationRoom_" + CStr(Container.ItemIndex), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the pre-anaesthesia appointment checkbox. The DataBinding handler wired here sets its
    ''' checked state when the repeater binds each row; before binding it renders unchecked.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control187() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
        ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox
        ctrl.Attributes("type") = "checkbox"
        ' The server ID is the same in every repeater row, and RepeaterItem is a naming container,
        ' so the rendered client id gains a per-row prefix. The paired label literal builds its
        ' for target by hand as RptAddSurgery_chkPreAnaesApp_ plus the row index, so renaming this
        ' ID means changing that string too.
        ctrl.ID = "chkPreAnaesApp"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control187
        __BuildControl__control187 = ctrl
    End Function

    ''' <summary>
    ''' Reads PreAnaesthesiaApp from the row being bound and converts it with CBool: a stored True
    ''' or nonzero value checks the box, and False or 0 clears it.
    ''' </summary>
    Public Sub __DataBinding__control187(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputCheckBox = CType(sender, System.Web.UI.HtmlControls.HtmlInputCheckBox)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is indexed by column name through late binding, so the bound item must expose a
        ' PreAnaesthesiaApp field. A wrong name fails at run time, when the repeater binds, not at
        ' compile time.
        target.Checked = CBool(Container.DataItem("PreAnaesthesiaApp"))
    End Sub

    ''' <summary>
    ''' Builds the label after the pre-anaesthesia checkbox from two static strings around one
    ''' data-bound slot. It renders as static 0, bound 0, static 1, which reads as &lt;label for=' +
    ''' row id + '&gt;Pre Anaesthesia Appointment&lt;/label&gt;.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control188() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ' The constructor arguments are the counts of static and data-bound slots. Every index
        ' passed to SetStaticString and SetDataBoundString must stay below these counts.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, "<label" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        for='")
        ' Besides closing the label, this static text closes the current cell and row and opens
        ' the next row and cell. That is how the following checkbox lands in a new table row.
        ctrl.SetStaticString(1, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        Pre Anaesthesia Appointment</label>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </tr>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <tr>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    ")
        ' Without this handler the bound slot stays unset, and the label renders with an empty for
        ' attribute, no longer tied to its checkbox.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control188
        __BuildControl__control188 = ctrl
    End Function

    ''' <summary>
    ''' Produces the for target for this row; ItemIndex 0 gives RptAddSurgery_chkPreAnaesApp_0.
    ''' </summary>
    Public Sub __DataBind__control188(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString("RptAddSurgery_chkPreAnaesApp_" + CStr(Container.ItemIndex), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Blood investigation checkbox, built and bound the same way as the pre-anaesthesia one but
    ''' reading the BloodInvestigation column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control189() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
        ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox
        ctrl.Attributes("type") = "checkbox"
        ctrl.ID = "chkBloodInvestigation"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control189
        __BuildControl__control189 = ctrl
    End Function

    Public Sub __DataBinding__control189(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputCheckBox = CType(sender, System.Web.UI.HtmlControls.HtmlInputCheckBox)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same late-bound column lookup and CBool conversion as the pre-anaesthesia box, so the
        ' column name must match the bound data exactly.
        target.Checked = CBool(Container.DataItem("BloodInvestigation"))
    End Sub

    ''' <summary>
    ''' Label for blood investigation, with the same two-static, one-bound layout. Its tail again
    ''' ends the row and starts a new one for the blood-required checkbox.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control190() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, "<label" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        for='")
        ctrl.SetStaticString(1, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        Blood Investigation</label>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </tr>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <tr>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                <td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control190
        __BuildControl__control190 = ctrl
    End Function

    ''' <summary>
    ''' The second row (ItemIndex 1) gets RptAddSurgery_chkBloodInvestigation_1.
    ''' </summary>
    Public Sub __DataBind__control190(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString("RptAddSurgery_chkBloodInvestigation_" + CStr(Container.ItemIndex), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Blood-required checkbox. It is the only checkbox in this group that carries a client-side
    ''' onclick.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control191() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
        ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox
        ctrl.Attributes("type") = "checkbox"
        ctrl.ID = "chkBloodReq"
        ' On click, the browser calls the page script ShowNoOfUnits with this checkbox's rendered
        ' per-row id, not the server ID chkBloodReq. Nothing on the server reacts to the click
        ' itself.
        ctrl.Attributes("onclick") = "ShowNoOfUnits(this.id);"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control191
        __BuildControl__control191 = ctrl
    End Function

    Public Sub __DataBinding__control191(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputCheckBox = CType(sender, System.Web.UI.HtmlControls.HtmlInputCheckBox)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' BloodRequired sets only the checked state on load. The hidden units row built below is
        ' not made visible from the server here, even when this column is true.
        target.Checked = CBool(Container.DataItem("BloodRequired"))
    End Sub

    ''' <summary>
    ''' Label for the blood-required checkbox. Its static tail closes the cell and row but opens no
    ''' new row, because the units row assembled by the next builders follows directly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control192() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, "<label for='")
        ctrl.SetStaticString(1, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            Blood Required</label>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                </td>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </tr>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control192
        __BuildControl__control192 = ctrl
    End Function

    ''' <summary>
    ''' ItemIndex 4 gives RptAddSurgery_chkBloodReq_4 as the label target.
    ''' </summary>
    Public Sub __DataBind__control192(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString("RptAddSurgery_chkBloodReq_" + CStr(Container.ItemIndex), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Text box for the number of blood units, placed inside the hidden units row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control196() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ctrl.Attributes("type") = "text"
        ' The ID is spelled exactly as written, so any FindControl lookup for this box must use
        ' "txtnoofblodunits".
        ctrl.ID = "txtnoofblodunits"
        ctrl.Attributes("style") = "width: 20%;"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control196
        __BuildControl__control196 = ctrl
    End Function

    ''' <summary>
    ''' Copies NoofUnits into the box and turns DBNull into an empty string, so a row with no value
    ''' shows a blank box.
    ''' </summary>
    Public Sub __DataBinding__control196(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' IIf evaluates both branches before choosing, which is harmless here because reading the
        ' column twice has no side effect. With CurrentCulture, an integer 3 shows as "3", and a
        ' stored decimal 2.5 shows as "2,5" under a culture with a comma decimal separator.
        target.Value = System.Convert.ToString(IIf(IsDBNull(Container.DataItem("NoofUnits")), "", Container.DataItem("NoofUnits")), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Text box for the blood type, 20% wide like the units box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control197() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtBloodType"
        ' MaxLength renders as the maxlength attribute, so the 100-character limit applies while
        ' typing in the browser.
        ctrl.MaxLength = 100
        ctrl.Attributes("style") = "width: 20%;"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control197
        __BuildControl__control197 = ctrl
    End Function

    Public Sub __DataBinding__control197(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads the Type column with the same DBNull-to-empty rule as the units box.
        target.Value = System.Convert.ToString(IIf(IsDBNull(Container.DataItem("Type")), "", Container.DataItem("Type")), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the single cell of the units row. Its children are added in this order, so they
    ''' render left to right: a "No of Units" caption, the units box, a "Type" caption, then the
    ''' type box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control195() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' AddParsedSubObject through IParserAccessor makes each literal and control a child of the
        ' cell, the same way markup-declared content is attached.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    No of Units" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    "))
        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl1 = Me.__BuildControl__control196
        parser.AddParsedSubObject(__ctrl1)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    Type" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    "))
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl2 = Me.__BuildControl__control197
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        __BuildControl__control195 = ctrl
    End Function

    ''' <summary>
    ''' Fills the units row's cell collection; this row gets exactly one cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control194(ByVal __ctrl As System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl = Me.__BuildControl__control195
        __ctrl.Add(ctrl)
    End Sub

    ''' <summary>
    ''' Builds the units row. An inline display: none hides it from the start, so it takes no space
    ''' until something in the browser changes that style.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control193() As System.Web.UI.HtmlControls.HtmlTableRow
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableRow
        ctrl = New System.Web.UI.HtmlControls.HtmlTableRow
        ctrl.ID = "trbloodunits"
        ctrl.Attributes("style") = "display: none;"
        ' The helper calls the cell builder, which in turn builds both text boxes, so this one
        ' call produces the whole row subtree.
        Me.__BuildControl__control194(ctrl.Cells)
        __BuildControl__control193 = ctrl
    End Function

    ''' <summary>
    ''' Site text box: 100-character browser limit, 40% width, bound from the Site column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control198() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtSite"
        ctrl.MaxLength = 100
        ctrl.Attributes("style") = "width: 40%"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control198
        __BuildControl__control198 = ctrl
    End Function

    Public Sub __DataBinding__control198(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DBNull in Site shows as an empty box; any other value goes through Convert.ToString with
        ' the current culture.
        target.Value = System.Convert.ToString(IIf(IsDBNull(Container.DataItem("Site")), "", Container.DataItem("Site")), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Side text box, built the same way as the site box but bound from the Side column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control199() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText
        ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ctrl.Attributes("type") = "text"
        ctrl.ID = "txtSide"
        ctrl.MaxLength = 100
        ctrl.Attributes("style") = "width: 40%"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control199
        __BuildControl__control199 = ctrl
    End Function

    Public Sub __DataBinding__control199(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same DBNull-to-empty rule as Site, applied to the Side column.
        target.Value = System.Convert.ToString(IIf(IsDBNull(Container.DataItem("Side")), "", Container.DataItem("Side")), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' This literal has one static slot and one data-bound slot, and its only job is to carry the
    ''' text area's initial contents. Static slot 0 is never set, so only the bound text renders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control201() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = New System.Web.UI.DataBoundLiteralControl(1, 1)
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control201
        __BuildControl__control201 = ctrl
    End Function

    ''' <summary>
    ''' Places the SignificantMedical text between the text area's tags, HTML-encoded.
    ''' </summary>
    Public Sub __DataBind__control201(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If short-circuits, unlike IIf, and HtmlEncode then turns text such as a<b into a&lt;b,
        ' so stored text cannot close the textarea early. The browser decodes the entities, so the
        ' user sees and posts the original characters.
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(If(IsDBNull(Container.DataItem("SignificantMedical")), "", Container.DataItem("SignificantMedical")), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Text area for significant medical problems. Its content comes from the bound literal child
    ''' rather than a Value property, because a textarea's text lives between its tags.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control200() As System.Web.UI.HtmlControls.HtmlTextArea
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTextArea
        ctrl = New System.Web.UI.HtmlControls.HtmlTextArea
        ctrl.ID = "txtSigMedProbs"
        ctrl.Attributes("style") = "resize: none; height: 28px; width: 100%;"
        ' maxlength is set as a raw attribute, so it limits typing to 2000 characters only in
        ' browsers that honour maxlength on a textarea.
        ctrl.Attributes("maxlength") = "2000"
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl
        __ctrl1 = Me.__BuildControl__control201
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(__ctrl1)
        __BuildControl__control200 = ctrl
    End Function

    ''' <summary>
    ''' Placeholder list item with no Value set; ListItem.Value then falls back to the Text, so
    ''' choosing it posts "--Select--".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control204() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem
        ctrl = New System.Web.UI.WebControls.ListItem
        ctrl.Text = "--Select--"
        __BuildControl__control204 = ctrl
    End Function

    ''' <summary>
    ''' Adds the placeholder, which becomes the only item placed in the list here, at index 0.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control203(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)
        Dim ctrl As System.Web.UI.WebControls.ListItem
        ctrl = Me.__BuildControl__control204
        __ctrl.Add(ctrl)
    End Sub

    ''' <summary>
    ''' Surgical position dropdown, 41% wide, starting with the single placeholder item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control202() As System.Web.UI.WebControls.DropDownList
        Dim ctrl As System.Web.UI.WebControls.DropDownList
        ctrl = New System.Web.UI.WebControls.DropDownList
        ' The theme skin is applied before the ID and attributes are set, so values assigned
        ' afterwards take precedence over the skin for the same properties.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cmbSurPosition"
        ' The attribute key is "Style" with a capital S; HTML attribute names are
        ' case-insensitive, so it still acts as the inline style.
        ctrl.Attributes("Style") = "width: 41%;"
        Me.__BuildControl__control203(ctrl.Items)
        __BuildControl__control202 = ctrl
    End Function

    ''' <summary>
    ''' Builds the container div and all its content in render order: the checkbox and label pairs,
    ''' the hidden blood-units row, then site, side, the medical-problems area and the position
    ''' dropdown. Static markup from the page's resource-based literals separates these parts.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control182() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ctrl.Attributes("class") = "LGBorder"
        ' The style value contains a line break and indentation; browsers treat that whitespace as
        ' ordinary spacing between declarations.
        ctrl.Attributes("style") = "color: Black; padding: 10px; width: 100%; box-sizing: border-box;" & Global.Microsoft.VisualBasic.ChrW(13) & _
            Global.Microsoft.VisualBasic.ChrW(10) & "                                                    margin-top: 10px; height: 165px;"
        ctrl.ID = "divOtherDetails"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' The static markup between controls is created through CreateResourceBasedLiteralControl,
        ' whose arguments select a block from the page's resource data; these arguments are left
        ' as they stand.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(83315, 664, True))
        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlInputCheckBox
        ' Each checkbox is added immediately before its label literal, and each label's tail ends
        ' a table row. Swapping or dropping one part of a pair therefore misaligns the row markup.
        __ctrl1 = Me.__BuildControl__control183
        parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As System.Web.UI.DataBoundLiteralControl
        __ctrl2 = Me.__BuildControl__control184
        parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputCheckBox
        __ctrl3 = Me.__BuildControl__control185
        parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As System.Web.UI.DataBoundLiteralControl
        __ctrl4 = Me.__BuildControl__control186
        parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputCheckBox
        __ctrl5 = Me.__BuildControl__control187
        parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As System.Web.UI.DataBoundLiteralControl
        __ctrl6 = Me.__BuildControl__control188
        parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlInputCheckBox
        __ctrl7 = Me.__BuildControl__control189
        parser.AddParsedSubObject(__ctrl7)
        Dim __ctrl8 As System.Web.UI.DataBoundLiteralControl
        __ctrl8 = Me.__BuildControl__control190
        parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As System.Web.UI.HtmlControls.HtmlInputCheckBox
        __ctrl9 = Me.__BuildControl__control191
        parser.AddParsedSubObject(__ctrl9)
        Dim __ctrl10 As System.Web.UI.DataBoundLiteralControl
        __ctrl10 = Me.__BuildControl__control192
        parser.AddParsedSubObject(__ctrl10)
        Dim __ctrl11 As System.Web.UI.HtmlControls.HtmlTableRow
        ' The hidden units row is added right after the blood-required label, whose tail closed
        ' the previous row without opening another. The units row therefore takes the next row
        ' position.
        __ctrl11 = Me.__BuildControl__control193
        parser.AddParsedSubObject(__ctrl11)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(83979, 756, True))
        Dim __ctrl12 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl12 = Me.__BuildControl__control198
        parser.AddParsedSubObject(__ctrl12)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(84735, 578, True))
        Dim __ctrl13 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl13 = Me.__BuildControl__control199
        parser.AddParsedSubObject(__ctrl13)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(85313, 602, True))
        Dim __ctrl14 As System.Web.UI.HtmlControls.HtmlTextArea
        __ctrl14 = Me.__BuildControl__control200
        parser.AddParsedSubObject(__ctrl14)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(85915, 590, True))
        Dim __ctrl15 As System.Web.UI.WebControls.DropDownList
        __ctrl15 = Me.__BuildControl__control202
        parser.AddParsedSubObject(__ctrl15)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86505, 314, True))
        ' Every call creates a fresh set of child controls and keeps none of them in fields, so
        ' each call yields an independent subtree.
        __BuildControl__control182 = ctrl
    End Function

    ''' <summary>
    ''' Caption cell for the anticoagulant question, 12% wide.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control210() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.Attributes("style") = "width: 12%"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                Anticoagulant use" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            "))
        __BuildControl__control210 = ctrl
    End Function

    ''' <summary>
    ''' Yes radio button for anticoagulant use. Its checked state comes from the request, not from
    ''' the bound row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control212() As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton
        ctrl = New System.Web.UI.WebControls.RadioButton
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdoYes"
        ' GroupName "Req" ties this button to rdoNo, so only one of the two can be selected at a
        ' time.
        ctrl.GroupName = "Req"
        ctrl.Attributes("class") = "rdoClass"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control212
        __BuildControl__control212 = ctrl
    End Function

    ''' <summary>
    ''' Checks Yes only when the Defsel request value equals "Y".
    ''' </summary>
    Public Sub __DataBinding__control212(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.RadioButton = CType(sender, System.Web.UI.WebControls.RadioButton)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Request("Defsel") looks the key up across the query string, form, cookies and server
        ' variables. IIf yields the string "True" or "False", which CBool turns into a Boolean:
        ' with Defsel=Y, Yes is checked; with the key absent or any other value, Yes is cleared.
        target.Checked = CBool(IIf(Request("Defsel") = "Y", "True", "False"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control213() As System.Web.UI.WebControls.RadioButton
        Dim ctrl As System.Web.UI.WebControls.RadioButton
        ctrl = New System.Web.UI.WebControls.RadioButton
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rdoNo"
        ctrl.GroupName = "Req"
        ctrl.Attributes("class") = "rdoClass"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control213
        __BuildControl__control213 = ctrl
    End Function

    ''' <summary>
    ''' Checks No when Defsel is "N" or absent entirely, so a page opened without Defsel shows No
    ''' selected.
    ''' </summary>
    Public Sub __DataBinding__control213(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.RadioButton = CType(sender, System.Web.UI.WebControls.RadioButton)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Case by case: Defsel absent checks No, and Defsel=N checks No. Defsel=Y leaves No clear
        ' while rdoYes is checked. Any other value, including an empty string, leaves both buttons
        ' clear. VB's Or evaluates both operands, which does no harm because neither has side
        ' effects.
        target.Checked = CBool(IIf(Request("Defsel") = "N" Or IsNothing(Request("Defsel")), "True", "False"))
    End Sub

    ''' <summary>
    ''' Cell holding the Yes and No buttons, each followed by its label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control211() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ' With the caption cell beside it, ColSpan 3 makes the anticoagulant row four columns wide
        ' in total.
        ctrl.ColSpan = 3
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        Dim __ctrl1 As System.Web.UI.WebControls.RadioButton
        __ctrl1 = Me.__BuildControl__control212
        parser.AddParsedSubObject(__ctrl1)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                <label for=""rdoYes"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    Yes</label>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        Dim __ctrl2 As System.Web.UI.WebControls.RadioButton
        __ctrl2 = Me.__BuildControl__control213
        parser.AddParsedSubObject(__ctrl2)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                <label for=""rdoNo"">" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    No</label>" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            "))
        __BuildControl__control211 = ctrl
    End Function

    ''' <summary>
    ''' Adds the caption cell first and then the radio cell, so the caption renders on the left.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control209(ByVal __ctrl As System.Web.UI.HtmlControls.HtmlTableCellCollection)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl = Me.__BuildControl__control210
        __ctrl.Add(ctrl)
        ctrl = Me.__BuildControl__control211
        __ctrl.Add(ctrl)
    End Sub

    ''' <summary>
    ''' Anticoagulant row. Unlike the units row, it has no ID and no hidden style, so it always
    ''' renders visible.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control208() As System.Web.UI.HtmlControls.HtmlTableRow
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableRow
        ctrl = New System.Web.UI.HtmlControls.HtmlTableRow
        Me.__BuildControl__control209(ctrl.Cells)
        __BuildControl__control208 = ctrl
    End Function

    ''' <summary>
    ''' Caption cell for the medicine name. Its 12% width matches the anticoagulant caption, so the
    ''' two captions line up.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control216() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.Attributes("style") = "width: 12%"
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                Medicine Name" & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            "))
        __BuildControl__control216 = ctrl
    End Function

End Class
End Namespace
