' Builds part of a surgery request page's control tree: two bordered div panels, each with a text
' input, a hidden field, an Add button and a Repeater of selected entries, followed by
' payment-type table cells and a series of numbered list items. Each panel builder adds its
' children through IParserAccessor in a fixed sequence, and that sequence is the order the HTML is
' rendered in. Literal strings open and close table cells and list elements across neighbouring
' calls, so they only produce valid markup when they stay together. Controls inside the
' anaesthetist Repeater's item template fill themselves in DataBinding handlers from each row's
' DataItem. A row's display order comes from its position (ItemIndex + 1), not from the data.
Namespace ASP
Partial Public Class theatre_theatresurgeryrequest_aspx
    Inherits Global.Theatre_TheatreSurgeryRequest

    '''<summary>
    '''__BuildControl__control57 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Assembles the "divSurgoens" panel from static markup and four child builders (control58
        ' to control61) and returns it without a parent; the caller must add it to the tree.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ' The "Mandatory" class is the only markup difference from the "divAnesthesiologists"
        ' panel below, which has just "LGBorder". Any CSS or script that selects by these class
        ' names depends on them staying as they are.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder Mandatory")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "color: Black; padding: 10px;")
        ' The ID is used exactly as spelled here. Any server or client lookup of this panel has to
        ' use the same spelling.
        ctrl.ID = "divSurgoens"

        ' Children are added through the parser interface, the same way the page parser adds them.
        ' Each AddParsedSubObject call appends a child, so moving a call moves that piece of HTML.
        Dim __parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)

        ' Adds static markup that the page keeps in its string resource, read at the given
        ' position and length. These arguments only stay valid while the resource is unchanged.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72595, 850, True))
        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control58
        __parser.AddParsedSubObject(__ctrl1)

        ' Adds only a line break and indentation, which keeps the rendered source readable and has
        ' no effect on layout.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    "))
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control59
        __parser.AddParsedSubObject(__ctrl2)

        ' Ends one table cell and starts the next, so the Add button lands in its own cell. This
        ' literal is not balanced HTML on its own and must stay between the markup emitted before
        ' and after it.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                <td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    "))
        Dim __ctrl3 As Global.System.Web.UI.WebControls.Button = Me.__BuildControl__control60
        __parser.AddParsedSubObject(__ctrl3)

        ' Adds more static resource markup between the button and the Repeater.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73445, 262, True))
        Dim __ctrl4 As Global.System.Web.UI.WebControls.Repeater = Me.__BuildControl__control61
        __parser.AddParsedSubObject(__ctrl4)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    "))

        ' The returned div already holds all its children in render order.
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control81 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control81() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds the "TxtDAnsName" free-text input for the anaesthetist panel. It has no binding
        ' handler, so it starts empty on every request unless a posted value or other code fills
        ' it.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ' Sets the type attribute explicitly, so the rendered tag always reads type="text".
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "TxtDAnsName"
        ' Renaming the "txtAnsClass" class would break any script or CSS that selects these inputs
        ' by class.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "txtAnsClass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 95%;")

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control82 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control82() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the panel-level hidden field "hidAnsDocCode", which sits next to TxtDAnsName. It
        ' is not data-bound, so its value comes only from postback or from code that sets it.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAnsDocCode"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control83 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control83() As System.Web.UI.WebControls.Button
        ' Builds the Add button for the anaesthetist panel. The button sits outside any Repeater,
        ' so its command reaches handlers through its own Command event, not through ItemCommand.
        Dim ctrl As System.Web.UI.WebControls.Button

        ctrl = New System.Web.UI.WebControls.Button

        ' The stylesheet skin is applied first so the ID, CssClass and Text set afterwards
        ' override any skin values.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnaddans"
        ctrl.CssClass = "btnAnsAdd NewButton"
        ctrl.Text = "Add"
        ' Command handlers compare this name as a string, so the text must match them exactly.
        ctrl.CommandName = "AddAnaesthetists"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control85 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control85(ByVal __ctrl As System.Web.UI.Control)

        ' Header template of RptAnsDoc. It runs once per data binding, before any item, and writes
        ' the opening <ul> that the items' <li> elements go into.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' The "Anessortable" class on the list is the hook any CSS or client script uses to find
        ' this list. The matching </ul> is written by the footer template.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                <ul class=""Anessortable"" style=""margin-top: 1px; margin-bottom: 1px;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            "))

    End Sub

    '''<summary>
    '''__BuildControl__control87 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control87() As System.Web.UI.WebControls.Label
        ' Builds the bold name label for one repeater row. A fresh instance is created for every
        ' item the template is instantiated for.
        Dim ctrl As System.Web.UI.WebControls.Label

        ctrl = New System.Web.UI.WebControls.Label

        ' Makes this page the label's template owner, as is done for every control built inside
        ' the item template.
        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblAnesthetistname"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "font-weight: bold; margin-top: 6px;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            display: inline-block; color: black;")
        ' The text is only set when the repeater item data-binds. On a postback that recreates
        ' rows from view state, the label keeps its saved text instead.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control87

        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the label from the row's "DAnsName" field. BindingContainer is the RepeaterItem that
    ''' holds the label, and DataItem is that row's source object, indexed late-bound by column
    ''' name. A DBNull value becomes an empty string through Convert.ToString. A source object
    ''' without that column makes the indexer throw.
    ''' </summary>
    Public Sub __DataBinding__control87(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.Label

        target = CType(sender, System.Web.UI.WebControls.Label)
        ' This cast only holds while the label stays inside a Repeater item template. Moved to the
        ' header or footer, it would have no item to bind to.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Text = Convert.ToString(Container.DataItem("DAnsName"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control88 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control88() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the per-row hidden "hidAnDocCode". Each RepeaterItem is a naming container, so
        ' this ID repeats on every row without clashing, and it is a different ID from the
        ' panel-level "hidAnsDocCode".
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAnDocCode"
        ' The value is bound on DataBind only, so posted-back rows keep whatever the browser sent.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control88

        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the row's "DAnsCode" field into the hidden value. DBNull gives an empty string, and a
    ''' source object missing the column throws.
    ''' </summary>
    Public Sub __DataBinding__control88(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(Container.DataItem("DAnsCode"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control89 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control89() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds the per-row "txtAnesOrder" input, which holds the row's 1-based position.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtAnesOrder"
        ' display:none keeps the input in the form, so it still posts back, while hiding it. The
        ' right alignment only matters if a script shows it.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%; background-color: #F7F7F7;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            text-align: right; display: none;")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control89

        Return ctrl
    End Function

    ''' <summary>
    ''' Writes the row number from the item's position instead of from any data field. ItemIndex is
    ''' 0-based, so the third row gets 2 + 1 = "3". Reordering the data source renumbers the rows.
    ''' </summary>
    Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Converting a small integer with CurrentCulture gives plain digits, for example 1 becomes
        ' "1".
        target.Value = Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control92 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control92() As System.Web.UI.WebControls.ListItem
        ' The "None" choice. Server code reads the Value "NONE", not the displayed Text.
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Text = "None"
        ctrl.Value = "NONE"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control93 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control93() As System.Web.UI.WebControls.ListItem
        ' First-anaesthesiologist choice, identified on the server by the Value "FIRSTANAS".
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Text = "First Anaesthesiologist"
        ctrl.Value = "FIRSTANAS"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control94 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control94() As System.Web.UI.WebControls.ListItem
        ' Second-anaesthesiologist choice, identified on the server by the Value "SECONDANAS".
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Text = "Second Anaesthesiologist"
        ctrl.Value = "SECONDANAS"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control91 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control91(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        ' Adds the three choices in display order. A DropDownList with no explicit selection
        ' selects its first item, so every new row starts at "None".
        Dim listItem As System.Web.UI.WebControls.ListItem

        listItem = Me.__BuildControl__control92
        __ctrl.Add(listItem)

        listItem = Me.__BuildControl__control93
        __ctrl.Add(listItem)

        listItem = Me.__BuildControl__control94
        __ctrl.Add(listItem)

    End Sub

    '''<summary>
    '''__BuildControl__control90 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control90() As System.Web.UI.WebControls.DropDownList
        ' Builds the per-row role selector "cmbAnesDoctorType", one per repeater item.
        Dim ctrl As System.Web.UI.WebControls.DropDownList

        ctrl = New System.Web.UI.WebControls.DropDownList

        ctrl.TemplateControl = Me

        ' The skin is applied before the explicit Width and CssClass so those values win over the
        ' skin.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cmbAnesDoctorType"
        ctrl.Width = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.CssClass = "drpclass"
        ' On every change the browser calls the page script function GetValue, passing the select
        ' element itself.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onchange", "GetValue(this);")
        ' Fills the Items collection in place. Items are rebuilt each time the template is
        ' instantiated, and view state then restores the selection on postback.
        Me.__BuildControl__control91(ctrl.Items)

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control95 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control95() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the per-row hidden "hidAnesTypeCode". It has no binding handler, so it starts
        ' empty on each instantiated row and only gets a value from postback or script. Its ID
        ' differs from "hidAnsTypeCode" built below.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAnesTypeCode"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control96 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control96() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the per-row hidden "hidanItemSlno", which carries the row's serial number back on
        ' postback.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidanItemSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control96

        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the row's "ItemSlno" into the hidden value. The delete button's CommandArgument is
    ''' bound from the same field, so both identify the same row.
    ''' </summary>
    Public Sub __DataBinding__control96(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control97 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control97() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the per-row hidden "hidAnsRemoved", which round-trips the row's "Removed" field.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAnsRemoved"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control97

        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the "Removed" field as text. If the column is Boolean the value reads "True" or
    ''' "False", and DBNull gives an empty string.
    ''' </summary>
    Public Sub __DataBinding__control97(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(Container.DataItem("Removed"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control98 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control98() As System.Web.UI.WebControls.ImageButton
        ' Builds the per-row delete image button. Because it sits in a RepeaterItem, its command
        ' bubbles up and is raised as the Repeater's ItemCommand with CommandName "DeleteItem".
        Dim ctrl As System.Web.UI.WebControls.ImageButton

        ctrl = New System.Web.UI.WebControls.ImageButton

        ' Setting the template owner lets the relative ImageUrl below resolve against this page's
        ' directory.
        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)
        ' The relative path is resolved for the browser at render time. Moving the page to another
        ' folder changes where it points.
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            margin-top: 0px;")
        ctrl.CommandName = "DeleteItem"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgaDelete"
        ctrl.ToolTip = "Delete Item"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control98

        Return ctrl
    End Function

    ''' <summary>
    ''' Sets CommandArgument to the row's "ItemSlno", so an ItemCommand handler can tell which row
    ''' to delete by serial number, not position. For example, ItemSlno 5 gives CommandArgument "5".
    ''' </summary>
    Public Sub __DataBinding__control98(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.ImageButton

        target = CType(sender, System.Web.UI.WebControls.ImageButton)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.CommandArgument = Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control86 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control86(ByVal __ctrl As System.Web.UI.Control)

        ' Item template of RptAnsDoc, run once for every data item. It builds fresh controls for
        ' the row and interleaves them with static markup, so each child's position in the HTML
        ' follows the call order below.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' Opens the row's markup from the page resource before the name label. The closing tags
        ' for this row are written at the end of this method.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73707, 444, True))
        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label = Me.__BuildControl__control87
        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        "))
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control88
        __parser.AddParsedSubObject(__ctrl2)

        ' Adds resource markup between the code field and the order input. The position and length
        ' must match the resource.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(74151, 290, True))
        Dim __ctrl3 As Global.System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control89
        __parser.AddParsedSubObject(__ctrl3)

        ' Adds resource markup that sits in front of the role dropdown.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(74441, 291, True))
        Dim __ctrl4 As Global.System.Web.UI.WebControls.DropDownList = Me.__BuildControl__control90
        __parser.AddParsedSubObject(__ctrl4)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        "))
        Dim __ctrl5 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control95
        __parser.AddParsedSubObject(__ctrl5)

        ' Adds resource markup after the type-code hidden field, before the serial-number field.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(74732, 286, True))
        Dim __ctrl6 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control96
        __parser.AddParsedSubObject(__ctrl6)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        "))
        Dim __ctrl7 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control97
        __parser.AddParsedSubObject(__ctrl7)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        "))
        Dim __ctrl8 As Global.System.Web.UI.WebControls.ImageButton = Me.__BuildControl__control98
        __parser.AddParsedSubObject(__ctrl8)

        ' Closes the row's </div> and </li>, so each item ends as a complete list entry inside the
        ' header's <ul>.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                </li>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            "))

    End Sub

    '''<summary>
    '''__BuildControl__control99 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control99(ByVal __ctrl As System.Web.UI.Control)

        ' Footer template, run once after all items. It closes the list that the header opened.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' Writing </ul> here pairs with the header's <ul>. Removing either template leaves the
        ' list unbalanced.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                </ul>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            "))

    End Sub

    '''<summary>
    '''__BuildControl__control84 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control84() As System.Web.UI.WebControls.Repeater
        ' Builds the "RptAnsDoc" Repeater and wires its header, item and footer templates as
        ' delegates. Templates are only instantiated when the Repeater binds to data or recreates
        ' its rows from view state, and no data source is set here.
        Dim ctrl As System.Web.UI.WebControls.Repeater

        ctrl = New System.Web.UI.WebControls.Repeater

        ' CompiledTemplateBuilder calls the given builder against each new container, so every
        ' instance gets its own set of controls.
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control85)
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control86)
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control99)
        ' Server code refers to the Repeater by this ID.
        ctrl.ID = "RptAnsDoc"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control80 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control80() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Assembles the "divAnesthesiologists" panel with the same layout as divSurgoens: resource
        ' markup, name input, hidden code, a cell break, the Add button, more markup, then the
        ' Repeater.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "color: Black; padding: 10px;")
        ctrl.ID = "divAnesthesiologists"

        Dim __parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)

        ' Leading static markup from the page resource, read by position and length.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(75018, 865, True))
        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control81
        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    "))
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control82
        __parser.AddParsedSubObject(__ctrl2)

        ' Ends the input cell and opens the button cell. It depends on the markup around it to
        ' form balanced HTML.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                <td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    "))
        Dim __ctrl3 As Global.System.Web.UI.WebControls.Button = Me.__BuildControl__control83
        __parser.AddParsedSubObject(__ctrl3)

        ' Static markup placed between the Add button and the anaesthetist list.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(75883, 262, True))
        Dim __ctrl4 As Global.System.Web.UI.WebControls.Repeater = Me.__BuildControl__control84
        __parser.AddParsedSubObject(__ctrl4)

        ' Trailing whitespace before the div closes.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    "))

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control100 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control100() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds the "TxtAnsType" input. Its binding handler reads the BindingContainer as a
        ' RepeaterItem, so it only binds correctly when this input is placed in a repeater item.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "TxtAnsType"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "txtanstypeclass")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 67%;")
        ' The value is filled during DataBind, not at construction.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control100

        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the input from the row's "AnsType" field.
    ''' </summary>
    Public Sub __DataBinding__control100(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' IIf evaluates both branches, so the field is read twice even when it is DBNull. A DBNull
        ' value becomes "", and any other value is converted with CurrentCulture, so a value of 12
        ' becomes "12".
        target.Value = Convert.ToString(IIf(IsDBNull(Container.DataItem("AnsType")), "", Container.DataItem("AnsType")), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control101() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the hidden "hidAnsTypeCode", which is bound from the row's "AnsTypeCode" field,
        ' with the same row-container requirement as TxtAnsType.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAnsTypeCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control101

        Return ctrl
    End Function

    ''' <summary>
    ''' Copies "AnsTypeCode" into the hidden value.
    ''' </summary>
    Public Sub __DataBinding__control101(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' A DBNull code gives an empty string through the IIf check, so script reading the field
        ' sees "" and never the text of a null.
        target.Value = Convert.ToString(IIf(IsDBNull(Container.DataItem("AnsTypeCode")), "", Container.DataItem("AnsTypeCode")), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control102() As System.Web.UI.WebControls.DropDownList
        ' Builds the "cmbWoundLevel" dropdown. This builder adds no items to it.
        Dim ctrl As System.Web.UI.WebControls.DropDownList

        ctrl = New System.Web.UI.WebControls.DropDownList

        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cmbWoundLevel"
        ctrl.CssClass = "drpclass"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control103() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Builds the label cell for the payment-type row. Because the cell is a server control
        ' with an ID, code can change or hide it, along with its "Payment Type" text, as one unit.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ctrl.ID = "tdPaymentTypeName"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 12%; text-align: right;")

        Dim __parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                Payment Type" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            "))

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control105() As System.Web.UI.WebControls.DropDownList
        ' Builds the "cmbPaymentType" dropdown. This builder adds no items; it only sets the skin,
        ' ID, class and full width inside its cell.
        Dim ctrl As System.Web.UI.WebControls.DropDownList

        ctrl = New System.Web.UI.WebControls.DropDownList

        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cmbPaymentType"
        ctrl.CssClass = "drpclass"
        ' A width of 100% fills the 15%-wide cell built below, not the whole row.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 100%;")

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control104() As System.Web.UI.HtmlControls.HtmlTableCell
        ' Builds the cell that holds the payment-type dropdown, placed after the
        ' "tdPaymentTypeName" cell.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        ' Spanning two columns means the surrounding table row counts this cell as two columns
        ' when its cells line up with other rows.
        ctrl.ColSpan = 2
        ctrl.ID = "tdPaymentTypeControl"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 15%;")

        Dim __parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        ' The dropdown is the cell's only server child, with whitespace literals on each side.
        Dim __ctrl1 As Global.System.Web.UI.WebControls.DropDownList = Me.__BuildControl__control105
        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            "))

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control107() As System.Web.UI.WebControls.ListItem
        ' Builds a numbered choice whose Value and Text are both "1", so SelectedValue and the
        ' displayed text agree. Builders control108 to control116 follow the same pattern for 2 to
        ' 10.
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "1"
        ctrl.Text = "1"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control108() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "2"
        ctrl.Text = "2"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control109() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "3"
        ctrl.Text = "3"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control110() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "4"
        ctrl.Text = "4"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control111() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "5"
        ctrl.Text = "5"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control112() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "6"
        ctrl.Text = "6"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control113 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control113() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "7"
        ctrl.Text = "7"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control114() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "8"
        ctrl.Text = "8"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control115() As System.Web.UI.WebControls.ListItem
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "9"
        ctrl.Text = "9"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control116 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control116() As System.Web.UI.WebControls.ListItem
        ' The last numbered choice, with Value and Text both "10". Compared as strings, "10" sorts
        ' before "2", so any code that orders these values must parse them as numbers first.
        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = New System.Web.UI.WebControls.ListItem

        ctrl.Value = "10"
        ctrl.Text = "10"

        Return ctrl
    End Function

End Class
End Namespace
