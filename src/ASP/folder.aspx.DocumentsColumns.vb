Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    '''<summary>
    '''__BuildControl__control216 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control216() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl

        ctrl.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                 "

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 66985, 53, True})
        ' The function returns whatever is assigned to its own name, here the literal built above.
        __BuildControl__control216 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control221 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control221() As System.Web.UI.LiteralControl
        ' This is the first child of each row's Actions cell. Its line break and indentation are
        ' rendered as-is ahead of the row's menu.
        Dim ctrl As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl

        ctrl.TemplateControl = Me
        ctrl.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    "

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 67888, 70, True})
        __BuildControl__control221 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control226 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control226() As Telerik.Web.UI.RadMenuItem
        ' This item leaves PostBack at its default, unlike the root item. Choosing it can
        ' therefore post back and reach RadMenu1_ItemClick on the server, unless the client
        ' handler onGridMenuClicked2 cancels the click in the browser.
        Dim ctrl As Telerik.Web.UI.RadMenuItem = New Telerik.Web.UI.RadMenuItem

        ' The page's stylesheet theme is applied first, so the FocusedCssClass, Text and ImageUrl
        ' assignments that follow override any skin values for those properties.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Delete"
        ' The "~" path is resolved from the application root when the item renders, so the icon
        ' does not depend on the page's folder.
        ctrl.ImageUrl = "~/images/black-delete-16.png"
        ' The pointer cursor is written as a raw style attribute, because the item is clickable
        ' even though it is not rendered as a link.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 68983, 130, False})
        __BuildControl__control226 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control227 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control227() As Telerik.Web.UI.RadMenuItem
        ' This is the second submenu entry and follows the same pattern as Delete: skin first,
        ' then text, icon and pointer style.
        Dim ctrl As Telerik.Web.UI.RadMenuItem = New Telerik.Web.UI.RadMenuItem

        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Download Document"
        ctrl.ImageUrl = "~/images/black-download-16.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 69199, 143, False})
        __BuildControl__control227 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control228 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control228() As Telerik.Web.UI.RadMenuItem
        ' This is the third submenu entry. Only its Text and ImageUrl differ from its siblings.
        Dim ctrl As Telerik.Web.UI.RadMenuItem = New Telerik.Web.UI.RadMenuItem

        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Edit Properties"
        ctrl.ImageUrl = "~/images/black-edit-16.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 69428, 137, False})
        __BuildControl__control228 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control229 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control229() As Telerik.Web.UI.RadMenuItem
        ' This is the fourth and last submenu entry, built the same way as the other three.
        Dim ctrl As Telerik.Web.UI.RadMenuItem = New Telerik.Web.UI.RadMenuItem

        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Upload Updated Document"
        ctrl.ImageUrl = "~/images/black-upload-16.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 69735, 147, False})
        __BuildControl__control229 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control225 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control225(ByVal __ctrl As Telerik.Web.UI.RadMenuItemCollection)
        ' The order of the Add calls is the order of the dropdown: Delete, Download Document, Edit
        ' Properties, Upload Updated Document. Each call builds a new item, so every row's menu
        ' owns separate item instances.
        Dim ctrl As Telerik.Web.UI.RadMenuItem

        ctrl = Me.__BuildControl__control226
        __ctrl.Add(ctrl)
        ctrl = Me.__BuildControl__control227
        __ctrl.Add(ctrl)
        ctrl = Me.__BuildControl__control228
        __ctrl.Add(ctrl)
        ctrl = Me.__BuildControl__control229
        __ctrl.Add(ctrl)
    End Sub

    '''<summary>
    '''__BuildControl__control224 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control224() As Telerik.Web.UI.RadMenuItem
        ' The root item has no Text. It shows only the action3 icon, swapping to the hover image
        ' under the pointer and to the expanded image while its submenu is open.
        Dim ctrl As Telerik.Web.UI.RadMenuItem = New Telerik.Web.UI.RadMenuItem

        ctrl.ApplyStyleSheetSkin(Me)
        ' These offsets move the dropdown 2px down and 1px right of where the menu would otherwise
        ' place it under the root item.
        ctrl.GroupSettings.OffsetY = 2
        ctrl.GroupSettings.OffsetX = 1
        ' Because the root does not post back, clicking it only opens the submenu (the menu sets
        ' ClickToOpen). Only the four child items can trigger a server round trip.
        ctrl.PostBack = False
        ' HTML attribute names are case-insensitive, so "Style" acts as the style attribute. The
        ' 18px height and -2px top margin line the icon up with the row text.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 18px; margin-top: -2px; cursor: pointer;")
        ctrl.ImageUrl = "~/images/action3.png"
        ctrl.HoveredImageUrl = "~/images/action3_hover.png"
        ctrl.ExpandedImageUrl = "~/images/action3_expanded.png"
        ' The Value "RootMenu" marks the root item. None of the four child items sets a Value.
        ctrl.Value = "RootMenu"
        ' The children are attached after the root's own settings, into the root's Items
        ' collection, one level below the top.
        Me.__BuildControl__control225(ctrl.Items)

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 68518, 1554, False})
        __BuildControl__control224 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control223 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control223(ByVal __ctrl As Telerik.Web.UI.RadMenuItemCollection)
        Dim ctrl As Telerik.Web.UI.RadMenuItem

        ' The menu has exactly one top-level item. All actions live in its submenu.
        ctrl = Me.__BuildControl__control224
        __ctrl.Add(ctrl)
    End Sub

    '''<summary>
    '''__BuildControl__control222 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control222() As Telerik.Web.UI.RadMenu
        ' The Actions template runs once per row, so every data row gets its own RadMenu with ID
        ' "RadMenu1". The IDs do not collide because each grid item is a separate naming
        ' container, which also prefixes the rendered client IDs.
        Dim ctrl As Telerik.Web.UI.RadMenu = New Telerik.Web.UI.RadMenu

        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadMenu1"
        ctrl.Skin = "Metro"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding-left: 15px; z-index: 10;")
        ' This names a browser-side function that runs before an item click is processed. It must
        ' exist in the page's script for clicks to work.
        ctrl.OnClientItemClicking = "onGridMenuClicked2"
        ' The border, back and fore colours are all transparent, so only the root icon is visible
        ' and the row's background shows through.
        ctrl.BorderColor = System.Drawing.Color.Transparent
        ctrl.BackColor = System.Drawing.Color.Transparent
        ctrl.ForeColor = System.Drawing.Color.Transparent
        ' The submenu opens on click rather than on hover. This pairs with the root item's
        ' PostBack = False.
        ctrl.ClickToOpen = True
        ' Animation durations of 1 make expanding and collapsing effectively instant.
        ctrl.ExpandAnimation.Duration = 1
        ctrl.CollapseAnimation.Duration = 1
        Me.__BuildControl__control223(ctrl.Items)
        ' Every row's menu is wired to the same server handler. RadMenu1_ItemClick therefore
        ' receives clicks from all rows and has to work out the row from the clicked item or its
        ' container.
        AddHandler ctrl.ItemClick, AddressOf Me.RadMenu1_ItemClick

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 67958, 2284, False})
        __BuildControl__control222 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control230 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control230() As System.Web.UI.LiteralControl
        ' This trailing whitespace literal follows the menu in each Actions cell.
        Dim ctrl As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl

        ctrl.TemplateControl = Me
        ctrl.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 70242, 66, True})
        __BuildControl__control230 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control220 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control220(ByVal __ctrl As System.Web.UI.Control)
        ' CompiledBindableTemplateBuilder calls this once per row, passing the row's cell as
        ' __ctrl. AddParsedSubObject adds each child in order: leading whitespace, the menu, then
        ' trailing whitespace.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        Dim ctrl As System.Web.UI.LiteralControl
        Dim ctrl1 As Telerik.Web.UI.RadMenu
        Dim ctrl2 As System.Web.UI.LiteralControl

        ctrl = Me.__BuildControl__control221
        __parser.AddParsedSubObject(ctrl)
        ctrl1 = Me.__BuildControl__control222
        __parser.AddParsedSubObject(ctrl1)
        ctrl2 = Me.__BuildControl__control230
        __parser.AddParsedSubObject(ctrl2)
    End Sub

    '''<summary>
    '''__BuildControl__control219 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control219() As Telerik.Web.UI.GridTemplateColumn
        ' The Actions column has no DataField, so it is not tied to a data field. AllowFiltering =
        ' False gives it no filter box.
        Dim ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn

        ' The Nothing second argument supplies no value-extraction method, so this template only
        ' renders data and is never read back for two-way binding.
        ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(AddressOf Me.__BuildControl__control220, Nothing)
        ' Code that needs this column finds it through the UniqueName "ActionsColumn", not through
        ' its position.
        ctrl.UniqueName = "ActionsColumn"
        ctrl.HeaderText = "Actions"
        ctrl.AllowFiltering = False
        ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        ctrl.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        ' The header and item widths are both 60px, so the header and the cells line up.
        ctrl.HeaderStyle.Width = New System.Web.UI.WebControls.Unit(60, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ItemStyle.Width = New System.Web.UI.WebControls.Unit(60, System.Web.UI.WebControls.UnitType.Pixel)

        __BuildControl__control219 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control233 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control233() As System.Web.UI.DataBoundLiteralControl
        ' With one static slot and one data-bound slot, and only the data-bound slot filled, the
        ' literal's text is just the DocumentID string.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(1, 1)

        ctrl.TemplateControl = Me
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control233

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 70942, 23, False})
        __BuildControl__control233 = ctrl
    End Function

    '''<summary>
    '''__DataBind__control233 method.
    '''</summary>
    Public Sub __DataBind__control233(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' Convert.ToString on an Integer uses the general format, so an ID of 1234 renders as
        ' "1234" with no group separator in any culture. DBNull converts to an empty string.
        target.SetDataBoundString(0, Global.System.Convert.ToString(Me.Eval("DocumentID"), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control232 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control232(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ctrl = Me.__BuildControl__control233
        __parser.AddParsedSubObject(ctrl)
    End Sub

    '''<summary>
    '''__BuildControl__control234 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control234(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

    End Sub

    '''<summary>
    '''__BuildControl__control231 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control231() As Telerik.Web.UI.GridTemplateColumn
        Dim ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn

        ' DataField and SortExpression let the grid sort and filter on the raw DocumentID field,
        ' even though the template produces the cell's content.
        ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(AddressOf Me.__BuildControl__control232, Nothing)
        ctrl.DataField = "DocumentID"
        ctrl.UniqueName = "DocumentID"
        ctrl.SortExpression = "DocumentID"
        ctrl.HeaderText = "DocumentID"
        ' With DataType set to Integer, filtering and sorting compare IDs as numbers, so 9 sorts
        ' before 10.
        ctrl.DataType = GetType(Integer)
        ctrl.HeaderStyle.Width = New System.Web.UI.WebControls.Unit(90, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ItemStyle.Width = New System.Web.UI.WebControls.Unit(90, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        ctrl.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        ' FromArgb with three arguments takes red, green and blue. This gives red 255, green 51
        ' and blue 51 for both the header and the cell text.
        ctrl.HeaderStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        ctrl.ItemStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        ' The column starts hidden but remains in the Columns collection. Any code that shows it
        ' must set Visible on the column found by the UniqueName "DocumentID".
        ctrl.Visible = False
        Me.__BuildControl__control234(ctrl.ItemStyle)

        __BuildControl__control231 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control237 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control237() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl

        ctrl.TemplateControl = Me
        ctrl.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 71521, 66, True})
        __BuildControl__control237 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control238 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control238() As System.Web.UI.WebControls.Image
        ' This is the file-type icon that sits to the left of the document link in each Document
        ' Name cell.
        Dim ctrl As System.Web.UI.WebControls.Image = New System.Web.UI.WebControls.Image

        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DocumentImage"
        ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-bottom: -1px; width: 14px; height: 14px;")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control238

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 71587, 212, False})
        __BuildControl__control238 = ctrl
    End Function

    '''<summary>
    '''__DataBinding__control238 method.
    '''</summary>
    Public Sub __DataBinding__control238(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.WebControls.Image = CType(sender, System.Web.UI.WebControls.Image)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' The icon URL is derived from the file name alone. CStr on a DBNull DocumentName throws
        ' InvalidCastException, so every bound row needs a non-null name.
        target.ImageUrl = Global.System.Convert.ToString(Global.Passwordstate.Common.ReturnFileTypeImage(CStr(Me.Eval("DocumentName"))), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control239 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control239() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl

        ctrl.TemplateControl = Me
        ctrl.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 71799, 66, True})
        __BuildControl__control239 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control241 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control241() As System.Web.UI.DataBoundLiteralControl
        ' This literal becomes the LinkButton's text rather than a direct child of the cell.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(1, 1)

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control241

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 72043, 50, False})
        __BuildControl__control241 = ctrl
    End Function

    '''<summary>
    '''__DataBind__control241 method.
    '''</summary>
    Public Sub __DataBind__control241(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' The name is HTML-encoded before it goes into the link text, so a name such as "a<b>.txt"
        ' shows literally as text instead of being parsed as markup.
        target.SetDataBoundString(0, Global.System.Convert.ToString(System.Web.HttpUtility.HtmlEncode(Me.Eval("DocumentName")), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control240 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control240() As System.Web.UI.WebControls.LinkButton
        ' CommandName "OpenDocument" lets the click bubble up to the grid as an item command. The
        ' CommandArgument set during data binding identifies which document was clicked.
        Dim ctrl As System.Web.UI.WebControls.LinkButton = New System.Web.UI.WebControls.LinkButton

        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LinkButton1"
        ctrl.CssClass = "GridHyperlink"
        ctrl.CommandName = "OpenDocument"
        Dim ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control241
        ' Because the literal is the link's child, the link text is re-evaluated whenever the
        ' LinkButton data-binds its children.
        CType(ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(ctrl1)
        ' A control raises its own DataBinding event before binding its children. CommandArgument
        ' is therefore set before the name literal is filled.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control240

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 71865, 245, False})
        __BuildControl__control240 = ctrl
    End Function

    '''<summary>
    '''__DataBinding__control240 method.
    '''</summary>
    Public Sub __DataBinding__control240(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.WebControls.LinkButton = CType(sender, System.Web.UI.WebControls.LinkButton)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' HtmlEncode leaves an integer ID unchanged, so an ID of 57 gives the CommandArgument
        ' "57".
        target.CommandArgument = Global.System.Convert.ToString(System.Web.HttpUtility.HtmlEncode(Me.Eval("DocumentID").ToString), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control242 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control242() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl

        ctrl.TemplateControl = Me
        ' This literal holds two line breaks with indentation and closes the Document Name cell's
        ' content.
        ctrl.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 72110, 108, True})
        __BuildControl__control242 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control236 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control236(ByVal __ctrl As System.Web.UI.Control)
        ' The cell's children are added in this order: whitespace, icon, whitespace, link,
        ' whitespace. That order places the icon immediately before the name.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        Dim ctrl As System.Web.UI.LiteralControl
        Dim ctrl1 As System.Web.UI.WebControls.Image
        Dim ctrl2 As System.Web.UI.LiteralControl
        Dim ctrl3 As System.Web.UI.WebControls.LinkButton
        Dim ctrl4 As System.Web.UI.LiteralControl

        ctrl = Me.__BuildControl__control237
        __parser.AddParsedSubObject(ctrl)
        ctrl1 = Me.__BuildControl__control238
        __parser.AddParsedSubObject(ctrl1)
        ctrl2 = Me.__BuildControl__control239
        __parser.AddParsedSubObject(ctrl2)
        ctrl3 = Me.__BuildControl__control240
        __parser.AddParsedSubObject(ctrl3)
        ctrl4 = Me.__BuildControl__control242
        __parser.AddParsedSubObject(ctrl4)
    End Sub

    '''<summary>
    '''__BuildControl__control235 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control235() As Telerik.Web.UI.GridTemplateColumn
        ' The Document Name column sorts and filters on DocumentName with a Contains match, so
        ' typing "rep" in the filter keeps a row named "report.docx".
        Dim ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn

        ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(AddressOf Me.__BuildControl__control236, Nothing)
        ctrl.DataField = "DocumentName"
        ctrl.UniqueName = "DocumentName"
        ctrl.SortExpression = "DocumentName"
        ctrl.HeaderText = "Document Name"
        ctrl.DataType = GetType(String)
        ' Committing a value in the filter box posts back at once and applies the filter, with no
        ' separate filter-menu step.
        ctrl.AutoPostBackOnFilter = True
        ctrl.CurrentFilterFunction = Telerik.Web.UI.GridKnownFunction.Contains

        __BuildControl__control235 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control245 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control245() As System.Web.UI.DataBoundLiteralControl
        ' With two static slots and one data-bound slot, the text is assembled as static string 0,
        ' then the bound value, then static string 1, so the description sits between two
        ' line-break strings.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    ")
        ctrl.SetStaticString(1, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control245

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 72750, 255, False})
        __BuildControl__control245 = ctrl
    End Function

    '''<summary>
    '''__DataBind__control245 method.
    '''</summary>
    Public Sub __DataBind__control245(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' An empty description renders as "&nbsp;" so the cell does not collapse. DBNull also
        ' counts as empty, because its ToString is empty. IIf evaluates both arguments, so the
        ' field is read and encoded even when the result is "&nbsp;". For example, "Q&A" renders
        ' as "Q&amp;A".
        target.SetDataBoundString(0, Global.System.Convert.ToString(Global.Microsoft.VisualBasic.Interaction.IIf(System.Web.HttpUtility.HtmlEncode(System.Web.UI.DataBinder.Eval(Container.DataItem, "DocumentDescription").ToString) = "", "&nbsp;", System.Web.HttpUtility.HtmlEncode(Me.Eval("DocumentDescription").ToString)), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control244 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control244(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ctrl = Me.__BuildControl__control245
        __parser.AddParsedSubObject(ctrl)
    End Sub

    '''<summary>
    '''__BuildControl__control243 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control243() As Telerik.Web.UI.GridTemplateColumn
        ' The Description column is left-aligned and sets no DataType. Its filter uses the same
        ' Contains match and post-back-on-filter behaviour as Document Name.
        Dim ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn

        ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(AddressOf Me.__BuildControl__control244, Nothing)
        ctrl.UniqueName = "DocumentDescription"
        ctrl.DataField = "DocumentDescription"
        ctrl.SortExpression = "DocumentDescription"
        ctrl.HeaderText = "Description"
        ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        ctrl.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        ctrl.AutoPostBackOnFilter = True
        ctrl.CurrentFilterFunction = Telerik.Web.UI.GridKnownFunction.Contains

        __BuildControl__control243 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control246 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control246() As Telerik.Web.UI.GridDateTimeColumn
        ' The Modified column binds directly through DataField without a template. Its DateTime
        ' type makes filtering and sorting compare dates rather than text.
        Dim ctrl As Telerik.Web.UI.GridDateTimeColumn = New Telerik.Web.UI.GridDateTimeColumn

        ctrl.DataField = "Modified"
        ctrl.HeaderText = "Modified"
        ctrl.SortExpression = "Modified"
        ctrl.UniqueName = "Modified"
        ctrl.DataType = GetType(System.DateTime)
        ctrl.ItemStyle.Width = New System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.HeaderStyle.Width = New System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel)
        ' The 100px filter control fits inside the column's 130px width.
        ctrl.FilterControlWidth = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.AllowFiltering = True

        __BuildControl__control246 = ctrl
    End Function

    '''<summary>
    '''__BuildControl__control249 builder method.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control249() As System.Web.UI.DataBoundLiteralControl
        ' Static string 1 starts with spaces before its line break, so the bound value is followed
        ' by padding and then a new line.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    ")
        ctrl.SetStaticString(1, "                                            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control249

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 73933, 331, False})
        __BuildControl__control249 = ctrl
    End Function

    '''<summary>
    '''__DataBind__control249 method.
    '''</summary>
    Public Sub __DataBind__control249(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As Telerik.Web.UI.GridItem = CType(target.BindingContainer, Telerik.Web.UI.GridItem)

        ' A ModifiedBy value that is empty or DBNull (DBNull's ToString is empty) renders as
        ' "&nbsp;". Any other value is HTML-encoded, so "admin" renders unchanged as "admin".
        target.SetDataBoundString(0, Global.System.Convert.ToString(Global.Microsoft.VisualBasic.Interaction.IIf((CObj(System.Web.HttpUtility.HtmlEncode(System.Web.UI.DataBinder.Eval(Container.DataItem, "ModifiedBy").ToString)) Is System.DBNull.Value) Or (System.Web.HttpUtility.HtmlEncode(System.Web.UI.DataBinder.Eval(Container.DataItem, "ModifiedBy").ToString) = ""), "&nbsp;", System.Web.HttpUtility.HtmlEncode(Me.Eval("ModifiedBy"))), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

End Class
End Namespace
