Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI

Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    ''' <summary>
    ''' Text literal shown inside the PasswordRequiresCheckOut div.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control193() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(76) & "Requires Checkout" & vbCrLf & Space(72))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 62319, 169, True})
        Return literal
    End Function

    ''' <summary>
    ''' Div with the ID PasswordRequiresCheckOut that wraps the "Requires Checkout" text. It is the
    ''' second-to-last child of each Password cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control192() As HtmlGenericControl
        Dim checkOutDiv As New HtmlGenericControl("div")
        checkOutDiv.TemplateControl = Me
        checkOutDiv.ID = "PasswordRequiresCheckOut"
        Dim requiresCheckoutText As LiteralControl = __BuildControl__control193()
        Dim parser As IParserAccessor = checkOutDiv
        parser.AddParsedSubObject(requiresCheckoutText)
        Me.__PageInspector_SetTraceData(New Object() {checkOutDiv, Nothing, 62269, 225, False})
        Return checkOutDiv
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control194() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(68))
        literal.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 62494, 70, True})
        Return literal
    End Function

    ''' <summary>
    ''' Fills one Password cell, once per row, by adding nine children in render order: a literal,
    ''' then the controls from control165, 179, 180, 184, 185, 191, the check-out div and a closing
    ''' literal.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control163(ByVal __ctrl As Control)
        Dim firstLiteral As LiteralControl = __BuildControl__control164()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(firstLiteral)
        parser.AddParsedSubObject(__BuildControl__control165())
        parser.AddParsedSubObject(__BuildControl__control179())
        parser.AddParsedSubObject(__BuildControl__control180())
        parser.AddParsedSubObject(__BuildControl__control184())
        parser.AddParsedSubObject(__BuildControl__control185())
        parser.AddParsedSubObject(__BuildControl__control191())
        parser.AddParsedSubObject(__BuildControl__control192())
        parser.AddParsedSubObject(__BuildControl__control194())
    End Sub

    ''' <summary>
    ''' Password column. Its cells come from the control163 template. Its filter posts back as soon
    ''' as the filter box changes and matches rows whose Password contains the typed text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control162() As GridTemplateColumn
        Dim column As New GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control163), Nothing)
        column.HeaderText = "Password"
        column.UniqueName = "Password"
        column.DataField = "Password"
        column.AutoPostBackOnFilter = True
        column.CurrentFilterFunction = GridKnownFunction.Contains
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control197() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(72))
        literal.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 62952, 74, True})
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control198() As WebControls.Image
        Dim strengthImage As New WebControls.Image()
        strengthImage.TemplateControl = Me
        strengthImage.ApplyStyleSheetSkin(Me)
        strengthImage.ID = "PasswordStrengthImage"
        strengthImage.BorderWidth = New Unit(0, UnitType.Pixel)
        DirectCast(strengthImage, IAttributeAccessor).SetAttribute("Style", "vertical-align: middle;")
        AddHandler strengthImage.DataBinding, AddressOf __DataBinding__control198
        Me.__PageInspector_SetTraceData(New Object() {strengthImage, Nothing, 63026, 500, False})
        Return strengthImage
    End Function

    ''' <summary>
    ''' Sets the strength icon for one row from the password and the row's policy columns. Under
    ''' Option Strict, each policy value must be convertible by CStr, which raises
    ''' InvalidCastException on DBNull.Value.
    ''' </summary>
    Public Sub __DataBinding__control198(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As GridItem
        Dim strengthImage As WebControls.Image = CType(sender, WebControls.Image)
        container = CType(strengthImage.BindingContainer, GridItem)
        ' Passes eight values to GetPasswordStrengthImage in this order: password, minimum
        ' lower-case, numeric, symbol and upper-case counts, preferred length, the
        ' upper-and-lower-case requirement, and the calculation weightings. The returned path
        ' becomes the image URL.
        strengthImage.ImageUrl = Convert.ToString(GetPasswordStrengthImage(Me.Eval("Password").ToString(), CStr(Me.Eval("MinimumLowerCaseCharacters")), CStr(Me.Eval("MinimumNumericCharacters")), CStr(Me.Eval("MinimumSymbolCharacters")), CStr(Me.Eval("MinimumUpperCaseCharacters")), CStr(Me.Eval("PreferredPasswordLength")), CStr(Me.Eval("RequiresUpperAndLowerCase")), CStr(Me.Eval("CalculationWeightings"))), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control199() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(68))
        literal.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 63526, 70, True})
        Return literal
    End Function

    ''' <summary>
    ''' Template body for the strength column: a literal, the strength image, then a literal, once
    ''' per row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control196(ByVal __ctrl As Control)
        Dim firstLiteral As LiteralControl = __BuildControl__control197()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(firstLiteral)
        parser.AddParsedSubObject(__BuildControl__control198())
        parser.AddParsedSubObject(__BuildControl__control199())
    End Sub

    ''' <summary>
    ''' Password Strength column. It starts hidden and has no filter box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control195() As GridTemplateColumn
        Dim column As New GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control196), Nothing)
        column.HeaderText = "Password Strength"
        column.UniqueName = "PasswordStrength"
        column.AllowFiltering = False
        column.Visible = False
        Return column
    End Function

    ''' <summary>
    ''' Expiry date column. It is typed as DateTime so that sorting and filtering compare dates, not
    ''' text. It starts hidden.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control200() As GridDateTimeColumn
        Dim column As New GridDateTimeColumn()
        column.DataField = "ExpiryDate"
        column.HeaderText = "Expiry Date"
        column.SortExpression = "ExpiryDate"
        column.UniqueName = "ExpiryDate"
        column.DataType = GetType(DateTime)
        column.ItemStyle.Width = New Unit(130, UnitType.Pixel)
        column.HeaderStyle.Width = New Unit(130, UnitType.Pixel)
        ' The filter box is 100 pixels wide, narrower than the 130-pixel column, so it fits inside
        ' the cell.
        column.FilterControlWidth = New Unit(100, UnitType.Pixel)
        column.AllowFiltering = True
        column.Visible = False
        Return column
    End Function

    ''' <summary>
    ''' Adds the eleven columns in display order, left to right: Actions (control85) first, then the
    ''' columns from control108 through control159, and Password, Password Strength and Expiry Date
    ''' last.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As GridColumnCollection)
        __ctrl.Add(__BuildControl__control85())
        __ctrl.Add(__BuildControl__control108())
        __ctrl.Add(__BuildControl__control128())
        __ctrl.Add(__BuildControl__control135())
        __ctrl.Add(__BuildControl__control144())
        __ctrl.Add(__BuildControl__control148())
        __ctrl.Add(__BuildControl__control152())
        __ctrl.Add(__BuildControl__control159())
        __ctrl.Add(__BuildControl__control162())
        __ctrl.Add(__BuildControl__control195())
        __ctrl.Add(__BuildControl__control200())
    End Sub

    ''' <summary>
    ''' Configures the grid's master table: the template shown when there are no rows, the data keys
    ''' and the columns.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As GridTableView)
        __ctrl.NoRecordsTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control82))
        ' These 27 fields are kept as data key values for each row. This lets server-side handlers
        ' read values such as RequiresCheckOut or HidePasswords for a row that was clicked,
        ' without rebinding the grid.
        __ctrl.DataKeyNames = New String() {"PasswordID", "PasswordListID", "PasswordList", "Title", "Description", "Permissions", "FavoritePasswordID", "PasswordACLID", "DocumentID", "LinkID", "PrivatePasswordList", "UserName", "ProvideAccessReason", "PasswordResetEnabled", "ScriptID", "AccountType", "CheckInAt", "RequiresCheckOut", "CheckOutUserID", "CheckOutUserName", "ChangeOnCheckin", "PropagatePermissions", "Notes", "HidePasswords", "HostID", "PasswordListResetEnabled", "SessionRecording"}
        __BuildControl__control84(__ctrl.Columns)
    End Sub

    ''' <summary>
    ''' Grouping treats values that differ only in letter case as the same group.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control201(ByVal __ctrl As GridGroupingSettings)
        __ctrl.CaseSensitive = False
    End Sub

    ''' <summary>
    ''' Clicking a row does not select it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control203(ByVal __ctrl As GridSelecting)
        __ctrl.AllowRowSelect = False
    End Sub

    ''' <summary>
    ''' Columns can be resized by the user or auto-fitted, but rows cannot. Resizing a column does
    ''' not resize the whole grid or clip cell content, and sizes apply only when the drag ends.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control204(ByVal __ctrl As GridResizing)
        __ctrl.AllowResizeToFit = True
        __ctrl.AllowColumnResize = True
        __ctrl.AllowRowResize = False
        __ctrl.ResizeGridOnColumnResize = False
        __ctrl.ClipCellContentOnResize = False
        __ctrl.EnableRealTimeResize = False
    End Sub

    ''' <summary>
    ''' Client-side grid behaviour: columns cannot be reordered, rows highlight on hover, and the
    ''' selection and resize settings are applied through control203 and control204.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control202(ByVal __ctrl As GridClientSettings)
        __ctrl.AllowColumnsReorder = False
        __ctrl.EnableRowHoverStyle = True
        __BuildControl__control203(__ctrl.Selecting)
        __BuildControl__control204(__ctrl.Resizing)
    End Sub

    ''' <summary>
    ''' The filter menu closes with an OutQuint easing over 300 milliseconds.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control206(ByVal __ctrl As AnimationSettings)
        __ctrl.Type = AnimationType.OutQuint
        __ctrl.Duration = 300
    End Sub

    ''' <summary>
    ''' Filter menu styling: Metro skin with theming on, plus the collapse animation from
    ''' control206.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control205(ByVal __ctrl As GridFilterMenu)
        __ctrl.Skin = "Metro"
        __ctrl.EnableTheming = True
        __BuildControl__control206(__ctrl.CollapseAnimation)
    End Sub

    ''' <summary>
    ''' Builds the search results grid. It is stored in the page field SearchPasswordsGrid first,
    ''' then configured. Paging shows 10 rows per page with the advanced pager, and sorting is
    ''' enabled.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSearchPasswordsGrid() As RadGrid
        Dim grid As New RadGrid()
        SearchPasswordsGrid = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "SearchPasswordsGrid"
        grid.AllowPaging = True
        grid.AllowSorting = True
        grid.Skin = "Metro"
        grid.HeaderStyle.Wrap = False
        grid.AutoGenerateColumns = False
        ' Passed as a plain attribute, so this value is written into the rendered markup. Actual
        ' column resizing is governed by the client Resizing settings.
        DirectCast(grid, IAttributeAccessor).SetAttribute("AllowColumnResize", "True")
        grid.EnableLinqExpressions = False
        grid.PageSize = 10
        grid.ShowStatusBar = True
        grid.PagerStyle.Mode = GridPagerMode.Advanced
        DirectCast(grid, IAttributeAccessor).SetAttribute("style", "margin-top: -5px;")
        ' The master table and columns are set up before the grouping, client and filter-menu
        ' settings. Every section is finished before the grid is returned and added to its panel.
        __BuildControl__control81(grid.MasterTableView)
        __BuildControl__control201(grid.GroupingSettings)
        __BuildControl__control202(grid.ClientSettings)
        __BuildControl__control205(grid.FilterMenu)
        Me.__PageInspector_SetTraceData(New Object() {grid, Nothing, 34158, 31220, False})
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control207() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(48))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 65378, 50, True})
        Return literal
    End Function

    ''' <summary>
    ''' Ajax panel that wraps the grid, so postbacks from inside it (paging, sorting, filtering, row
    ''' commands) refresh only this panel. It is stored in PasswordsPanel.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlPasswordsPanel() As RadAjaxPanel
        Dim panel As New RadAjaxPanel()
        PasswordsPanel = panel
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "PasswordsPanel"
        Dim firstLiteral As LiteralControl = __BuildControl__control80()
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(firstLiteral)
        parser.AddParsedSubObject(__BuildControlSearchPasswordsGrid())
        parser.AddParsedSubObject(__BuildControl__control207())
        Me.__PageInspector_SetTraceData(New Object() {panel, Nothing, 34047, 31404, False})
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control208() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(44))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 65451, 46, True})
        Return literal
    End Function

    ''' <summary>
    ''' Search area container, stored in SearchResults_Div. Its children render in this order: combo
    ''' box, loading animation, search button, erase button, Img1, then the panel holding the
    ''' results grid. The break-all style lets long unbroken values wrap inside it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSearchResults_Div() As HtmlGenericControl
        Dim resultsDiv As New HtmlGenericControl("div")
        SearchResults_Div = resultsDiv
        resultsDiv.TemplateControl = Me
        resultsDiv.ID = "SearchResults_Div"
        DirectCast(resultsDiv, IAttributeAccessor).SetAttribute("style", "word-break: break-all; padding-top: 15px;")
        Dim firstLiteral As LiteralControl = __BuildControl__control74()
        Dim parser As IParserAccessor = resultsDiv
        parser.AddParsedSubObject(firstLiteral)
        parser.AddParsedSubObject(__BuildControlRadComboBox1())
        parser.AddParsedSubObject(__BuildControl__control75())
        parser.AddParsedSubObject(__BuildControlLoadingAnimation())
        parser.AddParsedSubObject(__BuildControl__control76())
        parser.AddParsedSubObject(__BuildControlSearchButton())
        parser.AddParsedSubObject(__BuildControl__control77())
        parser.AddParsedSubObject(__BuildControlEraseButton())
        parser.AddParsedSubObject(__BuildControl__control78())
        parser.AddParsedSubObject(__BuildControlImg1())
        parser.AddParsedSubObject(__BuildControl__control79())
        parser.AddParsedSubObject(__BuildControlPasswordsPanel())
        parser.AddParsedSubObject(__BuildControl__control208())
        Me.__PageInspector_SetTraceData(New Object() {resultsDiv, Nothing, 31446, 34057, False})
        Return resultsDiv
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control209() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(40))
        literal.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 65503, 42, True})
        Return literal
    End Function

    ''' <summary>
    ''' Content template of the search dock: the results div between two whitespace literals.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control72(ByVal __ctrl As Control)
        Dim firstLiteral As LiteralControl = __BuildControl__control73()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(firstLiteral)
        parser.AddParsedSubObject(__BuildControlSearchResults_Div())
        parser.AddParsedSubObject(__BuildControl__control209())
    End Sub

    ''' <summary>
    ''' Search Passwords dock at full width. It is fixed in place: docked, no drag handle, no
    ''' title-bar commands, and styled with the rdDisabled class. Four zones are still listed as
    ''' allowed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSearchPasswordsDock() As RadDock
        Dim dock As New RadDock()
        SearchPasswordsDock = dock
        dock.ApplyStyleSheetSkin(Me)
        dock.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control72))
        dock.ID = "SearchPasswordsDock"
        dock.Title = "Search Passwords"
        dock.Width = New Unit(100, UnitType.Percentage)
        dock.DockMode = DockMode.Docked
        dock.DockHandle = DockHandle.None
        dock.DefaultCommands = Telerik.Web.UI.Dock.DefaultCommands.None
        dock.AllowedZones = New String() {"Zone1", "Zone2", "Zone3", "Zone4"}
        dock.CssClass = "rdDisabled"
        DirectCast(dock, IAttributeAccessor).SetAttribute("style", "border: 0px;")
        Me.__PageInspector_SetTraceData(New Object() {dock, Nothing, 31105, 34514, False})
        Return dock
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(ByVal __ctrl As ControlCollection)
        __ctrl.Add(__BuildControlSearchPasswordsDock())
    End Sub

    ''' <summary>
    ''' Vertical zone Zone1 holding only the search dock. The raised z-index keeps it above
    ''' overlapping content.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlZone1() As RadDockZone
        Dim zone As New RadDockZone()
        Zone1 = zone
        zone.ApplyStyleSheetSkin(Me)
        zone.ID = "Zone1"
        zone.Orientation = WebControls.Orientation.Vertical
        DirectCast(zone, IAttributeAccessor).SetAttribute("EnableAnimation", "true")
        zone.BorderStyle = WebControls.BorderStyle.None
        DirectCast(zone, IAttributeAccessor).SetAttribute("style", "z-index: 30 !important;")
        __BuildControl__control71(zone.Controls)
        Me.__PageInspector_SetTraceData(New Object() {zone, Nothing, 30847, 34828, False})
        Return zone
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control210() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(32) & vbCrLf & Space(32))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 65675, 68, True})
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control213() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(44))
        literal.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 66214, 46, True})
        Return literal
    End Function

    ''' <summary>
    ''' Opens two nested header divs, an outer homePageTitle and an inner HomePageHeader. control215
    ''' closes both after Image2.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control214() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(54) & "<div class=""homePageTitle"" style=""height: 32px;"">" & vbCrLf & Space(52) & "<div class=""HomePageHeader"" style=""height: 27px !important; padding-top: 5px;"">" & vbCrLf & Space(52))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 66330, 292, True})
        Return literal
    End Function

    ''' <summary>
    ''' Fixed copy icon in the Documents header, stored in the Image2 field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlImage2() As WebControls.Image
        Dim copyImage As New WebControls.Image()
        Image2 = copyImage
        copyImage.ApplyStyleSheetSkin(Me)
        copyImage.ID = "Image2"
        copyImage.ImageUrl = "~/images/black-copy-16.png"
        copyImage.ImageAlign = WebControls.ImageAlign.Baseline
        DirectCast(copyImage, IAttributeAccessor).SetAttribute("style", "padding-left: 3px;")
        Me.__PageInspector_SetTraceData(New Object() {copyImage, Nothing, 66622, 127, False})
        Return copyImage
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control215() As LiteralControl
        ' Header text "Documents", then the closing tags for the two divs opened in control214.
        Dim literal As New LiteralControl("&nbsp;Documents" & vbCrLf & Space(52) & "</div>" & vbCrLf & Space(48) & "</div>" & vbCrLf & vbCrLf & Space(44))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 66749, 179, True})
        Return literal
    End Function

End Class
End Namespace
