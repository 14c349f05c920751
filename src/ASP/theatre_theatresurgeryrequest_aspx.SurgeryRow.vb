' Builds the per-row controls of a repeater that lists surgeries on a theatre surgery request, and
' fills them from each row's data item. Each __BuildControl__ function creates one control and
' gives it an ID and inline attributes; most also get a DataBinding handler, and some nest further
' controls inside themselves. The matching __DataBinding__ or __DataBind__ handler later reads
' named columns from the row's DataItem and writes them into text, values, attributes or enabled
' state. Building happens when a row's template is instantiated, but binding happens only when
' DataBind reaches that row, so each handler needs a RepeaterItem container whose DataItem is
' already set. The surgery-name box and the free-text area are switched by the same
' SurgeryFreeText column, so exactly one of them is enabled per row.
Namespace ASP
Partial Public Class theatre_theatresurgeryrequest_aspx
    Inherits Global.Theatre_TheatreSurgeryRequest


    ''' <summary>
    ''' Fills the literal's three data-bound slots in slot order: surgeon name, anaesthesia type and
    ''' anaesthesiologist. The literal renders them interleaved with the static text set where it is
    ''' built. Each value is converted with the current culture, where DBNull or Nothing become an
    ''' empty string, and is then HTML-encoded so characters such as &lt; and &amp; show as text
    ''' rather than markup.
    ''' </summary>
    Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' The cast throws InvalidCastException if the control sits outside a RepeaterItem, so this
        ' and every handler below work only inside the repeater's item template.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed Object, so the column lookup is late bound. It works for row types
        ' with a string default indexer, such as DataRowView, and an unknown column name fails at
        ' run time.
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("SurgeonName"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("AnsType"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Anaesthesiologist"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Creates the bold label lblSurType that shows the surgery type; its text is set only when
    ''' __DataBinding__control31 runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label

        ctrl = New System.Web.UI.WebControls.Label
        ' The page's stylesheet-theme skin is applied before the inline attributes, so the values
        ' set below take precedence over the skin.
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "lblSurType"
        ctrl.Attributes("Style") = "font-weight: bold; font-size: 1.1em;" & vbCrLf &
            "                                                                        color: rgb(0, 0, 0);"
        ' Nothing else sets Text, so without this handler the label renders empty.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
        __BuildControl__control31 = ctrl
    End Function

    ''' <summary>
    ''' Shows SurgeryType as encoded label text. The same column also feeds the title of the
    ''' enclosing div in __DataBinding__control30.
    ''' </summary>
    Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.Label
        target = CType(sender, System.Web.UI.WebControls.Label)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Text = System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("SurgeryType"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden input hidSurTypeCode holds the row's SurgeryTypeCode next to the visible type label,
    ''' so the code travels with the posted form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidSurTypeCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
        __BuildControl__control32 = ctrl
    End Function

    Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull SurgeryTypeCode gives an empty value.
        target.Value = System.Convert.ToString(container.DataItem("SurgeryTypeCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the div Div1 that wraps the surgery-type label and its hidden code. The div's inline
    ''' style clips overflow to one line with an ellipsis.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ctrl.ID = "Div1"
        ctrl.Attributes("class") = "bedshift_popup_txt2"
        ctrl.Attributes("style") = "border: none; width: 100%;" & vbCrLf &
            "                                                                    overflow: hidden; text-overflow: ellipsis; white-space: nowrap; margin-left: 2px;"

        Dim parser As System.Web.UI.IParserAccessor
        ' AddParsedSubObject appends children to the div's Controls in call order, so the div
        ' renders whitespace, label, whitespace, hidden input, whitespace.
        parser = ctrl

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))

        Dim ctrl2 As System.Web.UI.WebControls.Label
        ' Each call creates a new label, so every repeater row gets its own instance rather than
        ' sharing one.
        ctrl2 = Me.__BuildControl__control31
        parser.AddParsedSubObject(ctrl2)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                    "))

        Dim ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl3 = Me.__BuildControl__control32
        parser.AddParsedSubObject(ctrl3)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                "))
        ' During DataBind the div's DataBinding fires before those of its children, so the title
        ' is set before the label and hidden input bind.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
        __BuildControl__control30 = ctrl
    End Function

    ''' <summary>
    ''' Copies SurgeryType into the div's title attribute, so the full text of a type clipped by the
    ''' ellipsis shows as a tooltip.
    ''' </summary>
    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlGenericControl
        target = CType(sender, System.Web.UI.HtmlControls.HtmlGenericControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Attributes("title") = System.Convert.ToString(container.DataItem("SurgeryType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a literal that closes the previous cell, writes the Surgery Name caption cell and
    ''' opens a div, and places the encoded SurgeryName inside that div's title attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ' (2, 1) means two static strings and one data-bound string. Rendering alternates them
        ' starting with static string 0, so the output is static 0, slot 0, static 1.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ' This string ends with title=' left open, so the bound SurgeryName lands inside the
        ' attribute value.
        ctrl.SetStaticString(0, vbCrLf &
            "                                                            </td>" & vbCrLf &
            "                                                            <td style=""width: 10%; text-align: right;"">" & vbCrLf &
            "                                                                Surgery Name:" & vbCrLf &
            "                                                            </td>" & vbCrLf &
            "                                                            <td style=""max-width: 50px; width: 20%; overflow: hidden; text-overflow: ellipsis;" & vbCrLf &
            "                                                                text-align: left;"">" & vbCrLf &
            "                                                                <div class=""bedshift_popup_txt2"" style=""border: none; width: 100%; max-width: 100%;" & vbCrLf &
            "                                                                    overflow: hidden; white-space: nowrap; font-weight: bold; font-size: 1em; color: #076BAD;" & vbCrLf &
            "                                                                    white-space: nowrap;"" title='")
        ' Closes the title attribute's quote and the div's opening tag, leaving the div open.
        ctrl.SetStaticString(1, "'>" & vbCrLf & "                                                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control33
        __BuildControl__control33 = ctrl
    End Function

    ''' <summary>
    ''' Puts the HTML-encoded SurgeryName into the title slot, so characters such as &lt; and &amp;
    ''' don't break the surrounding tag.
    ''' </summary>
    Public Sub __DataBind__control33(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("SurgeryName"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Builds the surgery-name text box TxtItemSurgeryName, marked with the Mandatory class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ctrl.Attributes("type") = "text"
        ctrl.ID = "TxtItemSurgeryName"
        ctrl.Attributes("data-surgery") = "TxtItemSurgeryName"
        ctrl.Attributes("class") = " Mandatory TxtItemSurgeryName"
        ctrl.Attributes("style") = "width: 86%; margin-left: 21px;"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control34
        __BuildControl__control34 = ctrl
    End Function

    Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Prefills the box with SurgeryName; a DBNull name gives an empty box.
        target.Value = System.Convert.ToString(container.DataItem("SurgeryName"), System.Globalization.CultureInfo.CurrentCulture)
        ' Disables the box when SurgeryFreeText has non-blank text. For example, "  " trims to ""
        ' and leaves the box enabled, while "Custom" disables it. A DBNull free text converts to
        ' "" and counts as blank. __DataBinding__control40 applies the opposite test to the
        ' free-text area. Browsers leave a disabled input out of the posted form, so as rendered,
        ' free-text rows don't post this box.
        target.Disabled = IIf(container.DataItem("SurgeryFreeText").ToString.Trim <> "", True, False)
    End Sub

    ''' <summary>
    ''' Builds lblSurName, a label holding the same SurgeryName as the text box. Its inline style
    ''' keeps it hidden and shifts it 26px left.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label

        ctrl = New System.Web.UI.WebControls.Label
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "lblSurName"
        ctrl.Attributes("Style") = "font-weight: bold; font-size: 1em;" & vbCrLf &
            "                                                                        color: #076BAD; margin-left: -26px; display: none;"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control35
        __BuildControl__control35 = ctrl
    End Function

    Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.Label
        target = CType(sender, System.Web.UI.WebControls.Label)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The label gets the encoded name as Text, while the text box gets the same column as its
        ' Value.
        target.Text = System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("SurgeryName"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden input hidSurNameCode holds the row's SurgeryCode next to the visible name, so the
    ''' code posts back with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidSurNameCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control36
        __BuildControl__control36 = ctrl
    End Function

    Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("SurgeryCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden input hidSaved copies the row's Saved column into the form. A Boolean True, for
    ''' example, converts to "True".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidSaved"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
        __BuildControl__control37 = ctrl
    End Function

    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Saved"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Hidden input hdnSrSlno is filled from the ReqNo column, not from a column that matches its
    ''' ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hdnSrSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
        __BuildControl__control38 = ctrl
    End Function

    Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ReqNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Checkbox chkItemFreeText has no DataBinding handler, so its checked state isn't taken from
    ''' the row's data.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox

        ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox
        ctrl.Attributes("type") = "checkbox"
        ctrl.ID = "chkItemFreeText"
        ctrl.Attributes("style") = "float: left; margin-top: 15px;"
        ctrl.Attributes("title") = "Surgery Free Text Entry"
        __BuildControl__control39 = ctrl
    End Function

    ''' <summary>
    ''' Literal with one data-bound slot, which becomes the inner content of the free-text area
    ''' built by __BuildControl__control40.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ctrl = New System.Web.UI.DataBoundLiteralControl(1, 1)
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control41
        __BuildControl__control41 = ctrl
    End Function

    ''' <summary>
    ''' Writes the HTML-encoded SurgeryFreeText as the area's content, so earlier free text shows
    ''' again. The encoding keeps a value such as "&lt;/textarea&gt;" from ending the element early.
    ''' </summary>
    Public Sub __DataBind__control41(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("SurgeryFreeText"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Builds the free-text area txtSurgeryFreeText. Its text comes from the nested literal, not
    ''' from a value set in code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As System.Web.UI.HtmlControls.HtmlTextArea
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTextArea

        ctrl = New System.Web.UI.HtmlControls.HtmlTextArea
        ctrl.ID = "txtSurgeryFreeText"
        ' Cols and Rows are set, but the inline width and the 25px height decide the rendered size
        ' wherever the CSS is applied.
        ctrl.Cols = 20
        ctrl.Rows = 3
        ctrl.Attributes("style") = "width: 87%;" & vbCrLf &
            "                                                                            resize: none; display: block; margin-top: 4px; float: right; height: 25px;"
        ' Through this attribute the browser caps typed input at 2000 characters.
        ctrl.Attributes("maxlength") = "2000"

        Dim ctrl2 As System.Web.UI.DataBoundLiteralControl
        ctrl2 = Me.__BuildControl__control41

        Dim parser As System.Web.UI.IParserAccessor
        parser = ctrl
        ' Added as a parsed child, the literal becomes the textarea's inner content. It binds
        ' after the area's own handler during the same DataBind.
        parser.AddParsedSubObject(ctrl2)
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control40
        __BuildControl__control40 = ctrl
    End Function

    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlTextArea
        target = CType(sender, System.Web.UI.HtmlControls.HtmlTextArea)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Disables the area when SurgeryFreeText is blank after trimming, which mirrors the test
        ' on TxtItemSurgeryName. For example, a DBNull or "" value disables the area and leaves
        ' the name box enabled.
        target.Disabled = IIf(container.DataItem("SurgeryFreeText").ToString.Trim = "", True, False)
    End Sub

    ''' <summary>
    ''' Hidden input hdnPrimary copies the row's PrimarySurgery value into the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hdnPrimary"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control42
        __BuildControl__control42 = ctrl
    End Function

    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PrimarySurgery"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the narrow, right-aligned duration box txtSurDuration.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText
        ctrl.Attributes("type") = "text"
        ctrl.Attributes("style") = "width: 25px; text-align: right; margin-left: 0px;"
        ctrl.ID = "txtSurDuration"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control43
        __BuildControl__control43 = ctrl
    End Function

    Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The value is converted with the current culture. For example, a duration of 1.5 renders
        ' as "1,5" under a culture whose decimal separator is a comma, so reading the posted value
        ' back needs the same culture.
        target.Value = System.Convert.ToString(container.DataItem("SurgeryDuration"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Label lblCptCode shows the row's SurgeryCptCode, filled by __DataBinding__control44.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label

        ctrl = New System.Web.UI.WebControls.Label
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "lblCptCode"
        ctrl.Attributes("Style") = "font-weight: bold; font-size: 1em;" & vbCrLf &
            "                                                                        color: rgb(0, 0, 0); margin-left: 0px; width: 100%;"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control44
        __BuildControl__control44 = ctrl
    End Function

    ''' <summary>
    ''' Like the other labels, the CPT code is HTML-encoded before it becomes Text, and DBNull shows
    ''' as empty.
    ''' </summary>
    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.Label
        target = CType(sender, System.Web.UI.WebControls.Label)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Text = System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("SurgeryCptCode"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Label lblAliasName shows the row's SurgeryAliasName at full cell width.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label

        ctrl = New System.Web.UI.WebControls.Label
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "lblAliasName"
        ctrl.Attributes("Style") = "width: 100%; font-weight: bold;" & vbCrLf &
            "                                                                        font-size: 1em; color: rgb(0, 0, 0);"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control45
        __BuildControl__control45 = ctrl
    End Function

    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.Label
        target = CType(sender, System.Web.UI.WebControls.Label)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Text = System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("SurgeryAliasName"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Checkbox chkMedical is checked from the row's Medical column; its caption label is built by
    ''' __BuildControl__control48.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox

        ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox
        ctrl.Attributes("type") = "checkbox"
        ctrl.ID = "chkMedical"
        ctrl.Attributes("style") = "vertical-align: middle;"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control47
        __BuildControl__control47 = ctrl
    End Function

    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputCheckBox
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputCheckBox)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The conversion accepts Boolean values and convertible ones such as 1 or "True", but a
        ' DBNull Medical value makes it throw, so every row needs a non-null value here.
        target.Checked = CType(container.DataItem("Medical"), Boolean)
    End Sub

    ''' <summary>
    ''' Builds the label element lblMedical, whose only child is the literal caption Medical.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        ctrl.ID = "lblMedical"

        Dim parser As System.Web.UI.IParserAccessor
        parser = ctrl

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                        Medical"))
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control48
        __BuildControl__control48 = ctrl
    End Function

    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlGenericControl
        target = CType(sender, System.Web.UI.HtmlControls.HtmlGenericControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Sets the for attribute to "RptAddSurgery_chkMedical_" plus the row's ItemIndex. Row 2,
        ' for example, gives RptAddSurgery_chkMedical_2, which ties the caption to a checkbox
        ' whose client id has that form. The prefix is fixed text, so it must change if the
        ' checkbox's client id changes.
        target.Attributes("for") = System.Convert.ToString("RptAddSurgery_chkMedical_" & container.ItemIndex, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Checkbox chkSurgical is checked from the Surgical column, under the same DBNull rule as
    ''' chkMedical.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox

        ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox
        ctrl.Attributes("type") = "checkbox"
        ctrl.ID = "chkSurgical"
        ctrl.Attributes("style") = "vertical-align: middle;"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control49
        __BuildControl__control49 = ctrl
    End Function

    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputCheckBox
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputCheckBox)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Checked = CType(container.DataItem("Surgical"), Boolean)
    End Sub

    ''' <summary>
    ''' Builds lblSurgical, the Surgical caption, with a DataBinding handler attached like
    ''' lblMedical's.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        ctrl.ID = "lblSurgical"

        Dim parser As System.Web.UI.IParserAccessor
        parser = ctrl

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                        Surgical"))
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control50
        __BuildControl__control50 = ctrl
    End Function

End Class
End Namespace
