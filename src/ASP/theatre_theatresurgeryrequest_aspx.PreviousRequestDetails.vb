Option Explicit On


Namespace ASP
Partial Public Class theatre_theatresurgeryrequest_aspx
    Inherits Global.Theatre_TheatreSurgeryRequest

    '''<summary>
    '''__DataBinding__control250 control.
    '''</summary>
    Public Sub __DataBinding__control250(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Handles DataBinding for a hidden field that sits inside each Repeater row. It runs once
        ' per row when the repeater binds, so every rendered row carries its own SurgeryCptCode
        ' value to the browser, and that value comes back in the posted form.
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is the RepeaterItem that owns this control's row. The cast throws
        ' InvalidCastException if the field is ever moved into a template of a different kind of
        ' data control, so every handler here assumes a Repeater.
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed Object, so the string lookup is resolved at run time against whatever
        ' object the row was bound to. Convert.ToString turns Nothing and DBNull into an empty
        ' string, so a null column renders as value="" rather than failing.
        target.Value = Global.System.Convert.ToString(Container.DataItem("SurgeryCptCode"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control251 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control251() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates the hidAliasName field for one row. The repeater invokes builders like this once
        ' for each item it instantiates, so each row gets its own fresh instance rather than a
        ' shared one.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Setting TemplateControl ties the new control to this page, so template-relative
        ' resolution works the same as for a control declared in the markup.
        ctrl.TemplateControl = Me
        ' The same ID repeats in every row. This is allowed because each RepeaterItem is its own
        ' naming container: server code finds the field per row with FindControl("hidAliasName"),
        ' and the rendered client ID gets a row-specific prefix.
        ctrl.ID = "hidAliasName"
        ' Writes type="hidden" through the attribute accessor, so the attribute is present in the
        ' control's attribute collection exactly as a markup attribute would be.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        ' The value cannot be set here because the row's data is not available until the repeater
        ' binds. The handler subscribed here fills it in at that point, and it runs again on every
        ' later DataBind.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control251
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control251 control.
    '''</summary>
    Public Sub __DataBinding__control251(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Copies the row's SurgeryAliasName column into hidAliasName. Like every handler in this
        ' class, it reaches the row only through BindingContainer and never through a page field.
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' CurrentCulture means non-string column values are formatted by the culture of the
        ' request thread. For example, a decimal 2.5 becomes "2,5" under a culture that uses a
        ' comma separator, so script reading these fields sees culture-dependent text.
        target.Value = Global.System.Convert.ToString(Container.DataItem("SurgeryAliasName"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control252 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control252() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidReschedule using the same steps as the other hidden-field builders: create,
        ' attach to the page, name it, mark it hidden, subscribe to binding.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidReschedule"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        ' Without this subscription the field would render with an empty value on every row,
        ' because nothing else in this class assigns its Value.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control252
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control252 control.
    '''</summary>
    Public Sub __DataBinding__control252(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads the Reschedule column. Whatever its stored type is (flag, number or text), it
        ' reaches the page only as its string form, so any client check has to compare against
        ' that text.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Reschedule"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control253 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control253() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidMedical for one repeater row. It is paired by handler name with the binding
        ' routine that fills it from the Medical column.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ' IDs must stay distinct within one row template; two fields sharing an ID in the same row
        ' would make lookup by ID ambiguous.
        ctrl.ID = "hidMedical"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control253
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control253 control.
    '''</summary>
    Public Sub __DataBinding__control253(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads the Medical column. An empty or null value yields an empty hidden value instead of
        ' an error.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Medical"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control254 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control254() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidSurgical, one instance per row, for the Surgical column.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidSurgical"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control254
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control254 control.
    '''</summary>
    Public Sub __DataBinding__control254(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads the Surgical column into the field. The string is assigned as is, with no trimming
        ' or validation.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Surgical"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control255 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control255() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidObs for each row; its value is filled from the Obs column at bind time.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidObs"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control255
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control255 control.
    '''</summary>
    Public Sub __DataBinding__control255(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads the Obs column. If the bound row has no column of this name, the late-bound lookup
        ' fails and binding of the whole repeater stops with that exception.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Obs"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control256 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control256() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidAdmsnOthers, which is bound from the AdmsnOthers column.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidAdmsnOthers"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control256
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control256 control.
    '''</summary>
    Public Sub __DataBinding__control256(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads AdmsnOthers. The companion hidAdmsnOthersDetails field, built next, carries the
        ' AdmsnOthersDetails column for the same row.
        target.Value = Global.System.Convert.ToString(Container.DataItem("AdmsnOthers"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control257 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control257() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidAdmsnOthersDetails for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidAdmsnOthersDetails"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control257
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control257 control.
    '''</summary>
    Public Sub __DataBinding__control257(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads AdmsnOthersDetails. Free text in this column is copied whole into the hidden
        ' value, however long it is.
        target.Value = Global.System.Convert.ToString(Container.DataItem("AdmsnOthersDetails"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control258 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control258() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidACCOMODATIONTYPE for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ' This ID does not match its column name: the handler below reads SRC_ACCOMODATIONTYPE.
        ' Renaming either the ID or the column must keep this pairing in step.
        ctrl.ID = "hidACCOMODATIONTYPE"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control258
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control258 control.
    '''</summary>
    Public Sub __DataBinding__control258(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads SRC_ACCOMODATIONTYPE into hidACCOMODATIONTYPE.
        target.Value = Global.System.Convert.ToString(Container.DataItem("SRC_ACCOMODATIONTYPE"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control259 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control259() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidSite, bound from the Site column.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidSite"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control259
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control259 control.
    '''</summary>
    Public Sub __DataBinding__control259(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads Site. Note that the next field uses the similar name Side, so the two column names
        ' must not be swapped when editing.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Site"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control260 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control260() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidSide, bound from the Side column.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidSide"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control260
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control260 control.
    '''</summary>
    Public Sub __DataBinding__control260(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads Side into hidSide for this row.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Side"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control261 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control261() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidSurgicalAssistant for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidSurgicalAssistant"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control261
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control261 control.
    '''</summary>
    Public Sub __DataBinding__control261(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads SurgicalAssistant. The string form is whatever the column holds, for example an
        ' identifier or a name, converted under the current culture.
        target.Value = Global.System.Convert.ToString(Container.DataItem("SurgicalAssistant"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control262 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control262() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidIsolationRoom for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidIsolationRoom"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control262
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control262 control.
    '''</summary>
    Public Sub __DataBinding__control262(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads IsolationRoom. A Boolean column would render as "True" or "False", the Boolean
        ' string form, not as 1 or 0.
        target.Value = Global.System.Convert.ToString(Container.DataItem("IsolationRoom"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control263 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control263() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidPreAnaesthesiaApp for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidPreAnaesthesiaApp"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control263
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control263 control.
    '''</summary>
    Public Sub __DataBinding__control263(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads PreAnaesthesiaApp. A DateTime value would be formatted with the current culture's
        ' general pattern, so its text differs between server cultures.
        target.Value = Global.System.Convert.ToString(Container.DataItem("PreAnaesthesiaApp"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control264 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control264() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidBloodRequired for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidBloodRequired"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control264
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control264 control.
    '''</summary>
    Public Sub __DataBinding__control264(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads BloodRequired. It sits next to hidNoofUnits, which carries the NoofUnits column
        ' for the same row.
        target.Value = Global.System.Convert.ToString(Container.DataItem("BloodRequired"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control265 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control265() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidNoofUnits for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidNoofUnits"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control265
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control265 control.
    '''</summary>
    Public Sub __DataBinding__control265(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads NoofUnits. A numeric value such as 3 becomes "3", and a null becomes an empty
        ' string, so consumers must handle both a number and an empty value.
        target.Value = Global.System.Convert.ToString(Container.DataItem("NoofUnits"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control266 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control266() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidType for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidType"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control266
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control266 control.
    '''</summary>
    Public Sub __DataBinding__control266(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads the column literally named Type.
        target.Value = Global.System.Convert.ToString(Container.DataItem("Type"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control267 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control267() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidBloodInvestigation for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidBloodInvestigation"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control267
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control267 control.
    '''</summary>
    Public Sub __DataBinding__control267(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads BloodInvestigation into the field.
        target.Value = Global.System.Convert.ToString(Container.DataItem("BloodInvestigation"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control268 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control268() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidSignificantMedical for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.ID = "hidSignificantMedical"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control268
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control268 control.
    '''</summary>
    Public Sub __DataBinding__control268(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads SignificantMedical. Multi-line text is kept with its line breaks inside the value
        ' attribute.
        target.Value = Global.System.Convert.ToString(Container.DataItem("SignificantMedical"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control269 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control269() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Creates hidSSCODE for one row.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ' As with hidACCOMODATIONTYPE, the ID differs from its column: it is filled from SS_CODE,
        ' with an underscore.
        ctrl.ID = "hidSSCODE"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control269
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control269 control.
    '''</summary>
    Public Sub __DataBinding__control269(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads SS_CODE into hidSSCODE.
        target.Value = Global.System.Convert.ToString(Container.DataItem("SS_CODE"), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control270 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function _
            __BuildControl__control270() As Global.System.Web.UI.WebControls.ImageButton

        ' Builds the per-row image button. Unlike the hidden fields it causes a postback when
        ' clicked, and it raises a command that bubbles up to the repeater.
        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton

        ctrl = New Global.System.Web.UI.WebControls.ImageButton

        ctrl.TemplateControl = Me
        ' The stylesheet skin is applied before any property is set, so every explicit value
        ' assigned below overrides the skin's value for the same property.
        ctrl.ApplyStyleSheetSkin(Me)
        ' The relative URL is resolved against the template's folder, which is known because
        ' TemplateControl was set above. "../Img/Edit.png" therefore points to an Img folder one
        ' level above this page's folder.
        ctrl.ImageUrl = "../Img/Edit.png"
        ' The style string contains a line break and indentation. It is rendered inside the style
        ' attribute, where CSS ignores whitespace between declarations.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px; height: 15px; margin-top: 0px;" & vbCrLf & "                                            width: 15px;")
        ' On click, the command bubbles from the button through its RepeaterItem to the Repeater's
        ' ItemCommand event. There, CommandName "ViewRow" identifies the action and
        ' CommandArgument identifies the row.
        ctrl.CommandName = "ViewRow"
        ctrl.CssClass = "NewButton"
        ' imgView repeats in every row under the same per-row naming rule as the hidden fields.
        ctrl.ID = "imgView"
        ctrl.ToolTip = "View Item"

        ' CommandArgument and the data- attributes depend on the row, so they are assigned at bind
        ' time by the handler rather than here.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control270
        Return ctrl

    End Function

    '''<summary>
    '''__DataBinding__control270 control.
    '''</summary>
    Public Sub __DataBinding__control270(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Binds the button to its row. It puts the request number into CommandArgument and adds
        ' two data- attributes that client script can read without a postback.
        Dim target As Global.System.Web.UI.WebControls.ImageButton
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        target = CType(sender, Global.System.Web.UI.WebControls.ImageButton)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' CommandArgument is kept in view state and returned to the server on click. The
        ' ItemCommand handler therefore receives this row's ReqNo as a string, and must parse it
        ' if it needs a number.
        target.CommandArgument = Global.System.Convert.ToString(Container.DataItem("ReqNo"), Global.System.Globalization.CultureInfo.CurrentCulture)
        ' Entries in the Attributes collection render as attributes on the input element. Browsers
        ' treat attribute names case-insensitively, so script sees this one as data-surname, with
        ' the dataset key "surname".
        target.Attributes("data-SurName") = Global.System.Convert.ToString(Container.DataItem("SurgeryName"), Global.System.Globalization.CultureInfo.CurrentCulture)
        ' ItemIndex is zero-based within the repeater's items, so adding 1 gives a 1-based serial:
        ' the first row gets "1" and the twelfth gets "12". The addition is done before
        ' conversion, so the result is numeric text.
        target.Attributes("data-slno") = Global.System.Convert.ToString((Container.ItemIndex + 1), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

End Class
End Namespace
