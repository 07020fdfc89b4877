Imports System.Web
Imports System.Web.UI

Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    ''' <summary>
    ''' Runs each time the link ImageButton binds to a grid row. Me.Eval and DataBinder.Eval on the
    ''' GridItem's DataItem both read the row being bound, so every value set here is specific to
    ''' that row.
    ''' </summary>
    Public Sub __DataBinding__control124(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As Telerik.Web.UI.GridItem
        ' The sender is the ImageButton being bound, and its BindingContainer is the GridItem for
        ' the row. Both casts throw if the button is placed outside a Telerik grid item.
        Dim target As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)

        Container = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' Packs six row fields into one string separated by ¿, in the order PasswordID,
        ' PasswordListID, Title, PasswordList, LinkID, Permissions. For example, values 12, 3,
        ' "Mail", "Work", 7 and "V" give "12¿3¿Mail¿Work¿7¿V". Whatever splits this apart depends
        ' on that order. No field is escaped, and Title is not HTML-encoded here.
        target.CommandArgument = System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}¿{4}¿{5}", Me.Eval("PasswordID"), Me.Eval("PasswordListID"), Me.Eval("Title"), Me.Eval("PasswordList"), Me.Eval("LinkID"), Me.Eval("Permissions")), System.Globalization.CultureInfo.CurrentCulture)
        ' An empty LinkID shows a transparent spacer, and any other value shows the link icon.
        ' DBNull.ToString() returns "", so a null LinkID also gets the spacer.
        target.ImageUrl = System.Convert.ToString(IIf(DataBinder.Eval(Container.DataItem, "LinkID").ToString() = "", "~/images/spacer.gif", "~/images/black-link-16.png"), System.Globalization.CultureInfo.CurrentCulture)
        ' The client-side attribute carries four fields: PasswordID, the HTML-encoded Title,
        ' PasswordListID and LinkID. For example, Title "A&B" is written as "A&amp;B". The order
        ' differs from CommandArgument, so each one must be parsed by its own layout.
        target.Attributes("hiddenValues") = System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}", Me.Eval("PasswordID"), HttpUtility.HtmlEncode(Me.Eval("Title")), Me.Eval("PasswordListID"), Me.Eval("LinkID")), System.Globalization.CultureInfo.CurrentCulture)
        ' The button is hidden when the LinkID text is empty, which includes DBNull. This matches
        ' the spacer case above, so a spacer image is never shown. CBool turns the strings "false"
        ' and "true" into Boolean values.
        target.Visible = CBool(IIf(DataBinder.Eval(Container.DataItem, "LinkID").ToString() Is DBNull.Value Or DataBinder.Eval(Container.DataItem, "LinkID").ToString() = "", "false", "true"))
    End Sub

    '''<summary>
    '''__BuildControl__control125 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control125() As Global.System.Web.UI.LiteralControl
        ' Static text between the link button and the permissions button: two line breaks plus
        ' indentation, which affects only the whitespace in the rendered HTML.
        Dim ctrl As Global.System.Web.UI.LiteralControl

        ctrl = New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                            ")

        ctrl.TemplateControl = Me

        ' Hands the new control and fixed arguments to the page's inspector trace hook before the
        ' control is returned.
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 46216, 80, True})

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control126 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control126() As Global.System.Web.UI.WebControls.ImageButton
        ' Builds the per-row ImageButton that raises the "ViewPermissions" command. Its
        ' row-specific values are filled in later by __DataBinding__control126.
        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton

        ctrl = New Global.System.Web.UI.WebControls.ImageButton()

        ' Setting TemplateControl first ties the button to this page. The skin is then applied
        ' before the explicit properties below, so those properties override any skin values.
        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me.Page)

        ' The fixed ID is unique only because each grid row is its own naming container. Every row
        ' gets a button with this ID.
        ctrl.ID = "IndividualPermissionsButton"
        ' Zero border and a 14×14 pixel size keep the 16-pixel icon aligned with the other row
        ' icons.
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' When clicked, the button bubbles an item command through the grid. The command carries
        ' this name and the CommandArgument set during binding.
        ctrl.CommandName = "ViewPermissions"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(14.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(14.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)

        ctrl.Attributes("title") = "Click to view Individual Permissions for the Password"
        ctrl.Attributes("Style") = "vertical-align: middle;"

        ' Without this handler, the button would render with no CommandArgument, no image and
        ' default visibility.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control126)

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 46296, 912, False})

        Return ctrl
    End Function

    ''' <summary>
    ''' Uses the same six-field CommandArgument layout as the link button, so both buttons can share
    ''' one parser. Image and visibility here depend on PasswordACLID instead of LinkID.
    ''' </summary>
    Public Sub __DataBinding__control126(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As Telerik.Web.UI.GridItem
        Dim target As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)

        Container = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        target.CommandArgument = System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}¿{4}¿{5}", Me.Eval("PasswordID"), Me.Eval("PasswordListID"), Me.Eval("Title"), Me.Eval("PasswordList"), Me.Eval("LinkID"), Me.Eval("Permissions")), System.Globalization.CultureInfo.CurrentCulture)
        ' A row with PasswordACLID 5 shows the user-accounts icon. An empty or DBNull
        ' PasswordACLID falls back to the spacer.
        target.ImageUrl = System.Convert.ToString(IIf(DataBinder.Eval(Container.DataItem, "PasswordACLID").ToString() = "", "~/images/spacer.gif", "~/images/black-user-accounts-16.png"), System.Globalization.CultureInfo.CurrentCulture)
        ' Only three fields are sent here: PasswordID, the HTML-encoded Title and PasswordListID,
        ' with no LinkID.
        target.Attributes("hiddenValues") = System.Convert.ToString(String.Format("{0}¿{1}¿{2}", Me.Eval("PasswordID"), HttpUtility.HtmlEncode(Me.Eval("Title")), Me.Eval("PasswordListID")), System.Globalization.CultureInfo.CurrentCulture)
        ' There is no separate DBNull test here. DBNull.ToString() is "", so a null PasswordACLID
        ' still hides the button, the same as an empty one.
        target.Visible = CBool(IIf(DataBinder.Eval(Container.DataItem, "PasswordACLID").ToString() = "", "false", "true"))
    End Sub

    '''<summary>
    '''__BuildControl__control127 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control127() As Global.System.Web.UI.LiteralControl
        Dim ctrl As Global.System.Web.UI.LiteralControl

        ' Closes a div that earlier literals in the Title template opened, then adds indentation.
        ' It must stay the last child so the markup nests correctly.
        ctrl = New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                        </div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                    ")

        ctrl.TemplateControl = Me

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 47208, 152, True})

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control109(ByVal __ctrl As Global.System.Web.UI.Control)

        ' Fills one Title cell by appending 17 children in a fixed sequence. The order in which
        ' AddParsedSubObject is called is the order they render, so moving a call moves that piece
        ' of HTML.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = Me.__BuildControl__control110

        ' AddParsedSubObject appends the control to the container's Controls collection, in the
        ' same way child markup is added.
        parser.AddParsedSubObject(ctrl)

        Dim ctrl1 As Global.System.Web.UI.WebControls.Image
        ctrl1 = Me.__BuildControl__control111

        parser.AddParsedSubObject(ctrl1)

        Dim ctrl2 As Global.System.Web.UI.LiteralControl
        ctrl2 = Me.__BuildControl__control112

        parser.AddParsedSubObject(ctrl2)

        Dim ctrl3 As Global.System.Web.UI.WebControls.LinkButton
        ctrl3 = Me.__BuildControl__control113

        parser.AddParsedSubObject(ctrl3)

        Dim ctrl4 As Global.System.Web.UI.LiteralControl
        ctrl4 = Me.__BuildControl__control115

        parser.AddParsedSubObject(ctrl4)

        Dim ctrl5 As Global.System.Web.UI.WebControls.Image
        ctrl5 = Me.__BuildControl__control116

        parser.AddParsedSubObject(ctrl5)

        Dim ctrl6 As Global.System.Web.UI.LiteralControl
        ctrl6 = Me.__BuildControl__control117

        parser.AddParsedSubObject(ctrl6)

        Dim ctrl7 As Global.Telerik.Web.UI.RadToolTip
        ctrl7 = Me.__BuildControl__control118

        parser.AddParsedSubObject(ctrl7)

        Dim ctrl8 As Global.System.Web.UI.LiteralControl
        ctrl8 = Me.__BuildControl__control119

        parser.AddParsedSubObject(ctrl8)

        Dim ctrl9 As Global.System.Web.UI.WebControls.Image
        ctrl9 = Me.__BuildControl__control120

        parser.AddParsedSubObject(ctrl9)

        Dim ctrl10 As Global.System.Web.UI.LiteralControl
        ctrl10 = Me.__BuildControl__control121

        parser.AddParsedSubObject(ctrl10)

        Dim ctrl11 As Global.System.Web.UI.WebControls.ImageButton
        ctrl11 = Me.__BuildControl__control122

        parser.AddParsedSubObject(ctrl11)

        Dim ctrl12 As Global.System.Web.UI.LiteralControl
        ctrl12 = Me.__BuildControl__control123

        parser.AddParsedSubObject(ctrl12)

        ' The link ImageButton follows control123's literal, and the permissions ImageButton
        ' follows the control125 literal. Keeping this order keeps the two icons side by side.
        Dim ctrl13 As Global.System.Web.UI.WebControls.ImageButton
        ctrl13 = Me.__BuildControl__control124

        parser.AddParsedSubObject(ctrl13)

        Dim ctrl14 As Global.System.Web.UI.LiteralControl
        ctrl14 = Me.__BuildControl__control125

        parser.AddParsedSubObject(ctrl14)

        Dim ctrl15 As Global.System.Web.UI.WebControls.ImageButton
        ctrl15 = Me.__BuildControl__control126

        parser.AddParsedSubObject(ctrl15)

        Dim ctrl16 As Global.System.Web.UI.LiteralControl
        ctrl16 = Me.__BuildControl__control127

        ' The closing-div literal is appended last, after both buttons, which matches the nesting
        ' the literals produce.
        parser.AddParsedSubObject(ctrl16)

    End Sub

    '''<summary>
    '''__BuildControl__control108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control108() As Global.Telerik.Web.UI.GridTemplateColumn
        ' Creates the Title column of the grid. Its cells are built from the template in
        ' __BuildControl__control109 rather than from plain text.
        Dim ctrl As Global.Telerik.Web.UI.GridTemplateColumn

        ctrl = New Global.Telerik.Web.UI.GridTemplateColumn()

        ' The template method runs once for each row item, so each row gets its own set of
        ' controls. Passing Nothing as the extractor means no values are read back from the
        ' template.
        ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control109), Nothing)

        ' UniqueName, DataField and SortExpression all use "Title", so sorting and filtering act
        ' on the same field that the template shows.
        ctrl.UniqueName = "Title"
        ctrl.DataField = "Title"
        ctrl.SortExpression = "Title"
        ctrl.HeaderText = "Title"
        ctrl.DataType = GetType(String)
        ' AutoPostBackOnFilter posts back as soon as the filter text is committed. With Contains,
        ' typing "Mail" keeps rows whose Title includes "Mail", such as "Work Mail".
        ctrl.AutoPostBackOnFilter = True
        ctrl.CurrentFilterFunction = Telerik.Web.UI.GridKnownFunction.Contains
        ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        ctrl.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control130 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control130() As Global.System.Web.UI.LiteralControl
        Dim ctrl As Global.System.Web.UI.LiteralControl

        ' A line break plus indentation placed before the tree-path link button.
        ctrl = New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                        ")

        ctrl.TemplateControl = Me

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 47828, 74, True})

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control132 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control132() As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ' One static slot and one bound slot. No static string is ever set, so the rendered output
        ' is only the bound tree-path text.
        ctrl = New Global.System.Web.UI.DataBoundLiteralControl(1, 1)

        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control132)

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 48106, 297, False})

        Return ctrl
    End Function

    ''' <summary>
    ''' Produces the tree-path text that sits inside TreePathLinkButton1 for the current row.
    ''' </summary>
    Public Sub __DataBind__control132(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As Telerik.Web.UI.GridItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' An empty or DBNull TreePath renders "&nbsp;" so the cell and its link are not empty.
        ' Otherwise the result of ReturnFullTreePath(TreePath, PasswordList) is HTML-encoded. IIf
        ' evaluates both branches, so ReturnFullTreePath is called for every row, whichever branch
        ' is chosen.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "TreePath").ToString()) Is DBNull.Value Or HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "TreePath").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(ReturnFullTreePath(CStr(Me.Eval("TreePath")), CStr(Me.Eval("PasswordList"))))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control131 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control131() As Global.System.Web.UI.WebControls.LinkButton
        ' Builds the per-row LinkButton that raises "NavViaTreePath". Its visible text is the
        ' bound literal from control132.
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton

        ctrl = New Global.System.Web.UI.WebControls.LinkButton()

        ctrl.TemplateControl = Me

        ' The skin is applied before ID, CssClass and CommandName are set, so those three settings
        ' take precedence over the skin.
        ctrl.ApplyStyleSheetSkin(Me.Page)

        ctrl.ID = "TreePathLinkButton1"
        ctrl.CssClass = "GridHyperlink"
        ctrl.CommandName = "NavViaTreePath"
        Dim ctrl1 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl1 = Me.__BuildControl__control132

        ' The bound literal is added as the button's child control, so it renders as the link's
        ' content.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(ctrl1)

        ' The DataBinding handler supplies the row's identifiers as the command argument when the
        ' row binds.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control131)

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 47902, 518, False})

        Return ctrl
    End Function

    ''' <summary>
    ''' Runs as the tree-path link binds to a grid row.
    ''' </summary>
    Public Sub __DataBinding__control131(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As Telerik.Web.UI.GridItem
        Dim target As System.Web.UI.WebControls.LinkButton = CType(sender, System.Web.UI.WebControls.LinkButton)
        Container = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' Only two fields are sent, PasswordID and PasswordListID joined by ¿. For example, 12 and
        ' 3 give "12¿3".
        target.CommandArgument = System.Convert.ToString(String.Format("{0}¿{1}", Me.Eval("PasswordID"), Me.Eval("PasswordListID")), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control133() As Global.System.Web.UI.LiteralControl
        Dim ctrl As Global.System.Web.UI.LiteralControl

        ' Whitespace after the tree-path link, closing the cell's content.
        ctrl = New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                    ")

        ctrl.TemplateControl = Me

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 48420, 70, True})

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control129 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control129(ByVal __ctrl As Global.System.Web.UI.Control)

        ' Fills one TreePath cell with three children: leading whitespace, the tree-path link and
        ' trailing whitespace. They render in that order.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = Me.__BuildControl__control130

        parser.AddParsedSubObject(ctrl)

        Dim ctrl1 As Global.System.Web.UI.WebControls.LinkButton
        ctrl1 = Me.__BuildControl__control131

        parser.AddParsedSubObject(ctrl1)

        Dim ctrl2 As Global.System.Web.UI.LiteralControl
        ctrl2 = Me.__BuildControl__control133

        parser.AddParsedSubObject(ctrl2)

    End Sub

    '''<summary>
    '''__BuildControl__control134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control134(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)

    End Sub

    '''<summary>
    '''__BuildControl__control128 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control128() As Global.Telerik.Web.UI.GridTemplateColumn
        ' Creates the TreePath column, whose header reads "Tree Path". Its cells come from the
        ' template in __BuildControl__control129.
        Dim ctrl As Global.Telerik.Web.UI.GridTemplateColumn

        ctrl = New Global.Telerik.Web.UI.GridTemplateColumn()

        ' As with the Title column, the template runs once per row and no values are extracted
        ' back from it.
        ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control129), Nothing)

        ctrl.DataField = "TreePath"
        ctrl.UniqueName = "TreePath"
        ctrl.SortExpression = "TreePath"
        ctrl.HeaderText = "Tree Path"
        ctrl.DataType = GetType(String)
        ' Filters with Contains on TreePath, posting back as soon as the filter value is
        ' committed.
        ctrl.AutoPostBackOnFilter = True
        ctrl.CurrentFilterFunction = Telerik.Web.UI.GridKnownFunction.Contains
        ' __BuildControl__control134 has an empty body, so this call leaves ItemStyle as it is.
        Me.__BuildControl__control134(ctrl.ItemStyle)

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control137() As Global.System.Web.UI.LiteralControl
        Dim ctrl As Global.System.Web.UI.LiteralControl

        ' Leading whitespace placed before the UserNameWrapper1 div.
        ctrl = New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                        ")

        ctrl.TemplateControl = Me

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49100, 74, True})

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control139() As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ' Two static slots around one bound slot, rendered as static 0, bound 0, static 1. This
        ' wraps the user name in a left-floated div with a 16-pixel right margin.
        ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

        ctrl.SetStaticString(0, ""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                            <div style=""margin-right: 16px; float: left;"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                                ")
        ctrl.SetStaticString(1, ""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                            </div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                            ")

        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control139)

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49237, 369, False})

        Return ctrl
    End Function

    Public Sub __DataBind__control139(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As Telerik.Web.UI.GridItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' An empty user name renders "&nbsp;", and any other user name is shown HTML-encoded. For
        ' example, "jdoe" renders as "jdoe" and "a<b" renders as "a&lt;b". HtmlEncode of "" is "",
        ' so the emptiness test is the same as testing the raw text.
        target.SetDataBoundString(0, System.Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "UserName").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("UserName").ToString())), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control141() As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ' Three static strings and two bound strings, rendered alternately. The result is a div
        ' with class "multiple", an id, an empty clipValue, a commandargument and the title "Copy
        ' UserName to clipboard". The tag stays open in this string and is closed in control142's
        ' markup.
        ctrl = New Global.System.Web.UI.DataBoundLiteralControl(3, 2)

        ctrl.SetStaticString(0, ""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                                <div class=""multiple"" style=""margin-top: 2px;"" id=""")
        ctrl.SetStaticString(1, """ clipValue="""" commandargument=""")
        ctrl.SetStaticString(2, """ title=""Copy UserName to clipboard"">")

        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control141)

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49941, 553, False})

        Return ctrl
    End Function

    Public Sub __DataBind__control141(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As Telerik.Web.UI.GridItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' The div's id is the user name passed through the XOREncryption routine with a fixed key.
        ' The output is written without HTML encoding.
        target.SetDataBoundString(0, System.Convert.ToString(Passwordstate.Crypto.XOREncryption("9119", Me.Eval("UserName").ToString()), System.Globalization.CultureInfo.CurrentCulture))
        ' Seven fields separated by ¿: the literal "UserName", then the encoded Title, encoded
        ' Description, PasswordID, encoded PasswordList, PasswordListID and encoded UserName. The
        ' leading literal names which field this copy target holds.
        target.SetDataBoundString(1, System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}¿{4}¿{5}¿{6}", "UserName", HttpUtility.HtmlEncode(Me.Eval("Title").ToString()), HttpUtility.HtmlEncode(Me.Eval("Description").ToString()), Me.Eval("PasswordID"), HttpUtility.HtmlEncode(Me.Eval("PasswordList")), Me.Eval("PasswordListID"), HttpUtility.HtmlEncode(Me.Eval("UserName").ToString())), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control140() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        ' Builds the d_clip_container div, which holds the copy-to-clipboard markup from
        ' control141. Its visibility is decided per row by __DataBinding__control140.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")

        ctrl.ID = "d_clip_container"
        Dim ctrl1 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl1 = Me.__BuildControl__control141

        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(ctrl1)

        ' Visibility is only known once the row's UserName is available, so it is set in the
        ' DataBinding handler.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control140)

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49770, 767, False})

        Return ctrl
    End Function

    ''' <summary>
    ''' Runs as the clipboard container binds to a grid row.
    ''' </summary>
    Public Sub __DataBinding__control140(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As Telerik.Web.UI.GridItem
        Dim target As System.Web.UI.HtmlControls.HtmlGenericControl = CType(sender, System.Web.UI.HtmlControls.HtmlGenericControl)
        Container = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' The container is hidden when UserName is empty. A row with no user name shows only the
        ' "&nbsp;" text and has no copy target.
        target.Visible = CBool(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "UserName").ToString()) = "", "false", "true"))
    End Sub

    '''<summary>
    '''__BuildControl__control142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control142() As Global.System.Web.UI.LiteralControl
        Dim ctrl As Global.System.Web.UI.LiteralControl

        ' Trailing whitespace after the clipboard container. Unlike the other literals, it does
        ' not set TemplateControl.
        ctrl = New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                            ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 50537, 78, True})

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control138 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control138() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        ' Builds the UserNameWrapper1 div at full width. Inside it, in order, are the displayed
        ' user name (control139), the clipboard container (control140) and trailing whitespace
        ' (control142).
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")

        ctrl.TemplateControl = Me

        ctrl.ID = "UserNameWrapper1"

        ctrl.Attributes("style") = "width: 100%;"
        Dim ctrl1 As Global.System.Web.UI.DataBoundLiteralControl
        ctrl1 = Me.__BuildControl__control139

        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)

        ' The bound user-name text must come before the clipboard container so that the floated
        ' name div sits to its left.
        parser.AddParsedSubObject(ctrl1)

        Dim ctrl2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        ctrl2 = Me.__BuildControl__control140

        parser.AddParsedSubObject(ctrl2)

        Dim ctrl3 As Global.System.Web.UI.LiteralControl
        ctrl3 = Me.__BuildControl__control142

        parser.AddParsedSubObject(ctrl3)

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49174, 1447, False})

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control143() As Global.System.Web.UI.LiteralControl
        Dim ctrl As Global.System.Web.UI.LiteralControl

        ' Closes a div opened earlier in this template, then adds indentation.
        ctrl = New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                        </div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                    ")

        ctrl.TemplateControl = Me

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 50621, 150, True})

        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control136(ByVal __ctrl As Global.System.Web.UI.Control)

        ' Fills one user-name cell with three children: leading whitespace, the UserNameWrapper1
        ' div and the closing-div literal. They render in that order.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = Me.__BuildControl__control137

        parser.AddParsedSubObject(ctrl)

        Dim ctrl1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        ctrl1 = Me.__BuildControl__control138

        parser.AddParsedSubObject(ctrl1)

        Dim ctrl2 As Global.System.Web.UI.LiteralControl
        ctrl2 = Me.__BuildControl__control143

        parser.AddParsedSubObject(ctrl2)

    End Sub

End Class
End Namespace
