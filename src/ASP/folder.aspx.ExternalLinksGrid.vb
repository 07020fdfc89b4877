Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI

Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    ''' <summary>
    ''' Builds the literal that shows a row's LinkID. It is created once per row, when the LinkID
    ''' column's template is instantiated for that row's cell.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control331() As DataBoundLiteralControl
        ' The arguments give one static slot and one data-bound slot. Static slots and bound slots
        ' render interleaved. The static slot is never set here, so only the bound LinkID text is
        ' output.
        Dim ctrl As New DataBoundLiteralControl(1, 1)
        ctrl.TemplateControl = Me
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control331
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 92238, 19, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs when the row's cell data-binds. Me.Eval reads "LinkID" from the grid item currently
    ''' being bound. Convert.ToString uses the current culture, so number formatting follows the
    ''' request's culture.
    ''' </summary>
    Public Sub __DataBind__control331(sender As Object, e As EventArgs)
        Dim ctrl As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As GridItem = CType(ctrl.BindingContainer, GridItem)
        ctrl.SetDataBoundString(0, Convert.ToString(Me.Eval("LinkID"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Template build method for the LinkID column. The grid passes each row's cell container, and
    ''' a fresh literal is attached to it, so no two rows share a control.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control330(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control331()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
    End Sub

    ''' <summary>
    ''' Receives the LinkID column's ItemStyle and leaves it as is. The width and alignment set on
    ''' the column are what apply.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control332(__ctrl As TableItemStyle)
    End Sub

    ''' <summary>
    ''' Defines the LinkID column. DataType Integer makes the column's sorting and filtering treat
    ''' LinkID as numeric rather than text. The column is hidden, yet the value stays reachable
    ''' through the table view's data keys.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control329() As GridTemplateColumn
        Dim column As New GridTemplateColumn()
        ' The template builder calls the build method once per data row. That is how each row gets
        ' its own data-bound literal.
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control330), Nothing)
        column.DataField = "LinkID"
        column.UniqueName = "LinkID"
        column.SortExpression = "LinkID"
        column.HeaderText = "LinkID"
        column.DataType = GetType(Integer)
        column.HeaderStyle.Width = New Unit(90.0R, UnitType.Pixel)
        column.ItemStyle.Width = New Unit(90.0R, UnitType.Pixel)
        column.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
        column.ItemStyle.HorizontalAlign = HorizontalAlign.Center
        column.Visible = False
        __BuildControl__control332(column.ItemStyle)
        Return column
    End Function

    ''' <summary>
    ''' Builds the URL cell markup as an anchor whose href calls the client function MM_openBrWindow
    ''' with the row's URL. Layout is static[0] + bound[0] + static[1] + bound[1] + static[2]: the
    ''' URL is placed inside the quoted script argument, and the display text sits between the tags.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control335() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                     <a href=""javascript: MM_openBrWindow('")
        ' The onmouseover handler blanks the browser status text and returns true. The word-break
        ' style lets long URLs wrap instead of widening the column.
        ctrl.SetStaticString(1, "');"" class=""GridHyperlink"" onmouseover=""status=''; return true;"" style=""word-break:break-all;"">" & vbCrLf & "                                                                        ")
        ctrl.SetStaticString(2, "</a>" & vbCrLf & "                                                                    " & vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control335
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 92880, 534, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills both bound slots of the URL anchor from the same "URL" field.
    ''' </summary>
    Public Sub __DataBind__control335(sender As Object, e As EventArgs)
        Dim ctrl As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As GridItem = CType(ctrl.BindingContainer, GridItem)
        ' The URL is escaped in three layers because it sits inside a JavaScript string inside an
        ' HTML attribute. JavaScriptStringEncode keeps quotes from ending the script argument, and
        ' HtmlAttributeEncode keeps them from ending href. The final "%"→"%25" exists because the
        ' browser percent-decodes a javascript: URL before running it. For example, "a%20b" is
        ' written as "a%2520b" and reaches the script as "a%20b".
        ctrl.SetDataBoundString(0, HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(Convert.ToString(Me.Eval("URL"), CultureInfo.CurrentCulture)).Replace("%", "%25")))
        ' For the visible link text, an empty URL yields "&nbsp;" so the anchor still has content.
        ' Otherwise the text is the HTML-encoded URL. IIf evaluates both branches, so
        ' Me.Eval("URL") runs even when the placeholder is chosen.
        ctrl.SetDataBoundString(1, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(container.DataItem, "URL").ToString()) Is DBNull.Value Or HttpUtility.HtmlEncode(DataBinder.Eval(container.DataItem, "URL").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("URL"))), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control334(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control335()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
    End Sub

    ''' <summary>
    ''' Defines the URL column. Filtering uses a Contains match and posts back as soon as the filter
    ''' box changes, without the user opening the filter menu.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control333() As GridTemplateColumn
        Dim column As New GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control334), Nothing)
        column.UniqueName = "URL"
        column.DataField = "URL"
        column.SortExpression = "URL"
        column.HeaderText = "URL"
        column.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        column.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        column.AutoPostBackOnFilter = True
        column.CurrentFilterFunction = GridKnownFunction.Contains
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control338() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                                ")
        ctrl.SetStaticString(1, "                                      " & vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control338
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 94021, 235, False})
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty descriptions render "&amp;nbsp;" so the cell keeps its height. Any other description
    ''' is HTML-encoded, so markup stored in the data shows as text. As with IIf elsewhere, both
    ''' branches are evaluated.
    ''' </summary>
    Public Sub __DataBind__control338(sender As Object, e As EventArgs)
        Dim ctrl As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As GridItem = CType(ctrl.BindingContainer, GridItem)
        ctrl.SetDataBoundString(0, Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(container.DataItem, "Description").ToString()) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("Description").ToString())), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control337(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control338()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
    End Sub

    ''' <summary>
    ''' Defines the Description column as a string column with the same Contains filtering and
    ''' auto-postback as the URL column.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control336() As GridTemplateColumn
        Dim column As New GridTemplateColumn()
        column.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control337), Nothing)
        column.DataField = "Description"
        column.UniqueName = "Description"
        column.SortExpression = "Description"
        column.HeaderText = "Description"
        column.DataType = GetType(String)
        column.AutoPostBackOnFilter = True
        column.CurrentFilterFunction = GridKnownFunction.Contains
        Return column
    End Function

    ''' <summary>
    ''' Column order in the collection is display order: the column built by
    ''' __BuildControl__control319 first, then LinkID, URL and Description. Reordering these Add
    ''' calls reorders the grid.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control318(__ctrl As GridColumnCollection)
        Dim column1 As GridTemplateColumn = __BuildControl__control319()
        __ctrl.Add(column1)
        Dim column2 As GridTemplateColumn = __BuildControl__control329()
        __ctrl.Add(column2)
        Dim column3 As GridTemplateColumn = __BuildControl__control333()
        __ctrl.Add(column3)
        Dim column4 As GridTemplateColumn = __BuildControl__control336()
        __ctrl.Add(column4)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control317(__ctrl As GridTableView)
        ' The DataKeyNames values are kept per row for server code. ClientDataKeyNames exposes the
        ' same two fields to client-side script, so removing either breaks row lookups on that
        ' side.
        __ctrl.DataKeyNames = New String() {"LinkID", "Description"}
        __ctrl.ClientDataKeyNames = New String() {"LinkID", "Description"}
        ' The pager shows only next and previous buttons rather than numbered pages.
        __ctrl.PagerStyle.Mode = GridPagerMode.NextPrev
        __BuildControl__control318(__ctrl.Columns)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control339(__ctrl As GridGroupingSettings)
        ' Setting CaseSensitive to False makes the grid's grouping and filtering comparisons
        ' ignore letter case.
        __ctrl.CaseSensitive = False
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control341(__ctrl As GridSelecting)
        ' Clicking a row does not select it.
        __ctrl.AllowRowSelect = False
    End Sub

    ''' <summary>
    ''' Columns can be resized by the user and auto-fitted; rows cannot be resized.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control342(__ctrl As GridResizing)
        __ctrl.AllowResizeToFit = True
        __ctrl.AllowColumnResize = True
        __ctrl.AllowRowResize = False
        ' The grid's total width does not follow a column resize, and cell content is not clipped.
        ' With real-time resize off, the new width is applied when the drag ends rather than
        ' during it.
        __ctrl.ResizeGridOnColumnResize = False
        __ctrl.ClipCellContentOnResize = False
        __ctrl.EnableRealTimeResize = False
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control340(__ctrl As GridClientSettings)
        __ctrl.AllowColumnsReorder = True
        ' Reordering is not finished in the browser alone, so a column drag results in a request
        ' to the server. Reorder mode moves the dragged column instead of swapping it with the
        ' drop target.
        __ctrl.ReorderColumnsOnClient = False
        __ctrl.ColumnsReorderMethod = GridClientSettings.GridColumnsReorderMethod.Reorder
        __ctrl.EnableRowHoverStyle = True
        __BuildControl__control341(__ctrl.Selecting)
        __BuildControl__control342(__ctrl.Resizing)
    End Sub

    ''' <summary>
    ''' The filter menu collapses with an ease-out animation lasting 200 milliseconds.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control344(__ctrl As AnimationSettings)
        __ctrl.Type = AnimationType.OutQuint
        __ctrl.Duration = 200
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control343(__ctrl As GridFilterMenu)
        __ctrl.Skin = "Metro"
        __ctrl.EnableTheming = True
        __BuildControl__control344(__ctrl.CollapseAnimation)
    End Sub

    ''' <summary>
    ''' Creates the links grid and wires its sub-builders. The table view, columns, grouping, client
    ''' settings and filter menu are each configured by the helper methods above.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlRadGrid2() As RadGrid
        Dim grid As New RadGrid()
        ' The page field is assigned before any configuration, so page code and the built tree
        ' refer to the same instance.
        RadGrid2 = grid
        ' The theme skin is applied first, so the explicit property assignments that follow
        ' override any theme values.
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "RadGrid2"
        grid.AllowPaging = True
        grid.AllowSorting = True
        grid.Skin = "Metro"
        grid.AutoGenerateColumns = False
        ' Goes through IAttributeAccessor, so it sets an attribute rather than a grid property.
        ' Column resizing itself is enabled in the client resizing settings.
        CType(grid, IAttributeAccessor).SetAttribute("AllowColumnResize", "True")
        grid.PageSize = 10
        grid.ShowStatusBar = True
        ' With LINQ expressions off, the grid composes its filter expression in its non-LINQ
        ' syntax.
        grid.EnableLinqExpressions = False
        __BuildControl__control317(grid.MasterTableView)
        __BuildControl__control339(grid.GroupingSettings)
        __BuildControl__control340(grid.ClientSettings)
        __BuildControl__control343(grid.FilterMenu)
        Me.__PageInspector_SetTraceData(New Object() {grid, Nothing, 88912, 6810, False})
        Return grid
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control345() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "                                                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 95722, 50, True})
        Return ctrl
    End Function

    ''' <summary>
    ''' Wraps the grid in an AJAX panel, so paging, sorting and filtering postbacks from the grid
    ''' refresh only this panel. The order of AddParsedSubObject calls is render order: leading
    ''' whitespace, grid, trailing whitespace.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlExternalLinksPanel() As RadAjaxPanel
        Dim panel As New RadAjaxPanel()
        ' The field is set before the children are added, so it is available once the panel is
        ' returned.
        ExternalLinksPanel = panel
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "ExternalLinksPanel"
        Dim leadingLiteral As LiteralControl = __BuildControl__control316()
        Dim grid As RadGrid
        Dim trailingLiteral As LiteralControl
        Dim parser As IParserAccessor = CType(panel, IParserAccessor)
        parser.AddParsedSubObject(leadingLiteral)
        grid = __BuildControlRadGrid2()
        parser.AddParsedSubObject(grid)
        trailingLiteral = __BuildControl__control345()
        parser.AddParsedSubObject(trailingLiteral)
        Me.__PageInspector_SetTraceData(New Object() {panel, Nothing, 88797, 6998, False})
        Return panel
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control346() As LiteralControl
        ' Opens a div with top and bottom margins for the link action controls that follow the
        ' grid.
        Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "                                                 <div style=""margin-top: 8px; margin-bottom: 10px;"">" & vbCrLf & "                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 95795, 158, True})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control347() As LiteralControl
        Dim ctrl As New LiteralControl("Add Link")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 96098, 8, True})
        Return ctrl
    End Function

    ''' <summary>
    ''' The "Add Link" button never posts back, because its client click calls AddNewExternalLink
    ''' and then returns false. With CausesValidation off, page validators are also not run by a
    ''' click.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlAddLinkButton() As LinkButton
        Dim button As New LinkButton()
        AddLinkButton = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "AddLinkButton"
        button.CssClass = "stLink"
        button.CausesValidation = False
        button.OnClientClick = "AddNewExternalLink(); return false;"
        Dim literal As LiteralControl = __BuildControl__control347()
        Dim parser As IParserAccessor = CType(button, IParserAccessor)
        parser.AddParsedSubObject(literal)
        Me.__PageInspector_SetTraceData(New Object() {button, Nothing, 95953, 170, False})
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control348() As LiteralControl
        ' A non-breaking pipe separator between the add-link button and the layout actions box.
        Dim ctrl As New LiteralControl("&nbsp;|&nbsp;" & vbCrLf & "                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 96123, 67, True})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control349() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "                                                        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 96252, 58, True})
        Return ctrl
    End Function

    ''' <summary>
    ''' The first item has italic text and no Value, unlike the action items below it.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control351() As RadComboBoxItem
        Dim item As New RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Grid Layout Actions..."
        item.Font.Italic = True
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 96611, 76, False})
        Return item
    End Function

    ''' <summary>
    ''' The action items carry short values: "Save" for saving the layout and numeric strings for
    ''' page sizes. The all-records entry uses "0" rather than a row count.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control352() As RadComboBoxItem
        Dim item As New RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Save Grid Layout"
        item.Value = "Save"
        item.ImageUrl = "/images/black-save-16.png"
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 96753, 101, False})
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control353() As RadComboBoxItem
        Dim item As New RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Reset to 10 Records"
        item.Value = "10"
        item.ImageUrl = "/images/black-bars-10-16.png"
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 96920, 105, False})
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control354() As RadComboBoxItem
        Dim item As New RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Reset to 20 Records"
        item.Value = "20"
        item.ImageUrl = "/images/black-bars-20-16.png"
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 97091, 105, False})
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control355() As RadComboBoxItem
        Dim item As New RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Reset to 30 Records"
        item.Value = "30"
        item.ImageUrl = "/images/black-bars-30-16.png"
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 97262, 105, False})
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control356() As RadComboBoxItem
        Dim item As New RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Reset to 40 Records"
        item.Value = "40"
        item.ImageUrl = "/images/black-bars-40-16.png"
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 97433, 105, False})
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control357() As RadComboBoxItem
        Dim item As New RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Reset to 50 Records"
        item.Value = "50"
        item.ImageUrl = "/images/black-bars-50-16.png"
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 97604, 105, False})
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control358() As RadComboBoxItem
        Dim item As New RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Reset to All Records"
        item.Value = "0"
        item.ImageUrl = "/images/black-bars-all-16.png"
        Me.__PageInspector_SetTraceData(New Object() {item, Nothing, 97775, 106, False})
        Return item
    End Function

    ''' <summary>
    ''' Items are added in display order, prompt first, so the prompt sits at index 0 and the
    ''' actions follow.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control350(__ctrl As RadComboBoxItemCollection)
        Dim item1 As RadComboBoxItem = __BuildControl__control351()
        __ctrl.Add(item1)
        Dim item2 As RadComboBoxItem = __BuildControl__control352()
        __ctrl.Add(item2)
        Dim item3 As RadComboBoxItem = __BuildControl__control353()
        __ctrl.Add(item3)
        Dim item4 As RadComboBoxItem = __BuildControl__control354()
        __ctrl.Add(item4)
        Dim item5 As RadComboBoxItem = __BuildControl__control355()
        __ctrl.Add(item5)
        Dim item6 As RadComboBoxItem = __BuildControl__control356()
        __ctrl.Add(item6)
        Dim item7 As RadComboBoxItem = __BuildControl__control357()
        __ctrl.Add(item7)
        Dim item8 As RadComboBoxItem = __BuildControl__control358()
        __ctrl.Add(item8)
    End Sub

    ''' <summary>
    ''' Builds the layout actions box. Choosing an item first runs the client function
    ''' GridActionsIndexChanging, which can cancel the change. If the change is not cancelled,
    ''' AutoPostBack sends the selection to the server.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlGridActionsComboBox2() As RadComboBox
        Dim comboBox As New RadComboBox()
        GridActionsComboBox2 = comboBox
        comboBox.ApplyStyleSheetSkin(Me)
        comboBox.ID = "GridActionsComboBox2"
        comboBox.Skin = "Metro"
        ' Fixed at 160 pixels.
        comboBox.Width = New Unit(160.0R, UnitType.Pixel)
        comboBox.OnClientSelectedIndexChanging = "GridActionsIndexChanging"
        comboBox.AutoPostBack = True
        __BuildControl__control350(comboBox.Items)
        Me.__PageInspector_SetTraceData(New Object() {comboBox, Nothing, 96310, 1721, False})
        Return comboBox
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control359() As LiteralControl
        Dim ctrl As New LiteralControl(vbCrLf & "                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 98031, 54, True})
        Return ctrl
    End Function

End Class
End Namespace
