Option Explicit On


Namespace ASP
Partial Public Class theatre_theatresurgeryrequest_aspx
    Inherits Global.Theatre_TheatreSurgeryRequest

    '''<summary>
    '''__BuildControl__control271 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control271() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds one row's hidden field for the Saved value. The item template calls this once for
        ' every repeater row it creates, so each row gets its own instance with the same ID.
        ' RepeaterItem is a naming container, so the rendered client IDs still differ from row to
        ' row.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ' Binding the control to this page as its TemplateControl makes relative paths and
        ' template lookups resolve against the page, not against whatever container the control is
        ' later added to.
        ctrl.TemplateControl = Me


        ctrl.ID = "hidSaved"
        ctrl.Attributes("type") = "hidden"

        ' Nothing else here assigns Value, so the field stays empty until DataBind reaches the
        ' repeater row. On a postback, a field that has not been re-bound keeps the value the
        ' browser posted.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control271

        Return ctrl
    End Function

   ''' <summary>
   ''' Runs during the repeater's data binding, after the item template has placed this control
   ''' inside a RepeaterItem whose DataItem is the current source row.
   ''' </summary>
   Public Sub __DataBinding__control271(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        ' For a control built by the item template, BindingContainer is its RepeaterItem. The cast
        ' throws InvalidCastException if the control is ever moved under a different kind of
        ' binding container, so it has to stay inside the item template.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed Object, so "Saved" is read by late binding through the item's default
        ' indexer. The bound source must expose a member with that name, or binding fails at run
        ' time. Convert.ToString turns DBNull or Nothing into an empty string, so a null Saved
        ' value renders as value="" and raises no error.
        target.Value = System.Convert.ToString(Container.DataItem("Saved"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control272 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control272() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the row's hidden field for the Removed value. It follows the same build-then-bind
        ' pattern as hidSaved, and its value also comes only from data binding.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me


        ctrl.ID = "hidRemoved"
        ctrl.Attributes("type") = "hidden"

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control272

        Return ctrl
    End Function

   ''' <summary>
   ''' Binding handler for hidRemoved. It reads the same RepeaterItem the sibling handlers read, so
   ''' all of a row's hidden fields describe the same source row.
   ''' </summary>
   Public Sub __DataBinding__control272(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Formatting uses the request thread's CurrentCulture, so a numeric or date Removed value
        ' is written in that culture's format. Code that parses the field back on postback has to
        ' use the same culture.
        target.Value = System.Convert.ToString(Container.DataItem("Removed"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control273 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control273() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidItemSlno, the row's serial-number field. Unlike its neighbours, its value is
        ' computed from the row's position rather than read from a source column.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me


        ctrl.ID = "hidItemSlno"
        ctrl.Attributes("type") = "hidden"

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control273

        Return ctrl
    End Function

   ''' <summary>
   ''' Binding handler for hidItemSlno. It does not touch DataItem, so it works even if the source
   ''' has no serial column.
   ''' </summary>
   Public Sub __DataBinding__control273(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is the zero-based position among data rows; header and footer are not counted.
        ' Adding 1 gives a one-based serial: the first row gets "1" and the third (ItemIndex 2)
        ' gets "3". The delete button in the same row uses the same expression, so the two numbers
        ' always match.
        target.Value = System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control274 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control274() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the row's hidden field for ReqNo, the request number shown in that row.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me


        ctrl.ID = "hidReqNo"
        ctrl.Attributes("type") = "hidden"

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control274

        Return ctrl
    End Function

   ''' <summary>
   ''' Binding handler for hidReqNo. The lookup is by column name, so renaming the ReqNo column in
   ''' the data source breaks this row field and the delete button's data-Reqno attribute together.
   ''' </summary>
   Public Sub __DataBinding__control274(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads the same ReqNo column as the delete button's data-Reqno attribute, so within one
        ' row the hidden field and the attribute hold identical text.
        target.Value = System.Convert.ToString(Container.DataItem("ReqNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control275 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control275() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the row's hidden field for SurgeryName. Each row carries its own copy, so client
        ' code can read it without asking the server.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me


        ctrl.ID = "hidSurgeryName"
        ctrl.Attributes("type") = "hidden"

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control275

        Return ctrl
    End Function

   ''' <summary>
   ''' Binding handler for hidSurgeryName. It pairs with the data-SurName attribute on the delete
   ''' button, which is bound from the same column.
   ''' </summary>
   Public Sub __DataBinding__control275(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A missing or null SurgeryName yields an empty value, because Convert.ToString maps
        ' DBNull and Nothing to an empty string.
        target.Value = System.Convert.ToString(Container.DataItem("SurgeryName"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control276 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control276() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the row's status field. The ID "hidreqStat" uses lower-case "req", and
        ' FindControl lookups and client selectors must match that casing exactly.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me


        ctrl.ID = "hidreqStat"
        ctrl.Attributes("type") = "hidden"

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control276

        Return ctrl
    End Function

   ''' <summary>
   ''' Binding handler for hidreqStat. Its source column name differs from the control's ID.
   ''' </summary>
   Public Sub __DataBinding__control276(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The bound column is RQ_STATUS. The data source must expose exactly that name even though
        ' the control is called hidreqStat.
        target.Value = System.Convert.ToString(Container.DataItem("RQ_STATUS"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control277 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control277() As System.Web.UI.WebControls.ImageButton
        ' Builds the row's delete button. Clicking it posts back, and the Repeater receives the
        ' click as an ItemCommand that carries the row's one-based number.
        Dim ctrl As System.Web.UI.WebControls.ImageButton
        ctrl = New System.Web.UI.WebControls.ImageButton

        ctrl.TemplateControl = Me

        ' The theme skin is applied before the explicit properties below, so ImageUrl, CssClass
        ' and ToolTip set here override whatever the page theme's skin supplies.
        ctrl.ApplyStyleSheetSkin(Me.Page)

        ' ImageUrl goes through the control's URL resolution, which uses the TemplateControl set
        ' above as its base, so this relative path is rendered relative to the page's folder.
        ctrl.ImageUrl = "../Img/Clear.png"
        ' This is a multi-line string literal, so the line break and indentation become part of
        ' the style value. Browsers treat that whitespace as insignificant between declarations.
        ctrl.Attributes("Style") = "padding: 2px; height: 15px; margin-top: 0px;
                                            width: 15px;"
        ' The click bubbles from the RepeaterItem to the Repeater's ItemCommand event with this
        ' CommandName. Any handler that looks for delete requests must compare against the exact
        ' string "DeleteRow".
        ctrl.CommandName = "DeleteRow"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "ImgbtnDel"
        ' ToolTip is rendered as the element's title attribute.
        ctrl.ToolTip = "Delete Item"

        ' The command argument and data attributes are filled only at bind time. If the rows are
        ' not re-bound, they keep the values restored from view state.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control277

        Return ctrl
    End Function

   ''' <summary>
   ''' Binding handler for the delete button. It fills one server-side value (CommandArgument) and
   ''' two client-side attributes from the same row.
   ''' </summary>
   Public Sub __DataBinding__control277(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.ImageButton

        target = CType(sender, System.Web.UI.WebControls.ImageButton)

        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CommandArgument is the one-based row number, for example "3" for the third row. A
        ' handler that indexes RptItemDetails.Items with it has to subtract 1 first.
        target.CommandArgument = System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
        ' The data-* attributes are rendered as written, so client script can read the request
        ' number and surgery name straight from the button. HTML lower-cases attribute names, so
        ' the dataset keys become "reqno" and "surname".
        target.Attributes("data-Reqno") = System.Convert.ToString(Container.DataItem("ReqNo"), System.Globalization.CultureInfo.CurrentCulture)
        target.Attributes("data-SurName") = System.Convert.ToString(Container.DataItem("SurgeryName"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control278 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control278() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Builds the row's print control, a plain div with no server-side events. Clicking it only
        ' runs client script.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        ' The tag name passed to the constructor makes this render as a div element. Its inner
        ' content is a single literal added below.
        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")

        ctrl.TemplateControl = Me


        ctrl.Attributes("class") = "NewButton"
        ctrl.Attributes("style") = "width: 56px; margin-top: 0px; height: 15px; padding: 2px;"
        ' No DataBinding handler is attached, so nothing row-specific is written onto this
        ' element. Its only link to its row is where it sits in the rendered markup.
        ctrl.ID = "divPrintBtn"
        ' The inline handler passes the clicked div element itself to ShowPrintFromGrid.
        ctrl.Attributes("onclick") = "ShowPrintFromGrid(this);"

        ' Casting to IParserAccessor lets children be added the same way the page parser adds
        ' markup content. Those children render inside the div in the order they are added.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        ' This markup is written out verbatim, so the server does not rewrite the image path. The
        ' browser resolves "img/Print.png" against the current page URL, unlike
        ' ImageButton.ImageUrl, which goes through server-side URL resolution.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("
                                            <img src=""img/Print.png"" height=""15"" alt="" Print Report "" style=""margin-bottom: 0px;"" />
                                            Print
                                        "))

        ' The returned div is appended to the row by the item template, after the literal that
        ' opens the last cell.
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control226 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control226(ByVal __ctrl As Global.System.Web.UI.Control)

        ' Item-template body. The template calls it once per data row, passing the new
        ' RepeaterItem as __ctrl. Each AddParsedSubObject appends a child, so the call order is
        ' both the render order and the order of the row's Controls collection. Reordering these
        ' calls moves cells and fields in the output.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl
        ' DataBoundLiteralControl pieces hold static markup with data-bound text spliced in. They
        ' alternate with hidden fields and whitespace literals to form the row's leading cells.
        __ctrl1 = Me.__BuildControl__control227

        parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl2 = Me.__BuildControl__control228

        parser.AddParsedSubObject(__ctrl2)

        Dim __ctrl4 As System.Web.UI.LiteralControl
        __ctrl4 = New System.Web.UI.LiteralControl("
                                        ")
        ' Whitespace-only literals like this keep the rendered markup laid out like the page
        ' source. They carry no behaviour, but they do occupy slots in the row's Controls
        ' collection.
        parser.AddParsedSubObject(__ctrl4)

        Dim __ctrl23 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl23 = Me.__BuildControl__control229

        parser.AddParsedSubObject(__ctrl23)

        Dim __ctrl24 As System.Web.UI.DataBoundLiteralControl
        __ctrl24 = Me.__BuildControl__control230

        parser.AddParsedSubObject(__ctrl24)

        Dim __ctrl65 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl65 = Me.__BuildControl__control231

        parser.AddParsedSubObject(__ctrl65)

        Dim __ctrl67 As System.Web.UI.LiteralControl
        __ctrl67 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl67)

        Dim __ctrl68 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl68 = Me.__BuildControl__control232

        parser.AddParsedSubObject(__ctrl68)

        Dim __ctrl69 As System.Web.UI.DataBoundLiteralControl
        __ctrl69 = Me.__BuildControl__control233

        parser.AddParsedSubObject(__ctrl69)

        Dim __ctrl70 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl70 = Me.__BuildControl__control234

        parser.AddParsedSubObject(__ctrl70)

        Dim __ctrl72 As System.Web.UI.LiteralControl
        __ctrl72 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl72)

        Dim __ctrl73 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl73 = Me.__BuildControl__control235

        parser.AddParsedSubObject(__ctrl73)

        Dim __ctrl82 As System.Web.UI.LiteralControl
        __ctrl82 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl82)

        Dim __ctrl83 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl83 = Me.__BuildControl__control236

        parser.AddParsedSubObject(__ctrl83)

        Dim __ctrl84 As System.Web.UI.LiteralControl
        __ctrl84 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl84)

        Dim __ctrl85 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl85 = Me.__BuildControl__control237

        parser.AddParsedSubObject(__ctrl85)

        Dim __ctrl86 As System.Web.UI.LiteralControl
        __ctrl86 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl86)

        Dim __ctrl87 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl87 = Me.__BuildControl__control238

        parser.AddParsedSubObject(__ctrl87)

        Dim __ctrl88 As System.Web.UI.LiteralControl
        __ctrl88 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl88)

        Dim __ctrl89 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl89 = Me.__BuildControl__control239

        parser.AddParsedSubObject(__ctrl89)

        Dim __ctrl90 As System.Web.UI.LiteralControl
        __ctrl90 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl90)

        Dim __ctrl91 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl91 = Me.__BuildControl__control240

        parser.AddParsedSubObject(__ctrl91)

        Dim __ctrl92 As System.Web.UI.LiteralControl
        __ctrl92 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl92)

        Dim __ctrl93 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl93 = Me.__BuildControl__control241

        parser.AddParsedSubObject(__ctrl93)

        Dim __ctrl94 As System.Web.UI.DataBoundLiteralControl
        __ctrl94 = Me.__BuildControl__control242

        parser.AddParsedSubObject(__ctrl94)

        Dim __ctrl97 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl97 = Me.__BuildControl__control243

        parser.AddParsedSubObject(__ctrl97)

        Dim __ctrl98 As System.Web.UI.LiteralControl
        __ctrl98 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl98)

        Dim __ctrl99 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl99 = Me.__BuildControl__control244

        parser.AddParsedSubObject(__ctrl99)

        Dim __ctrl100 As System.Web.UI.LiteralControl
        __ctrl100 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl100)

        Dim __ctrl101 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl101 = Me.__BuildControl__control245

        parser.AddParsedSubObject(__ctrl101)

        Dim __ctrl102 As System.Web.UI.LiteralControl
        __ctrl102 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl102)

        Dim __ctrl103 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl103 = Me.__BuildControl__control246

        parser.AddParsedSubObject(__ctrl103)

        Dim __ctrl104 As System.Web.UI.LiteralControl
        __ctrl104 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl104)

        Dim __ctrl105 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl105 = Me.__BuildControl__control247

        parser.AddParsedSubObject(__ctrl105)

        Dim __ctrl106 As System.Web.UI.LiteralControl
        __ctrl106 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl106)

        Dim __ctrl107 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl107 = Me.__BuildControl__control248

        parser.AddParsedSubObject(__ctrl107)

        Dim __ctrl108 As System.Web.UI.LiteralControl
        __ctrl108 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl108)

        Dim __ctrl109 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl109 = Me.__BuildControl__control249

        parser.AddParsedSubObject(__ctrl109)

        Dim __ctrl110 As System.Web.UI.LiteralControl
        __ctrl110 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl110)

        Dim __ctrl111 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl111 = Me.__BuildControl__control250

        parser.AddParsedSubObject(__ctrl111)

        Dim __ctrl112 As System.Web.UI.LiteralControl
        __ctrl112 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl112)

        Dim __ctrl113 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl113 = Me.__BuildControl__control251

        parser.AddParsedSubObject(__ctrl113)

        Dim __ctrl114 As System.Web.UI.LiteralControl
        __ctrl114 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl114)

        Dim __ctrl115 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl115 = Me.__BuildControl__control252

        parser.AddParsedSubObject(__ctrl115)

        Dim __ctrl116 As System.Web.UI.LiteralControl
        __ctrl116 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl116)

        Dim __ctrl117 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl117 = Me.__BuildControl__control253

        parser.AddParsedSubObject(__ctrl117)

        Dim __ctrl118 As System.Web.UI.LiteralControl
        __ctrl118 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl118)

        Dim __ctrl119 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl119 = Me.__BuildControl__control254

        parser.AddParsedSubObject(__ctrl119)

        Dim __ctrl120 As System.Web.UI.LiteralControl
        __ctrl120 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl120)

        Dim __ctrl121 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl121 = Me.__BuildControl__control255

        parser.AddParsedSubObject(__ctrl121)

        Dim __ctrl122 As System.Web.UI.LiteralControl
        __ctrl122 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl122)

        Dim __ctrl133 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl133 = Me.__BuildControl__control256

        parser.AddParsedSubObject(__ctrl133)

        Dim __ctrl134 As System.Web.UI.LiteralControl
        __ctrl134 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl134)

        Dim __ctrl135 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl135 = Me.__BuildControl__control257

        parser.AddParsedSubObject(__ctrl135)

        Dim __ctrl136 As System.Web.UI.LiteralControl
        __ctrl136 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl136)

        Dim __ctrl137 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl137 = Me.__BuildControl__control258

        parser.AddParsedSubObject(__ctrl137)

        Dim __ctrl138 As System.Web.UI.LiteralControl
        __ctrl138 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl138)

        Dim __ctrl139 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl139 = Me.__BuildControl__control259

        parser.AddParsedSubObject(__ctrl139)

        Dim __ctrl140 As System.Web.UI.LiteralControl
        __ctrl140 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl140)

        Dim __ctrl141 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl141 = Me.__BuildControl__control260

        parser.AddParsedSubObject(__ctrl141)

        Dim __ctrl142 As System.Web.UI.LiteralControl
        __ctrl142 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl142)

        Dim __ctrl143 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl143 = Me.__BuildControl__control261

        parser.AddParsedSubObject(__ctrl143)

        Dim __ctrl144 As System.Web.UI.LiteralControl
        __ctrl144 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl144)

        Dim __ctrl145 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl145 = Me.__BuildControl__control262

        parser.AddParsedSubObject(__ctrl145)

        Dim __ctrl146 As System.Web.UI.LiteralControl
        __ctrl146 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl146)

        Dim __ctrl147 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl147 = Me.__BuildControl__control263

        parser.AddParsedSubObject(__ctrl147)

        Dim __ctrl148 As System.Web.UI.LiteralControl
        __ctrl148 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl148)

        Dim __ctrl149 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl149 = Me.__BuildControl__control264

        parser.AddParsedSubObject(__ctrl149)

        Dim __ctrl150 As System.Web.UI.LiteralControl
        __ctrl150 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl150)

        Dim __ctrl151 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl151 = Me.__BuildControl__control265

        parser.AddParsedSubObject(__ctrl151)

        Dim __ctrl152 As System.Web.UI.LiteralControl
        __ctrl152 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl152)

        Dim __ctrl153 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl153 = Me.__BuildControl__control266

        parser.AddParsedSubObject(__ctrl153)

        Dim __ctrl154 As System.Web.UI.LiteralControl
        __ctrl154 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl154)

        Dim __ctrl155 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl155 = Me.__BuildControl__control267

        parser.AddParsedSubObject(__ctrl155)

        Dim __ctrl156 As System.Web.UI.LiteralControl
        __ctrl156 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl156)

        Dim __ctrl157 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl157 = Me.__BuildControl__control268

        parser.AddParsedSubObject(__ctrl157)

        Dim __ctrl158 As System.Web.UI.LiteralControl
        __ctrl158 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl158)

        Dim __ctrl159 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl159 = Me.__BuildControl__control269

        parser.AddParsedSubObject(__ctrl159)

        Dim __ctrl160 As System.Web.UI.LiteralControl
        __ctrl160 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl160)

        Dim __ctrl161 As System.Web.UI.WebControls.ImageButton
        ' An image button closes the run of leading cells. The literal after it ends that cell and
        ' opens the next one.
        __ctrl161 = Me.__BuildControl__control270

        parser.AddParsedSubObject(__ctrl161)

        Dim __ctrl162 As System.Web.UI.LiteralControl
        __ctrl162 = New System.Web.UI.LiteralControl("
                                    </td>
                                    <td align=""center"" style=""width: 3%; text-align: center;"">
                                        ")
        ' Closes the previous cell and opens a 3%-wide centred cell. That cell holds the row's
        ' hidden fields and the delete button, so script starting from the button can reach its
        ' siblings inside the same td.
        parser.AddParsedSubObject(__ctrl162)

        Dim __ctrl163 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl163 = Me.__BuildControl__control271

        ' hidSaved is the first hidden field in the action cell, followed in order by hidRemoved,
        ' hidItemSlno, hidReqNo, hidSurgeryName and hidreqStat.
        parser.AddParsedSubObject(__ctrl163)

        Dim __ctrl165 As System.Web.UI.LiteralControl
        __ctrl165 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl165)

        Dim __ctrl166 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl166 = Me.__BuildControl__control272

        parser.AddParsedSubObject(__ctrl166)

        Dim __ctrl167 As System.Web.UI.LiteralControl
        __ctrl167 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl167)

        Dim __ctrl168 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl168 = Me.__BuildControl__control273

        ' hidItemSlno is added here, just ahead of the delete button. Both carry the same
        ' one-based row number.
        parser.AddParsedSubObject(__ctrl168)

        Dim __ctrl170 As System.Web.UI.LiteralControl
        __ctrl170 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl170)

        Dim __ctrl171 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl171 = Me.__BuildControl__control274

        parser.AddParsedSubObject(__ctrl171)

        Dim __ctrl183 As System.Web.UI.LiteralControl
        __ctrl183 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl183)

        Dim __ctrl184 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl184 = Me.__BuildControl__control275

        parser.AddParsedSubObject(__ctrl184)

        Dim __ctrl186 As System.Web.UI.LiteralControl
        __ctrl186 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl186)

        Dim __ctrl187 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl187 = Me.__BuildControl__control276

        parser.AddParsedSubObject(__ctrl187)

        Dim __ctrl189 As System.Web.UI.LiteralControl
        __ctrl189 = New System.Web.UI.LiteralControl("
                                        ")
        parser.AddParsedSubObject(__ctrl189)

        Dim __ctrl190 As System.Web.UI.WebControls.ImageButton
        __ctrl190 = Me.__BuildControl__control277

        ' The delete button is the last control in the 3% cell, so it renders after all of that
        ' row's hidden fields.
        parser.AddParsedSubObject(__ctrl190)

        Dim __ctrl191 As System.Web.UI.LiteralControl
        __ctrl191 = New System.Web.UI.LiteralControl("
                                    </td>
                                    <td align=""center"" style=""width: 10%; text-align: -webkit-center;"">
                                        ")
        ' Ends the action cell and opens a 10% cell for printing. "-webkit-center" is a
        ' vendor-prefixed value; engines that reject it ignore that declaration and still have the
        ' align="center" attribute.
        parser.AddParsedSubObject(__ctrl191)

        Dim __ctrl192 As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl192 = Me.__BuildControl__control278

        ' The print div is the only server control in the final cell.
        parser.AddParsedSubObject(__ctrl192)

        Dim __ctrl194 As System.Web.UI.LiteralControl
        __ctrl194 = New System.Web.UI.LiteralControl("
                                    </td>
                                </tr>
                            ")
        ' Closes the last cell and the table row. Each data item therefore produces exactly one
        ' tr, and the repeater's output is the header, then N rows, then the footer.
        parser.AddParsedSubObject(__ctrl194)

    End Sub

    '''<summary>
    '''__BuildControl__control279 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control279(ByVal __ctrl As Global.System.Web.UI.Control)

        ' Footer-template body, instantiated once after the last row. It emits only closing tags
        ' for tbody and table, so those elements must already be open in the repeater's output. A
        ' Repeater renders its header and footer even when there are zero rows, which gives an
        ' empty table.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        Dim __ctrl1 As System.Web.UI.LiteralControl
        __ctrl1 = New System.Web.UI.LiteralControl("
                                </tbody> </table>
                            ")
        parser.AddParsedSubObject(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControlRptItemDetails control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRptItemDetails() As System.Web.UI.WebControls.Repeater
        ' Builds the repeater that lists previous requests. It wires three templates to their
        ' build methods: control225 for the header, control226 for each row, and control279 for
        ' the footer.
        Dim ctrl As System.Web.UI.WebControls.Repeater
        ctrl = New System.Web.UI.WebControls.Repeater

        ' The instance is stored in RptItemDetails before the templates are attached. Code-behind
        ' can then set its DataSource and call DataBind through that member.
        Me.RptItemDetails = ctrl
        Dim template1 As System.Web.UI.ITemplate
        ' CompiledTemplateBuilder wraps the build delegate. Each time the repeater instantiates
        ' the template, the delegate runs with the new container as its argument.
        template1 = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control225)

        ctrl.HeaderTemplate = template1

        Dim template2 As System.Web.UI.ITemplate
        template2 = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control226)

        ctrl.ItemTemplate = template2

        Dim template3 As System.Web.UI.ITemplate
        template3 = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control279)

        ctrl.FooterTemplate = template3
        ctrl.ID = "RptItemDetails"
        ' Visible is False at startup, so neither the repeater nor any of its rows is sent to the
        ' browser. Data binding still works, but code has to set Visible to True before anything
        ' renders.
        ctrl.Visible = False

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControldivPrevious control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivPrevious() As System.Web.UI.HtmlControls.HtmlGenericControl
        ' Builds divPrevious, the server-side div that wraps the previous-requests repeater.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")

        ' Storing the div in divPrevious lets code-behind change its style or visibility on the
        ' server.
        Me.divPrevious = ctrl

        ctrl.TemplateControl = Me


        ctrl.ID = "divPrevious"
        ' display:none only hides the div in the browser; unlike the repeater's Visible, the div
        ' is still rendered, so script can show it. The -361px top margin shifts it 361 pixels up
        ' from its normal position in the flow.
        ctrl.Attributes("style") = "color: black; width: 100%; height: 88%;
                        margin-top: -361px; display: none;"

        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("
                        "))

        Dim __ctrl4 As System.Web.UI.WebControls.Repeater
        ' The repeater is the div's only server child. Showing the div reveals rows only if the
        ' repeater was also made visible and bound on the server.
        __ctrl4 = Me.__BuildControlRptItemDetails

        parser.AddParsedSubObject(__ctrl4)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("
                    "))

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlhiddocode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhiddocode() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Page-level hidden field, exposed through hiddocode. On postback, HtmlInputHidden
        ' restores Value from the posted form data, so a value set by client script reaches the
        ' server.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hiddocode = ctrl

        ctrl.TemplateControl = Me


        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hiddocode"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlhdnCancelItemSlno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhdnCancelItemSlno() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Hidden field exposed as hdnCancelItemSlno. It uses the "hdn" prefix where the
        ' neighbouring fields use "hid", so lookups must use exactly this ID.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hdnCancelItemSlno = ctrl

        ctrl.TemplateControl = Me


        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hdnCancelItemSlno"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlhidCancelReqNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidCancelReqNo() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Page-level field for the request number used on the cancel path. It has no binding
        ' handler, so its value comes only from what the browser posts or what server code
        ' assigns.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hidCancelReqNo = ctrl

        ctrl.TemplateControl = Me


        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidCancelReqNo"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlhidCancelRemoved control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidCancelRemoved() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Page-level field named for the Removed value on the cancel path. Like the other cancel
        ' fields, it lives outside the repeater, so there is one instance for the whole page.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hidCancelRemoved = ctrl

        ctrl.TemplateControl = Me


        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidCancelRemoved"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlhidCancelSurgeryDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidCancelSurgeryDate() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Page-level field for a surgery date on the cancel path. Because it is a plain string,
        ' any date format has to be agreed between whatever writes it and whatever reads it.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hidCancelSurgeryDate = ctrl

        ctrl.TemplateControl = Me


        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidCancelSurgeryDate"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlbtnCancel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnCancel() As System.Web.UI.HtmlControls.HtmlInputButton
        ' btnCancel renders as a plain type="button" input, which does not submit the form on its
        ' own. Being styled display:none, users cannot click it while it stays hidden.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton
        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        Me.btnCancel = ctrl

        ctrl.TemplateControl = Me


        ctrl.Attributes("type") = "button"
        ctrl.ID = "btnCancel"
        ctrl.Attributes("style") = "display: none"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlbtnsearch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnsearch() As System.Web.UI.WebControls.Button
        ' btnsearch is a WebForms Button, which renders as a submit input by default and posts
        ' back when clicked. It is hidden with display:none.
        Dim ctrl As System.Web.UI.WebControls.Button
        ctrl = New System.Web.UI.WebControls.Button

        Me.btnsearch = ctrl

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me.Page)

        ctrl.ID = "btnsearch"
        ' btnsearch shows the same "View Previous" text as btnView, so server code has to tell the
        ' two apart by ID or sender, not by label.
        ctrl.Text = "View Previous"
        ctrl.CssClass = "NewButton"
        ctrl.Attributes("Style") = "padding: 5px; height: 37px; width: 100px; display: none;"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlbtnView control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnView() As System.Web.UI.WebControls.Button
        ' btnView is the visible "View Previous" submit button. Clicking it posts the page back to
        ' the server.
        Dim ctrl As System.Web.UI.WebControls.Button
        ctrl = New System.Web.UI.WebControls.Button

        Me.btnView = ctrl

        ctrl.TemplateControl = Me

        ' As with the other WebForms buttons, the skin is applied first, so the CssClass and Style
        ' set below take precedence.
        ctrl.ApplyStyleSheetSkin(Me.Page)

        ctrl.ID = "btnView"
        ctrl.Text = "View Previous"
        ctrl.CssClass = "NewButton"
        ctrl.Attributes("Style") = "height: 30px; width: 110px;"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlbtnTempSave control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnTempSave() As System.Web.UI.WebControls.Button
        ' btnTempSave is a submit button whose label includes the "[Alt+S]" text. This builder
        ' sets no AccessKey property.
        Dim ctrl As System.Web.UI.WebControls.Button
        ctrl = New System.Web.UI.WebControls.Button

        Me.btnTempSave = ctrl

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me.Page)

        ctrl.ID = "btnTempSave"
        ctrl.Text = "Save[Alt+S]"
        ctrl.CssClass = "NewButton"
        ctrl.Attributes("Style") = "height: 30px; width: 110px;"

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControlCloseButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlCloseButton() As System.Web.UI.HtmlControls.HtmlInputButton
        ' CloseButton is an HTML input button, not a WebForms Button, so it has no skin and its
        ' class and style are written straight into Attributes.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton
        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        Me.CloseButton = ctrl

        ctrl.TemplateControl = Me


        ' The rendered name attribute of an HTML input control is taken from its UniqueID.
        ctrl.Name = "CloseButton"
        ctrl.Attributes("type") = "button"
        ctrl.Attributes("class") = "NewButton"
        ctrl.ID = "CloseButton"
        ctrl.Attributes("style") = "height: 30px;
                    width: 110px;"
        ' For an input button, Value is the visible caption, rendered as the value attribute.
        ctrl.Value = "Close[Alt+O]"

        Return ctrl
    End Function


End Class
End Namespace
