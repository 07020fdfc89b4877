Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.Web.UI

Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    ''' <summary>
    ''' This is the Modified By column's item template. Each row's cell gets one newly built
    ''' data-bound literal, and the cell's Control converts implicitly to IParserAccessor.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control248(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control249()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    ''' <summary>
    ''' The Modified By column sorts and filters on ModifiedBy as a string, with a Contains match
    ''' that posts back as soon as a filter value is committed.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control247() As GridTemplateColumn
        Dim column As New GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control248), Nothing)
        column.DataField = "ModifiedBy"
        column.UniqueName = "ModifiedBy"
        column.SortExpression = "ModifiedBy"
        column.HeaderText = "Modified By"
        column.DataType = GetType(String)
        column.AutoPostBackOnFilter = True
        column.CurrentFilterFunction = GridKnownFunction.Contains
        Return column
    End Function

    ''' <summary>
    ''' The order of the Add calls is the column order on screen: Actions, DocumentID (hidden),
    ''' Document Name, Description, Modified, Modified By. Every call builds a new column object.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control218(__ctrl As GridColumnCollection)
        __ctrl.Add(__BuildControl__control219())
        __ctrl.Add(__BuildControl__control231())
        __ctrl.Add(__BuildControl__control235())
        __ctrl.Add(__BuildControl__control243())
        __ctrl.Add(__BuildControl__control246())
        __ctrl.Add(__BuildControl__control247())
    End Sub

    ''' <summary>
    ''' The data keys are read back per row by RadGrid1_ItemDataBound (DocumentName, DocumentID) to
    ''' build the action menu values.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control217(__ctrl As GridTableView)
        ' The server-side and client-side key lists name the same three fields. Each name must be
        ' a field of the bound data, and the two lists should change together.
        __ctrl.DataKeyNames = New String() {"DocumentID", "DocumentName", "PasswordListID"}
        __ctrl.ClientDataKeyNames = New String() {"DocumentID", "DocumentName", "PasswordListID"}
        ' The NextPrev pager shows only previous and next buttons, with no page numbers. It pages
        ' through 10 rows at a time.
        __ctrl.PagerStyle.Mode = GridPagerMode.NextPrev
        __BuildControl__control218(__ctrl.Columns)
    End Sub

    ''' <summary>
    ''' No AddHandler here: the grid's events are wired by the Handles clauses on the RadGrid1 field,
    ''' which attach when the field is assigned.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlRadGrid1() As RadGrid
        Dim grid As New RadGrid()
        ' The field is assigned before any configuration, so the same grid instance is fully set
        ' up by the time it is returned.
        RadGrid1 = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "RadGrid1"
        grid.AllowPaging = True
        grid.AllowSorting = True
        grid.Skin = "Metro"
        grid.AutoGenerateColumns = False
        CType(grid, IAttributeAccessor).SetAttribute("AllowColumnResize", "True")
        grid.PageSize = 10
        grid.ShowStatusBar = True
        ' With LINQ expressions off, the grid builds its filter and sort expressions in its
        ' non-LINQ string form. Any code that reads those expressions must expect that format.
        grid.EnableLinqExpressions = False
        ' The master table's keys, pager and columns are configured before the shared grouping,
        ' client and filter-menu settings are applied.
        __BuildControl__control217(grid.MasterTableView)
        ' The same grouping, client and filter-menu settings as the External Links grid (RadGrid2).
        __BuildControl__control339(grid.GroupingSettings)
        __BuildControl__control340(grid.ClientSettings)
        __BuildControl__control343(grid.FilterMenu)
        Me.__PageInspector_SetTraceData(New Object() {grid, Nothing, 67038, 9592, False})
        Return grid
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlDocumentsPanel() As RadAjaxPanel
        ' Paging, sorting, filtering and menu post-backs from controls inside this RadAjaxPanel
        ' update the panel through AJAX instead of reloading the page.
        Dim panel As New RadAjaxPanel()
        DocumentsPanel = panel
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "DocumentsPanel"
        Dim parser As IParserAccessor = panel
        ' The panel's children go in this order: whitespace literal, grid, trailing literal.
        parser.AddParsedSubObject(__BuildControl__control216())
        parser.AddParsedSubObject(__BuildControlRadGrid1())
        parser.AddParsedSubObject(__BuildControl__control345())
        Me.__PageInspector_SetTraceData(New Object() {panel, Nothing, 66928, 9775, False})
        Return panel
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control258() As LiteralControl
        Dim ctrl As New LiteralControl("Add Document")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 76998, 12, True})
        Return ctrl
    End Function

    ''' <summary>
    ''' Client-only link: the server disables it (Enabled, OnClientClick, CssClass) where the user
    ''' may not add documents, so it starts enabled with a client click.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlAddButton() As LinkButton
        Dim button As New LinkButton()
        AddButton = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "AddButton"
        button.CssClass = "stLink"
        ' Turning off validation means validators elsewhere on the page cannot block this click.
        button.CausesValidation = False
        ' Returning false in the client script stops the LinkButton's own post-back. Clicking it
        ' runs only AddNewDocument in the browser and raises no server Click.
        button.OnClientClick = "AddNewDocument(); return false;"
        CType(button, IParserAccessor).AddParsedSubObject(__BuildControl__control258())
        Me.__PageInspector_SetTraceData(New Object() {button, Nothing, 76861, 166, False})
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control260() As LiteralControl
        Dim ctrl As New LiteralControl("Toggle ID Column Visibility")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 77257, 27, True})
        Return ctrl
    End Function

    ''' <summary>
    ''' No OnClientClick: the button posts back to ToggleIDsButton_Click (wired by Handles).
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlToggleIDsButton() As LinkButton
        Dim button As New LinkButton()
        ToggleIDsButton = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ToggleIDsButton"
        button.CssClass = "stLink"
        ' Without validation, validators elsewhere on the page cannot stop the post-back this
        ' button makes.
        button.CausesValidation = False
        button.ToolTip = "Show/Hide the TemplateID values for each of the Templates"
        CType(button, IParserAccessor).AddParsedSubObject(__BuildControl__control260())
        Me.__PageInspector_SetTraceData(New Object() {button, Nothing, 77094, 207, False})
        Return button
    End Function

    ''' <summary>
    ''' No AddHandler: SelectedIndexChanged is wired by Handles on the GridActionsComboBox field.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlGridActionsComboBox() As RadComboBox
        Dim comboBox As New RadComboBox()
        GridActionsComboBox = comboBox
        comboBox.ApplyStyleSheetSkin(Me)
        comboBox.ID = "GridActionsComboBox"
        comboBox.Skin = "Metro"
        ' The combo box has a fixed width of 160 pixels.
        comboBox.Width = New Unit(160.0R, UnitType.Pixel)
        comboBox.OnClientSelectedIndexChanging = "GridActionsIndexChanging"
        ' Picking an item first runs GridActionsIndexChanging in the browser, which can cancel the
        ' change. Only if it is not cancelled does the auto post-back reach the server.
        comboBox.AutoPostBack = True
        ' The same items as the External Links grid's layout box (GridActionsComboBox2).
        __BuildControl__control350(comboBox.Items)
        Me.__PageInspector_SetTraceData(New Object() {comboBox, Nothing, 77487, 1720, False})
        Return comboBox
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlGridActions() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.GridActions = __ctrl
        __ctrl.ID = "GridActions"
        ' An inline display keeps the combo box on the same line as the Add and Toggle links
        ' before it.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display:inline;")
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(__BuildControl__control349())
        parser.AddParsedSubObject(__BuildControlGridActionsComboBox())
        parser.AddParsedSubObject(__BuildControl__control359())
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 77368, 1899, False})
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control273() As LiteralControl
        ' This literal's text is a line break and 48 spaces, then a closing div tag, then a line
        ' break and 44 spaces.
        Dim ctrl As New LiteralControl(vbCrLf & Space(48) & "</div>" & vbCrLf & Space(44))
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 79267, 102, True})
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the body of the Documents dock, laid out like ExternalLinks_Div. The literals carry the
    ''' surrounding markup: 214/215 open and close the header divs, 346 (shared with the External Links dock) opens the div that 273 closes.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlDocuments_Div() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.Documents_Div = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "Documents_Div"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "word-break: break-all;")
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(__BuildControl__control214())
        parser.AddParsedSubObject(__BuildControlImage2())
        parser.AddParsedSubObject(__BuildControl__control215())
        parser.AddParsedSubObject(__BuildControlDocumentsPanel())
        parser.AddParsedSubObject(__BuildControl__control346())
        parser.AddParsedSubObject(__BuildControlAddButton())
        parser.AddParsedSubObject(__BuildControl__control348())
        parser.AddParsedSubObject(__BuildControlToggleIDsButton())
        ' Each call to this builder returns a new literal. Calling it twice therefore adds two
        ' separate separators, whereas reusing one instance would only move it, because a control
        ' has a single parent.
        parser.AddParsedSubObject(__BuildControl__control348())
        parser.AddParsedSubObject(__BuildControlGridActions())
        parser.AddParsedSubObject(__BuildControl__control273())
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 66260, 13115, False})
        Return __ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control277() As LiteralControl
        ' This is the whitespace literal that follows the Documents div: a line break and 40
        ' spaces.
        Dim ctrl As New LiteralControl(vbCrLf & Space(40))
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 79375, 42, True})
        Return ctrl
    End Function

End Class
End Namespace
