Option Explicit On


Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    '''<summary>
    '''Control SearchPasswordsRadMenu.
    '''</summary>
    '''<remarks>
    '''Auto-generated control.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control88() As Telerik.Web.UI.RadMenu
        ' Builds the drop-down menu placed in each row's Actions cell; it opens on click rather
        ' than on hover and always expands downwards.
        Dim ctrl As Telerik.Web.UI.RadMenu
        ctrl = New Telerik.Web.UI.RadMenu()
        ctrl.TemplateControl = Me
        ' Applies the page's stylesheet theme before the explicit property sets below, so those
        ' explicit values win over any theme settings.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SearchPasswordsRadMenu"
        ctrl.Skin = "Metro"
        ctrl.DefaultGroupSettings.ExpandDirection = Telerik.Web.UI.ExpandDirection.Down
        ' With boundary detection off, the menu keeps expanding downwards even when a row sits
        ' near the bottom of the window.
        ctrl.EnableScreenBoundaryDetection = False
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding-left: 15px; z-index: 10;")
        ' Names a browser-side function that runs when a menu item is being clicked, before the
        ' server-side ItemClick handler wired below.
        ctrl.OnClientItemClicking = "onGridMenuClicked"
        ' Border, background and foreground are all transparent, so only the skin and the item
        ' content are visible.
        ctrl.BorderColor = System.Drawing.Color.Transparent
        ctrl.BackColor = System.Drawing.Color.Transparent
        ctrl.ForeColor = System.Drawing.Color.Transparent
        ctrl.ClickToOpen = True
        ' An animation duration of 1 makes opening and closing effectively instant.
        ctrl.ExpandAnimation.Duration = 1
        ctrl.CollapseAnimation.Duration = 1
        ' Fills the menu's item collection; the items come from control89.
        Me.__BuildControl__control89(ctrl.Items)
        ' Clicks that reach the server are handled by SearchPasswordsRadMenu_ItemClick on this
        ' page.
        AddHandler ctrl.ItemClick, AddressOf Me.SearchPasswordsRadMenu_ItemClick
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 35808, 5109, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Whitespace literal that follows the menu inside the Actions cell template.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control107() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl
        ctrl = New System.Web.UI.LiteralControl(vbCrLf & Space(68))
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 40917, 70, True})
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills one Actions cell: a leading literal, the menu, then a trailing literal, added in that
    ''' order, which is their render order. The column uses a bindable template, so this runs once
    ''' per grid row and each row gets its own menu inside that row's naming container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control86(ByVal __ctrl as System.Web.UI.Control)

        Dim __parser as System.Web.UI.IParserAccessor = __ctrl


        Dim __ctrl1 As System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control87()
        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As Telerik.Web.UI.RadMenu
        __ctrl2 = Me.__BuildControl__control88()
        __parser.AddParsedSubObject(__ctrl2)

        Dim __ctrl3 As System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control107()
        __parser.AddParsedSubObject(__ctrl3)

    End Sub

    '''<summary>
    '''Control ActionsColumn.
    '''</summary>
    '''<remarks>
    '''Auto-generated control.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control85() As Telerik.Web.UI.GridTemplateColumn
        ' Defines the first grid column, which holds the per-row actions menu. It cannot be
        ' filtered and is fixed at 60 pixels wide.
        Dim ctrl As Telerik.Web.UI.GridTemplateColumn
        ctrl = New Telerik.Web.UI.GridTemplateColumn()
        ' The item template calls control86 for every row; the second argument is Nothing, so this
        ' template supplies no two-way binding extractor.
        ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control86), Nothing)
        ctrl.UniqueName = "ActionsColumn"
        ctrl.HeaderText = "Actions"
        ctrl.AllowFiltering = False
        ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        ctrl.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        ' Header and item widths are both 60 pixels so that the header lines up with the cells
        ' below it.
        ctrl.HeaderStyle.Width = New System.Web.UI.WebControls.Unit(60, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ItemStyle.Width = New System.Web.UI.WebControls.Unit(60, System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Whitespace literal that comes before the row's password-list icon.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control110() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl
        ctrl = New System.Web.UI.LiteralControl(vbCrLf & Space(72))
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41508, 74, True})
        Return ctrl
    End Function

    '''<summary>
    '''Control PasswordListImage.
    '''</summary>
    '''<remarks>
    '''Auto-generated control.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control111() As System.Web.UI.WebControls.Image
        ' Icon shown in front of the row's title; the image and tooltip are set per row when the
        ' row is data-bound.
        Dim ctrl As System.Web.UI.WebControls.Image
        ctrl = New System.Web.UI.WebControls.Image()
        ' Setting TemplateControl to the page lets the "~/" image paths set during binding resolve
        ' against this page.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "PasswordListImage"
        ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "vertical-align: middle; padding-right: 8px; padding-left: 3px;")
        ' The image URL and tooltip depend on the row's data, so they are set in
        ' __DataBinding__control111 instead of here.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control111
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41582, 603, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs when the grid binds a row. The sender is the image, and its BindingContainer is the
    ''' GridItem that holds the row's data item.
    ''' </summary>
    Public Sub __DataBinding__control111(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Target As System.Web.UI.WebControls.Image
        Target = CType(sender, System.Web.UI.WebControls.Image)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(Target.BindingContainer, Telerik.Web.UI.GridItem)
        ' Uses the list's own image when PL_ImageFileName is non-empty, otherwise a default key
        ' bullet. For example, "key.png" becomes "~/images/lookupimages/key.png", and an empty
        ' value gives "~/images/bullet_key.png". A DBNull value also yields an empty string
        ' through ToString.
        Target.ImageUrl = System.Convert.ToString(IIf(Not (Global.System.Web.HttpUtility.HtmlEncode(Global.System.Web.UI.DataBinder.Eval(Container.DataItem, "PL_ImageFileName").ToString()) = String.Empty), ("~/images/lookupimages/" & Global.System.Web.HttpUtility.HtmlEncode(Me.Eval("PL_ImageFileName").ToString())), "~/images/bullet_key.png"), System.Globalization.CultureInfo.CurrentCulture)
        ' The tooltip shows "Tree Path = " followed by what ReturnFullTreePath returns for the
        ' HTML-encoded TreePath and PasswordList values of this row.
        Target.ToolTip = System.Convert.ToString(("Tree Path = " & ReturnFullTreePath(Global.System.Web.HttpUtility.HtmlEncode(Me.Eval("TreePath")), Global.System.Web.HttpUtility.HtmlEncode(Me.Eval("PasswordList")))), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Whitespace literal placed between the icon and the title link.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control112() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl
        ctrl = New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & Space(72))
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42185, 76, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control114() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ' Holds one static slot and one data-bound slot; only data-bound slot 0 is filled, in
        ' __DataBind__control114.
        ctrl = New System.Web.UI.DataBoundLiteralControl(1,1)
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control114
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42530, 43, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Writes the row's Title, HTML-encoded, as the text of the edit link.
    ''' </summary>
    Public Sub __DataBind__control114(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Target As System.Web.UI.DataBoundLiteralControl
        Target = CType(sender, System.Web.UI.DataBoundLiteralControl)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(Target.BindingContainer, Telerik.Web.UI.GridItem)
        Target.SetDataBoundString(0, System.Convert.ToString(Global.System.Web.HttpUtility.HtmlEncode(Me.Eval("Title")), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''Control LinkButton1.
    '''</summary>
    '''<remarks>
    '''Auto-generated control.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control113() As System.Web.UI.WebControls.LinkButton
        ' Link that shows the row's title. Clicking it raises the "EditPassword" command, and its
        ' argument is filled during data binding.
        Dim ctrl As System.Web.UI.WebControls.LinkButton
        ctrl = New System.Web.UI.WebControls.LinkButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LinkButton1"
        ctrl.CssClass = "GridHyperlink"
        ctrl.CommandName = "EditPassword"

        ' The title literal becomes the link's only child, so the visible link text is exactly the
        ' encoded Title.
        Dim __ctrl1 as System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control114()

        Dim __parser As System.Web.UI.IParserAccessor = CType(ctrl,System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(__ctrl1)

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control113
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42261, 329, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Packs the identifiers the EditPassword command needs into CommandArgument.
    ''' </summary>
    Public Sub __DataBinding__control113(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Target As System.Web.UI.WebControls.LinkButton
        Target = CType(sender, System.Web.UI.WebControls.LinkButton)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(Target.BindingContainer, Telerik.Web.UI.GridItem)
        ' The fields go in a fixed order, separated by "¿": PasswordID, PasswordListID, encoded
        ' PasswordList, Permissions. For example, the values 5, 2, "Web" and "M" give "5¿2¿Web¿M".
        ' Any reader of this argument depends on both the order and the separator.
        Target.CommandArgument = System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}", Me.Eval("PasswordID"), Me.Eval("PasswordListID"), Global.System.Web.HttpUtility.HtmlEncode(Me.Eval("PasswordList")), Me.Eval("Permissions")), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control115() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl
        ' Two line breaks, then the opening of a div floated right. The status images built after
        ' this point are meant to sit inside it.
        ctrl = New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & Space(73) & "<div style=""float: right;"">" & vbCrLf & Space(76))
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42590, 182, True})
        Return ctrl
    End Function

    '''<summary>
    '''Control NotesImage.
    '''</summary>
    '''<remarks>
    '''Auto-generated control.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control116() As System.Web.UI.WebControls.Image
        ' Fixed 14 by 14 pixel icon that marks a row with notes. RadToolTip1 attaches to it by
        ' this ID.
        Dim ctrl As System.Web.UI.WebControls.Image
        ctrl = New System.Web.UI.WebControls.Image()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "NotesImage"
        ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Width = New System.Web.UI.WebControls.Unit(14, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Height = New System.Web.UI.WebControls.Unit(14, System.Web.UI.WebControls.UnitType.Pixel)
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "vertical-align: middle;")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control116
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42772, 739, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Chooses the notes icon and whether it shows, from the row's Notes value and the session
    ''' setting.
    ''' </summary>
    Public Sub __DataBinding__control116(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Target As System.Web.UI.WebControls.Image
        Target = CType(sender, System.Web.UI.WebControls.Image)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(Target.BindingContainer, Telerik.Web.UI.GridItem)
        ' An empty Notes value (DBNull also converts to empty through ToString) gives the spacer
        ' gif; any other text gives the alert icon.
        Target.ImageUrl = System.Convert.ToString(IIf(CObj(Global.System.Web.HttpUtility.HtmlEncode(Global.System.Web.UI.DataBinder.Eval(Container.DataItem, "Notes").ToString())) Is System.DBNull.Value Or Global.System.Web.HttpUtility.HtmlEncode(Global.System.Web.UI.DataBinder.Eval(Container.DataItem, "Notes").ToString()) = String.Empty, "~/images/spacer.gif", "~/images/black-alert-16.png"), System.Globalization.CultureInfo.CurrentCulture)
        ' Hidden when Notes is empty or when Session("Notes_Visible") equals "False". The strings
        ' "false" and "true" are converted to the Boolean Visible value. If the session entry is
        ' missing, it compares as an empty string, so an icon for non-empty notes stays visible.
        Target.Visible = IIf((CObj(Global.System.Web.HttpUtility.HtmlEncode(Global.System.Web.UI.DataBinder.Eval(Container.DataItem, "Notes").ToString())) Is System.DBNull.Value Or Global.System.Web.HttpUtility.HtmlEncode(Global.System.Web.UI.DataBinder.Eval(Container.DataItem, "Notes").ToString()) = String.Empty) Or (Session("Notes_Visible") = "False"), "false", "true")
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control117() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl
        ctrl = New System.Web.UI.LiteralControl(vbCrLf & Space(76))
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 43511, 78, True})
        Return ctrl
    End Function

    '''<summary>
    '''Control RadToolTip1.
    '''</summary>
    '''<remarks>
    '''Auto-generated control.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control118() As Telerik.Web.UI.RadToolTip
        ' Tooltip tied to the NotesImage in the same row by ID and shown below that image. No
        ' content is set here.
        Dim ctrl As Telerik.Web.UI.RadToolTip
        ctrl = New Telerik.Web.UI.RadToolTip()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadToolTip1"
        ctrl.TargetControlID = "NotesImage"
        ctrl.CssClass = "NotesRadToolTip"
        ctrl.RelativeTo = Telerik.Web.UI.ToolTipRelativeDisplay.Element
        ctrl.Position = Telerik.Web.UI.ToolTipPosition.BottomCenter
        ctrl.Skin = "Silk"
        ' With LeaveToolTip, the tooltip stays open while the pointer is over it and closes when
        ' the pointer leaves it.
        ctrl.HideEvent = Telerik.Web.UI.ToolTipHideEvent.LeaveToolTip
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 43589, 211, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Whitespace literal between the notes tooltip and the favourite icon.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control119() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl
        ctrl = New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & Space(76))
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 43800, 80, True})
        Return ctrl
    End Function

    '''<summary>
    '''Control Favorite.
    '''</summary>
    '''<remarks>
    '''Auto-generated control.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control120() As System.Web.UI.WebControls.Image
        ' 14 by 14 pixel favourite marker with a fixed "Favorite Password" title. It shows only
        ' for rows that have a favourite record.
        Dim ctrl As System.Web.UI.WebControls.Image
        ctrl = New System.Web.UI.WebControls.Image()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Favorite"
        ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Width = New System.Web.UI.WebControls.Unit(14, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Height = New System.Web.UI.WebControls.Unit(14, System.Web.UI.WebControls.UnitType.Pixel)
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "vertical-align: middle;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Favorite Password")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control120
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 43880, 502, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Sets the favourite icon from FavoritePasswordID.
    ''' </summary>
    Public Sub __DataBinding__control120(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Target As System.Web.UI.WebControls.Image
        Target = CType(sender, System.Web.UI.WebControls.Image)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(Target.BindingContainer, Telerik.Web.UI.GridItem)
        ' An empty FavoritePasswordID (including DBNull) gives the spacer gif; any other value
        ' gives the favourite icon.
        Target.ImageUrl = System.Convert.ToString(IIf(Global.System.Web.UI.DataBinder.Eval(Container.DataItem, "FavoritePasswordID").ToString() = String.Empty, "~/images/spacer.gif", "~/images/black-favorite-16.png"), System.Globalization.CultureInfo.CurrentCulture)
        ' Uses the same emptiness test as the image URL, so a row with no favourite ID renders no
        ' favourite element at all.
        Target.Visible = IIf(Global.System.Web.UI.DataBinder.Eval(Container.DataItem, "FavoritePasswordID").ToString() = String.Empty, "false", "true")
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control121() As System.Web.UI.LiteralControl
        Dim ctrl As System.Web.UI.LiteralControl
        ctrl = New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & Space(76))
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 44382, 80, True})
        Return ctrl
    End Function

    '''<summary>
    '''Control DocumentButton.
    '''</summary>
    '''<remarks>
    '''Auto-generated control.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control122() As System.Web.UI.WebControls.ImageButton
        ' Clickable 14 by 14 pixel icon that raises the "ViewDocuments" command for its row.
        Dim ctrl As System.Web.UI.WebControls.ImageButton
        ctrl = New System.Web.UI.WebControls.ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DocumentButton"
        ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.CommandName = "ViewDocuments"
        ctrl.Width = New System.Web.UI.WebControls.Unit(14, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Height = New System.Web.UI.WebControls.Unit(14, System.Web.UI.WebControls.UnitType.Pixel)
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "vertical-align: middle;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Click to view documents")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control122
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 44462, 717, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the document button's command argument and shows the button only when the row has a
    ''' DocumentID.
    ''' </summary>
    Public Sub __DataBinding__control122(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Target As System.Web.UI.WebControls.ImageButton
        Target = CType(sender, System.Web.UI.WebControls.ImageButton)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(Target.BindingContainer, Telerik.Web.UI.GridItem)
        ' Six fields in fixed order, separated by "¿": PasswordID, PasswordListID, Title,
        ' PasswordList, LinkID, Permissions. For example, 5, 2, "Mail", "Web", 9 and "M" give
        ' "5¿2¿Mail¿Web¿9¿M". Here Title and PasswordList go in as read, without encoding.
        Target.CommandArgument = System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}¿{4}¿{5}", Me.Eval("PasswordID"), Me.Eval("PasswordListID"), Me.Eval("Title"), Me.Eval("PasswordList"), Me.Eval("LinkID"), Me.Eval("Permissions")), System.Globalization.CultureInfo.CurrentCulture)
        ' An empty DocumentID gives the spacer gif; any other value gives the copy icon.
        Target.ImageUrl = System.Convert.ToString(IIf(Global.System.Web.UI.DataBinder.Eval(Container.DataItem, "DocumentID").ToString() = String.Empty, "~/images/spacer.gif", "~/images/black-copy-16.png"), System.Globalization.CultureInfo.CurrentCulture)
        ' Same test as the image URL: rows without a DocumentID have no document button.
        Target.Visible = IIf(Global.System.Web.UI.DataBinder.Eval(Container.DataItem, "DocumentID").ToString() = String.Empty, "false", "true")
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control123() As System.Web.UI.LiteralControl
        ' Whitespace literal between the document button and the linked-passwords button.
        Dim ctrl As System.Web.UI.LiteralControl
        ctrl = New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & Space(76))
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45179, 80, True})
        Return ctrl
    End Function

    '''<summary>
    '''Control LinkedPasswordButton.
    '''</summary>
    '''<remarks>
    '''Auto-generated control.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control124() As System.Web.UI.WebControls.ImageButton
        ' Clickable 14 by 14 pixel icon that raises the "LinkedPasswords" command. Its per-row
        ' values are set in __DataBinding__control124.
        Dim ctrl As System.Web.UI.WebControls.ImageButton
        ctrl = New System.Web.UI.WebControls.ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LinkedPasswordButton"
        ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.CommandName = "LinkedPasswords"
        ctrl.Width = New System.Web.UI.WebControls.Unit(14, System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Height = New System.Web.UI.WebControls.Unit(14, System.Web.UI.WebControls.UnitType.Pixel)
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Click to view Linked Passwords")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "vertical-align: middle;")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control124
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45259, 957, False})
        Return ctrl
    End Function

End Class
End Namespace
