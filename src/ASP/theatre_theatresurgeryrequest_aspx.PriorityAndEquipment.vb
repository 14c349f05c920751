Option Explicit On


Namespace ASP
Partial Public Class theatre_theatresurgeryrequest_aspx
    Inherits Global.Theatre_TheatreSurgeryRequest

    '''<summary>
    '''__BuildControl__control117 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control117() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        ' Value and text are the same string for these numeric items, so SelectedValue matches the
        ' number the user sees. Code parsing it gets an integer from 11 to 20 for this range.
        __ctrl.Value = "11"

        __ctrl.Text = "11"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control118 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control118() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "12"

        __ctrl.Text = "12"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control119 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control119() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "13"

        __ctrl.Text = "13"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control120 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control120() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "14"

        __ctrl.Text = "14"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control121 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control121() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "15"

        __ctrl.Text = "15"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control122 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control122() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "16"

        __ctrl.Text = "16"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control123 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control123() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "17"

        __ctrl.Text = "17"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control124 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control124() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "18"

        __ctrl.Text = "18"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control125 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control125() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "19"

        __ctrl.Text = "19"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control126 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control126() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "20"

        ' This is the last option of the cmbHeadPriority select. It is appended twentieth, so it
        ' ends up at index 19 and follows the "19" item built just above.
        __ctrl.Text = "20"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control106() As System.Web.UI.HtmlControls.HtmlSelect
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlSelect

        __ctrl = New System.Web.UI.HtmlControls.HtmlSelect

        ' The select is stored in no page field and gets no TemplateControl here. Its ID,
        ' cmbHeadPriority, is the only handle server code has to it.
        __ctrl.ID = "cmbHeadPriority"

        ' Width is set through the inline style collection rather than a property, so it renders
        ' as style="width: 60px;".
        __ctrl.Attributes.CssStyle.Value = "width: 60px;"

        Dim __ctrl1 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control107

        ' For an HtmlSelect, AddParsedSubObject takes ListItem objects and appends them to Items.
        ' Other child types raise an exception, so only list items are passed here.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' Items are appended in call order. The twenty calls below fix both the display order and
        ' each option's index, so reordering them changes which value a given index refers to.
        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control108

        __parser.AddParsedSubObject(__ctrl2)

        Dim __ctrl3 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control109

        __parser.AddParsedSubObject(__ctrl3)

        Dim __ctrl4 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control110

        __parser.AddParsedSubObject(__ctrl4)

        Dim __ctrl5 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control111

        __parser.AddParsedSubObject(__ctrl5)

        Dim __ctrl6 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control112

        __parser.AddParsedSubObject(__ctrl6)

        Dim __ctrl7 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control113

        __parser.AddParsedSubObject(__ctrl7)

        Dim __ctrl8 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control114

        __parser.AddParsedSubObject(__ctrl8)

        Dim __ctrl9 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control115

        __parser.AddParsedSubObject(__ctrl9)

        Dim __ctrl10 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control116

        __parser.AddParsedSubObject(__ctrl10)

        Dim __ctrl11 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control117

        __parser.AddParsedSubObject(__ctrl11)

        Dim __ctrl12 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control118

        __parser.AddParsedSubObject(__ctrl12)

        Dim __ctrl13 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control119

        __parser.AddParsedSubObject(__ctrl13)

        Dim __ctrl14 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control120

        __parser.AddParsedSubObject(__ctrl14)

        Dim __ctrl15 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control121

        __parser.AddParsedSubObject(__ctrl15)

        Dim __ctrl16 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control122

        __parser.AddParsedSubObject(__ctrl16)

        Dim __ctrl17 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control123

        __parser.AddParsedSubObject(__ctrl17)

        Dim __ctrl18 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control124

        __parser.AddParsedSubObject(__ctrl18)

        Dim __ctrl19 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control125

        __parser.AddParsedSubObject(__ctrl19)

        Dim __ctrl20 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control126

        __parser.AddParsedSubObject(__ctrl20)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control129 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control129() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        ' The values are single letters that do not always match the text's first letter: Normal
        ' is L, Urgent is H, Emergency is R. Code testing the chosen priority has to compare
        ' against these letters, not the captions.
        __ctrl.Value = "L"

        __ctrl.Text = "Normal"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control130 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control130() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "E"

        __ctrl.Text = "Elective"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control131 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control131() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "H"

        __ctrl.Text = "Urgent"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control132 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control132() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "R"

        __ctrl.Text = "Emergency"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control128 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Sub __BuildControl__control128(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)
        ' The display order is Normal, Elective, Urgent, Emergency. With no explicit selection the
        ' list falls back to its first item, so an untouched list posts L.
        Dim __ctrl1 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control129

        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control130

        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control131

        __ctrl.Add(__ctrl3)

        Dim __ctrl4 As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control132

        __ctrl.Add(__ctrl4)
    End Sub

    '''<summary>
    '''__BuildControl__control127 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control127() As System.Web.UI.WebControls.DropDownList
        Dim __ctrl As System.Web.UI.WebControls.DropDownList

        __ctrl = New System.Web.UI.WebControls.DropDownList

        ' Skin settings are applied first, so the fixed width and CSS class set below replace any
        ' skinned values for those properties.
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "DdlSurPriority"

        ' A percentage unit makes the list 30 percent as wide as its containing element, rendered
        ' as width:30%.
        __ctrl.Width = New System.Web.UI.WebControls.Unit(30.0, System.Web.UI.WebControls.UnitType.Percentage)

        __ctrl.CssClass = "drpclass"

        ' Unlike the HtmlSelect above, which takes parsed children, the DropDownList receives its
        ' options straight into its Items collection.
        Me.__BuildControl__control128(__ctrl.Items)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control133() As System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox

        __ctrl.Attributes("type") = "checkbox"

        __ctrl.ID = "chkReschedule"

        __ctrl.Attributes.CssStyle.Value = "vertical-align: middle;"

        ' The handler casts BindingContainer to RepeaterItem, so this checkbox only works when
        ' instantiated inside a Repeater item template. Anywhere else the cast throws
        ' InvalidCastException during binding.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control133

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control133(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Container.DataItem is typed Object, so the ("Reschedule") lookup below is resolved at
        ' run time against the bound row, for example a DataRowView column.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputCheckBox)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CBool accepts a Boolean, a number (non-zero gives True) or the strings "True" and
        ' "False". A DBNull in the column throws InvalidCastException during binding, because this
        ' value is not checked the way Remarks is.
        __ctrl.Checked = CBool(Container.DataItem("Reschedule"))
    End Sub

    '''<summary>
    '''__BuildControl__control134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control134() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")

        __ctrl.ID = "lblreschedule"

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        Reschedule" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    "))

        ' The for attribute is filled per item at bind time, because the target checkbox's id
        ' depends on the row's position.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control134

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control134(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlGenericControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex is zero-based, so the third row's label points at
        ' RptAddSurgery_chkReschedule_2. The label toggles the checkbox only if that string equals
        ' the checkbox's rendered id.
        __ctrl.Attributes("for") = Convert.ToString("RptAddSurgery_chkReschedule_" & Container.ItemIndex, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control136() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        ' The constructor arguments give one static slot and one data-bound slot. Only the bound
        ' slot is filled, so the literal renders just the encoded remark.
        __ctrl = New System.Web.UI.DataBoundLiteralControl(1, 1)

        ' The text is written only when the enclosing repeater item binds. Before that the
        ' textarea has no content.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control136

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBind__control136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control136(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull remark becomes an empty string before conversion, and HtmlEncode then escapes
        ' markup characters. A remark of <b>x</b> therefore appears in the textarea as those
        ' literal characters, not bold text.
        __ctrl.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(If(IsDBNull(Container.DataItem("Remarks")), "", Container.DataItem("Remarks")), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    '''<summary>
    '''__BuildControl__control135 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control135() As System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTextArea

        __ctrl = New System.Web.UI.HtmlControls.HtmlTextArea

        __ctrl.ID = "txtremarks"

        __ctrl.Cols = 20

        __ctrl.Rows = 3

        ' The inline height of 25px and width of 96% take precedence over the rows and cols
        ' attributes, so the box appears much shorter than three rows.
        __ctrl.Attributes.CssStyle.Value = "width: 96%; resize: none;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    height: 25px;"

        ' The maxlength attribute is rendered as given. It limits typing in the browser, and the
        ' server receives whatever is posted.
        __ctrl.Attributes("maxlength") = "2000"

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control136

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' The textarea's only child is the bound literal, so its initial content is the row's
        ' remark text.
        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control137() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.Attributes("type") = "text"

        __ctrl.Attributes.CssStyle.Value = "width: 80%;"

        __ctrl.ID = "txtEquipment"

        ' MaxLength on an HtmlInputText renders as the maxlength attribute, here 2000 characters,
        ' alongside the txtEquipment class.
        __ctrl.MaxLength = 2000

        __ctrl.Attributes("class") = "txtEquipment"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control138 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control138() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.Attributes("type") = "hidden"

        ' This hidden field is a separate control from the per-row hdnEquipmentCode fields built
        ' for the equipment rows, and it has no data binding of its own.
        __ctrl.ID = "hdnEQCODE"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control139() As System.Web.UI.WebControls.Button
        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "btnaddEquipment"

        __ctrl.CssClass = "NewButton"

        __ctrl.Text = "Add"

        ' Clicking raises the button's Command event with the name AddEquipment. The event bubbles
        ' to the nearest container that handles commands, such as a Repeater's ItemCommand, where
        ' the name identifies the requested action.
        __ctrl.CommandName = "AddEquipment"

        ' The button starts hidden through its inline style. The user reaches it only after client
        ' script shows it or triggers its click.
        __ctrl.Attributes("Style") = "display: none;"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Sub __BuildControl__control141(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' The header's static markup is not an inline literal. It is read from the page's string
        ' resource loaded in the constructor, which must be in place before this template is
        ' instantiated.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(76145, 1326, True))
    End Sub

    '''<summary>
    '''__BuildControl__control143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control143() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me

        ' Static slot 0 opens a table row with a light grey background and its first cell. The
        ' bound serial number is rendered right after it.
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            <tr bgcolor=""#F7F7F7"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                <td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    ")

        ' Static slot 1 closes the first cell and opens the second, so each row shows the serial
        ' number first, then the equipment details.
        __ctrl.SetStaticString(1, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                <td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control143

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBind__control143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control143(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex starts at 0, so adding 1 gives a one-based serial: the first row shows 1 and
        ' the fifth shows 5.
        __ctrl.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control144() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label

        __ctrl = New System.Web.UI.WebControls.Label

        __ctrl.TemplateControl = Me

        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "lblEqName"

        ' The label's text is filled only during data binding, from the EQ_NAME column of the row.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control144

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control144(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = CType(sender, System.Web.UI.WebControls.Label)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString turns a DBNull name into an empty string, so a row with no name shows
        ' an empty label instead of failing.
        __ctrl.Text = Convert.ToString(Container.DataItem("EQ_NAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control145() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdnEquipmentCode"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control145

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control145(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The same EQ_CODE also becomes the delete button's CommandArgument, so the hidden field
        ' and the delete command identify the row by the same code.
        __ctrl.Value = Convert.ToString(Container.DataItem("EQ_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control146() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me

        __ctrl.Attributes("type") = "hidden"

        __ctrl.ID = "hdnItemSlno"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control146

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control146(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemSlno is carried only in this hidden field and is posted back with the row's other
        ' inputs.
        __ctrl.Value = Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control147() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton

        __ctrl.TemplateControl = Me

        __ctrl.ApplyStyleSheetSkin(Me)

        ' Resolved against the page folder ~/Theatre/, this points at ~/Img/Clear.png.
        __ctrl.ImageUrl = "../Img/Clear.png"

        __ctrl.Attributes("Style") = "padding: 0px; cursor: pointer;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                        margin-top: 0px;"

        ' The command name and the per-row CommandArgument travel together in the Command event,
        ' which bubbles to the containing repeater. A handler there can act on the equipment whose
        ' code matches the argument.
        __ctrl.CommandName = "DeleteEQItem"

        __ctrl.CssClass = "NewButton"

        __ctrl.ID = "ImgSDelete"

        __ctrl.ToolTip = "Delete Equipment"

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control147

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control147(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The argument is filled at bind time. A row bound with a DBNull EQ_CODE gets an empty
        ' argument through Convert.ToString.
        __ctrl.CommandArgument = Convert.ToString(Container.DataItem("EQ_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Sub __BuildControl__control142(ByVal __ctrl As System.Web.UI.Control)
        ' Each data item instantiates its own copies of these controls. Because the RepeaterItem
        ' is a naming container, repeated IDs such as lblEqName still get distinct rendered ids.
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control143

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' Child order is the row's render order: row start with serial, name label, the two hidden
        ' fields, a resource markup block, the delete button, then the closing cell and row tags.
        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As System.Web.UI.WebControls.Label = Me.__BuildControl__control144

        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control145

        __parser.AddParsedSubObject(__ctrl3)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control146

        __parser.AddParsedSubObject(__ctrl4)

        ' The static markup between the hidden fields and the delete button also comes from the
        ' shared string resource.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(77471, 259, True))

        Dim __ctrl5 As System.Web.UI.WebControls.ImageButton = Me.__BuildControl__control147

        __parser.AddParsedSubObject(__ctrl5)

        ' This literal closes the second cell and the row opened by the bound literal's static
        ' text. The opening and closing tags must stay paired if either piece is edited.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        "))
    End Sub

    '''<summary>
    '''__BuildControl__control148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Sub __BuildControl__control148(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' The footer writes the closing table tag after the rows emitted by the item template.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            </table>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        "))
    End Sub

    '''<summary>
    '''__BuildControl__control140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control140() As System.Web.UI.WebControls.Repeater
        Dim __ctrl As System.Web.UI.WebControls.Repeater

        __ctrl = New System.Web.UI.WebControls.Repeater

        ' Each template is wrapped in CompiledTemplateBuilder, so its build method runs again
        ' whenever the repeater creates a header, an item or a footer.
        __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control141)

        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control142)

        __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control148)

        ' No DataSource is assigned and no field stores the repeater here. It shows no header,
        ' rows or footer until other code binds it to data.
        __ctrl.ID = "rptEquipmentHead"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control151() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(1, 1)

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control151

        Return __ctrl
    End Function

    '''<summary>
    '''__DataBind__control151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control151(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString already yields an empty string for DBNull, so no explicit null check is
        ' needed. HtmlEncode keeps any angle brackets in the instructions as literal text inside
        ' the textarea.
        __ctrl.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PreOperativeInstruct"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    '''<summary>
    '''__BuildControl__control150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control150() As System.Web.UI.HtmlControls.HtmlTextArea
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTextArea

        __ctrl = New System.Web.UI.HtmlControls.HtmlTextArea

        __ctrl.ID = "txtPreOperative"

        __ctrl.Attributes.CssStyle.Value = "resize: vertical; height: 60px;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                        width: 97%; margin-left: 15px;"

        ' The browser enforces the 3990-character limit on typing only. The server receives
        ' whatever is posted.
        __ctrl.Attributes("maxlength") = "3990"

        __ctrl.Attributes("class") = "Dictionary EnableTemplate EMRTemplate"

        ' The class list and the data-templtype value are rendered verbatim as attributes on the
        ' textarea.
        __ctrl.Attributes("data-templtype") = "PREOPINSTRUCT"

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control151

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control149() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")

        __ctrl.Attributes("class") = "LGBorder divDiagShow"

        __ctrl.Attributes.CssStyle.Value = "width: 100%; color: Black; padding: 10px;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    box-sizing: border-box;"

        __ctrl.ID = "div2"

        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' The markup shown before the pre-operative textarea is read from the shared string
        ' resource, followed by the textarea and a whitespace literal.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(77730, 355, True))

        Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlTextArea = Me.__BuildControl__control150

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                "))

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control153() As System.Web.UI.WebControls.Button
        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "btnLoadOp"

        ' The leading and trailing spaces in the caption are kept and rendered as part of the
        ' button text.
        __ctrl.Text = " Load OP Diagnosis "

        __ctrl.Attributes("class") = "NewButton"

        __ctrl.Attributes("Style") = "float: right; margin-right: 5px; margin-top: 0px; padding: 0px;"

        ' This button and the IP button differ only in caption and command name. A command handler
        ' tells LoadOPDiagnosis from LoadIPDiagnosis by the name alone, since neither sets a
        ' CommandArgument.
        __ctrl.CommandName = "LoadOPDiagnosis"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control154() As System.Web.UI.WebControls.Button
        Dim __ctrl As System.Web.UI.WebControls.Button

        __ctrl = New System.Web.UI.WebControls.Button

        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.ID = "btnLoadIp"

        __ctrl.Text = " Load IP Diagnosis "

        __ctrl.Attributes("class") = "NewButton"

        __ctrl.Attributes("Style") = "float: right; margin-right: 5px; margin-top: 0px; padding: 0px;"

        __ctrl.CommandName = "LoadIPDiagnosis"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control155() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.Attributes("type") = "text"

        __ctrl.ID = "txtDiagnosisName"

        __ctrl.Attributes("class") = "txtDiagClass"

        ' The inline style sizes the box to 95 percent of its container, and the txtDiagClass
        ' class is rendered as given.
        __ctrl.Attributes.CssStyle.Value = "width: 95%;"

        Return __ctrl
    End Function

End Class
End Namespace
