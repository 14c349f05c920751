Option Explicit On


Namespace ASP
Partial Public Class theatre_theatresurgeryrequest_aspx
    Inherits Global.Theatre_TheatreSurgeryRequest

    ''' <summary>
    ''' Builds one hidden input for a repeater row. Each call returns a new control, so every
    ''' RepeaterItem gets its own instance and rows never share one.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control231() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ' Setting TemplateControl to the page makes the page the template owner for this control,
        ' even though the control sits inside a repeater row.
        ctrl.TemplateControl = Me
        ' The ID only has to be unique inside its RepeaterItem naming container. The rendered
        ' client id gets the row's prefix, so the same ID can repeat on every row.
        ctrl.ID = "hdnDoctorCode"
        ' Sets the type attribute through IAttributeAccessor so the rendered tag carries
        ' type="hidden". The value is written into the page and posted back with the form, but it
        ' is not displayed.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The value is filled in only when data binding reaches this control. Until the row is
        ' data-bound the input's value stays empty.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control231
        __BuildControl__control231 = ctrl
    End Function

    ''' <summary>
    ''' Runs during the row's data binding, with sender being the hidden input built above. It
    ''' copies the row's DoctorCode column into the input's value.
    ''' </summary>
    Public Sub __DataBinding__control231(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is the RepeaterItem that holds this control. If the control were placed
        ' inside any other kind of binding container, this cast would throw InvalidCastException.
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         ' DataItem is indexed by column name through late binding. The row object must therefore
         ' offer a string-keyed default indexer, such as a DataRowView, and a missing column fails
         ' here at bind time. Convert.ToString turns DBNull or Nothing into an empty string, so an
         ' absent value renders as value="".
         Target.Value = Convert.ToString(Container.DataItem("DoctorCode"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Same construction as the doctor-code field, but this input is bound to the DoctorName column
    ''' rather than a column named after its ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control232() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hdndocName"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control232
        __BuildControl__control232 = ctrl
    End Function

    ''' <summary>
    ''' Copies DoctorName into the hidden input. A row with no doctor name gets an empty value, not
    ''' an error.
    ''' </summary>
    Public Sub __DataBinding__control232(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("DoctorName"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Builds the literal markup that closes the previous table cell and opens a 15%-wide cell for
    ''' the surgery date text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control233() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ' The control has two static strings and one data-bound slot. At render time they
        ' interleave as static 0, bound 0, static 1, so the date text lands between the opening
        ' cell tag and the trailing whitespace.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2,1)
        ctrl.TemplateControl = Me
        ' Static slot 0 holds the closing td, then the new td with its inline style and
        ' indentation. It is the same for every row.
        ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 15%; white-space: initial;"">" & vbCrLf & "                                        " & vbCrLf & "                                        ")
        ' Static slot 1 is only the line break and indentation written after the date text.
        ctrl.SetStaticString(1, vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control233
        __BuildControl__control233 = ctrl
    End Function

    ''' <summary>
    ''' Chooses the text shown in this row's surgery date cell from the SurgeryDate and TBD_DATE
    ''' columns.
    ''' </summary>
    Public Sub __DataBind__control233(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.DataBoundLiteralControl
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
        ' When SurgeryDate is DBNull the cell reads "Non-Confirmed" and neither date is parsed.
        ' Otherwise TBD_DATE wins if it is not DBNull, and SurgeryDate is shown only when TBD_DATE
        ' is empty. VB's If operator evaluates only the chosen branch, so CDate runs on exactly
        ' one column. A row with TBD_DATE filled but SurgeryDate empty still shows
        ' "Non-Confirmed". The chosen value goes to GenFunction.GetDateString with a
        ' day/month/four-digit-year pattern and a 12-hour clock with an AM/PM designator.
        Target.SetDataBoundString(0, Convert.ToString( if(   Not IsDBNull(Container.DataItem("SurgeryDate")) , If((Not IsDBNull(Container.DataItem("TBD_DATE"))), New GenFunction().GetDateString(CDate(Container.DataItem("TBD_DATE")),"dd/MM/yyyy hh:mm tt") ,New GenFunction().GetDateString(CDate(Container.DataItem("SurgeryDate")),"dd/MM/yyyy hh:mm tt")) , "Non-Confirmed"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Keeps the raw SurgeryDate value for each row, separate from the formatted text shown in the
    ''' visible cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control234() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidSurgeryDate"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control234
        __BuildControl__control234 = ctrl
    End Function

    Public Sub __DataBinding__control234(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         ' Unlike the visible cell, this field ignores TBD_DATE and uses no fixed pattern. The
         ' value is converted with the server's current culture, so its format follows that
         ' culture. A DBNull date gives an empty value rather than "Non-Confirmed".
         Target.Value = Convert.ToString(Container.DataItem("SurgeryDate"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Hidden per-row copy of the Priority column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control235() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidPriority"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control235
        __BuildControl__control235 = ctrl
    End Function

    Public Sub __DataBinding__control235(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         ' An empty Priority column yields value="".
         Target.Value = Convert.ToString(Container.DataItem("Priority"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Hidden per-row copy of the AnsType column. The matching code is kept in a separate field
    ''' built next.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control236() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidAnsType"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control236
        __BuildControl__control236 = ctrl
    End Function

    Public Sub __DataBinding__control236(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("AnsType"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Holds AnsTypeCode beside the AnsType text, so each row carries both the text and the code
    ''' for that value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control237() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidAnsTypeCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control237
        __BuildControl__control237 = ctrl
    End Function

    Public Sub __DataBinding__control237(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("AnsTypeCode"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Hidden per-row copy of the PrioritySlno column, kept beside the Priority text field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control238() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidPrioritySlno"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control238
        __BuildControl__control238 = ctrl
    End Function

    Public Sub __DataBinding__control238(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("PrioritySlno"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' The ID is shorter than the bound column name: this field carries Prn_Stopmedicinedays.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control239() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidStopmedicinedays"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control239
        __BuildControl__control239 = ctrl
    End Function

    Public Sub __DataBinding__control239(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         ' The column is converted with the current culture, so any numeric or date content is
         ' formatted according to that culture.
         Target.Value = Convert.ToString(Container.DataItem("Prn_Stopmedicinedays"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Bound to the Prc_Anticoagmedication column; the ID drops the column's prefix.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control240() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidAnticoagmedication"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control240
        __BuildControl__control240 = ctrl
    End Function

    Public Sub __DataBinding__control240(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("Prc_Anticoagmedication"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Bound to Prc_Medicines. Whatever the column holds is placed in one hidden input as a single
    ''' string.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control241() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidMedicines"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control241
        __BuildControl__control241 = ctrl
    End Function

    Public Sub __DataBinding__control241(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("Prc_Medicines"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Builds the markup for the request-status and assessment-status cells, then opens a narrow,
    ''' centered cell for the content that follows this control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control242() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ' Three static strings and two bound slots render in the order static 0, bound 0, static
        ' 1, bound 1, static 2. The final static string therefore leaves a 3%-wide td open.
        ctrl = New System.Web.UI.DataBoundLiteralControl(3,2)
        ctrl.TemplateControl = Me
        ' Static 0 closes the previous cell and opens the 13%-wide cell that receives
        ' RequestStatus.
        ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 13%;"">" & vbCrLf & "                                        ")
        ' Static 1 closes the request-status cell and opens the 14%-wide cell that receives
        ' Assessmentstatus.
        ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 14%;"">" & vbCrLf & "                                        ")
        ' Static 2 opens the centered 3% cell; its closing tag is not part of this control.
        ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 3%; text-align: center;"">" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control242
        __BuildControl__control242 = ctrl
    End Function

    ''' <summary>
    ''' Fills both bound slots from the row, first RequestStatus and then Assessmentstatus.
    ''' </summary>
    Public Sub __DataBind__control242(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.DataBoundLiteralControl
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull status renders as an empty 13% cell rather than failing the bind.
        Target.SetDataBoundString(0, Convert.ToString(Container.DataItem("RequestStatus"), System.Globalization.CultureInfo.CurrentCulture))
        ' Index 1 must stay within the two bound slots declared in the constructor above.
        Target.SetDataBoundString(1, Convert.ToString(Container.DataItem("Assessmentstatus"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden per-row copy of the SurgeryType column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control243() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidSurgeryType"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control243
        __BuildControl__control243 = ctrl
    End Function

    Public Sub __DataBinding__control243(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("SurgeryType"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Hidden per-row copy of Remarks. The whole text is carried in the input's value attribute,
    ''' however long it is.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control244() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidRemarks"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control244
        __BuildControl__control244 = ctrl
    End Function

    Public Sub __DataBinding__control244(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("Remarks"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Hidden per-row copy of the WoundLevel column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control245() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidWoundLevel"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control245
        __BuildControl__control245 = ctrl
    End Function

    Public Sub __DataBinding__control245(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("WoundLevel"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Hidden per-row copy of the PaymentType column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control246() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidPaymentType"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control246
        __BuildControl__control246 = ctrl
    End Function

    Public Sub __DataBinding__control246(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("PaymentType"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' The ID abbreviates the bound column: this field carries SurgeryDuration.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control247() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidSurDuration"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control247
        __BuildControl__control247 = ctrl
    End Function

    Public Sub __DataBinding__control247(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("SurgeryDuration"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Hidden per-row copy of the OtherDiagnosis column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control248() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidOtherDiagnosis"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control248
        __BuildControl__control248 = ctrl
    End Function

    Public Sub __DataBinding__control248(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("OtherDiagnosis"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Hidden per-row copy of the SurgeryFreeText column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control249() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidSurgeryFreeText"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control249
        __BuildControl__control249 = ctrl
    End Function

    Public Sub __DataBinding__control249(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem),System.Web.UI.WebControls.RepeaterItem)
         Target.Value = Convert.ToString(Container.DataItem("SurgeryFreeText"), System.Globalization.CultureInfo.CurrentCulture) 
    End Sub

    ''' <summary>
    ''' Builds the hidden input with ID hidCptcode, using the same construction steps as the fields
    ''' above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control250() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidCptcode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control250
        ' The subscribed handler is what sets the value when the row is data-bound. Without this
        ' subscription the input would render empty on every row.
        __BuildControl__control250 = ctrl
    End Function

End Class
End Namespace
