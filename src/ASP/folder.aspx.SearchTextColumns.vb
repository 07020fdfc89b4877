Imports System.Web.UI

Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    '''<summary>
    '''__BuildControl__control135 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control135() As Global.Telerik.Web.UI.GridTemplateColumn

        ' Builds grid template columns for a list of records whose fields include UserName,
        ' Description, AccountType, URL and PasswordID, along with the child controls that fill
        ' each cell. Each column builder sets the column's data field, sort, filter and header,
        ' then gives CompiledBindableTemplateBuilder a build method. When the grid creates a row,
        ' that method adds child controls to the cell in order. Each child's DataBinding handler
        ' then reads the row through BindingContainer cast to a Telerik GridItem and fills in
        ' text, image URLs, tooltips or visibility. Child order matters: one render delegate
        ' addresses children by index, and the URL cells put markup and bound values in a fixed
        ' sequence. Every column here except Description is set hidden.
        Dim __ctrl As Global.Telerik.Web.UI.GridTemplateColumn

        __ctrl = New Global.Telerik.Web.UI.GridTemplateColumn()

        ' The template's cells are built by __BuildControl__control136. Passing Nothing as the
        ' second argument gives the template no method for extracting values, so this column is
        ' display-only and adds nothing to two-way binding on edit or insert.
        __ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control136), Nothing)
        ' Grid code finds this column by its UniqueName, for example to switch it visible later.
        ' DataField and SortExpression tie sorting and filtering to the same "UserName" field.
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).UniqueName = "UserName"
        __ctrl.DataField = "UserName"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).SortExpression = "UserName"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).HeaderText = "User Name"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).HeaderStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).ItemStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        ' With AutoPostBackOnFilter, editing the column's filter box and leaving it posts back at
        ' once and applies the Contains test. For example, "adm" matches both "admin" and
        ' "sysadm".
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).AutoPostBackOnFilter = True
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).CurrentFilterFunction = Global.Telerik.Web.UI.GridKnownFunction.Contains
        ' The column starts hidden and is output only if other code sets Visible to True before
        ' the grid renders.
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).Visible = False
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control146() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ' The two counts are 2 static strings and 1 data-bound string. They render as static 0,
        ' bound 0, static 1, so the description text sits between two runs of line break and
        ' indentation.
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        ' Both static strings hold only a line break and spaces. They shape the HTML source but,
        ' as plain whitespace in a cell, do not change what the browser displays.
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        ")
        __ctrl.SetStaticString(1, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    ")

        ' The bound slot is only filled when the grid binds the row and raises DataBinding. Until
        ' then the control carries just its static whitespace.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control146
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 51250, 338, False)
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBind__control146 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control146(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        ' The sender is always the literal from __BuildControl__control146, because that is the
        ' only place this handler is attached, so the cast holds.
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)

        Dim Container As Telerik.Web.UI.GridItem
        ' BindingContainer is the grid row that owns this template instance, and its DataItem is
        ' that row's record. If the template were ever created outside a Telerik grid item, this
        ' cast would throw InvalidCastException.
        Container = CType(__ctrl.BindingContainer, Telerik.Web.UI.GridItem)
        ' An empty description yields "&nbsp;", so the cell still has content and keeps its height
        ' and borders. Otherwise the page's Eval reads the same row's Description and HTML-encodes
        ' it. For example, "A & B" is written as "A &amp; B", while "" is written as "&nbsp;".
        __ctrl.SetDataBoundString(0, Convert.ToString(Global.Microsoft.VisualBasic.Interaction.IIf(Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "Description").ToString) Is System.DBNull.Value Or Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "Description").ToString) = "", "&nbsp;", Global.System.Web.HttpUtility.HtmlEncode(Eval("Description"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control145(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor
        ' Children are added through IParserAccessor so they join the cell's Controls collection
        ' the same way children declared in markup do.
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl

        ' This template holds a single child, so the cell's output is exactly that one bound
        ' literal.
        __ctrl1 = Me.__BuildControl__control146

        __parser.AddParsedSubObject(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control147(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)


    End Sub

    '''<summary>
    '''__BuildControl__control144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control144() As Global.Telerik.Web.UI.GridTemplateColumn

        Dim __ctrl As Global.Telerik.Web.UI.GridTemplateColumn

        __ctrl = New Global.Telerik.Web.UI.GridTemplateColumn()

        ' Each Description cell is built by __BuildControl__control145, which places one bound
        ' literal in it. As with the other columns, no extraction method is given.
        __ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control145), Nothing)
        __ctrl.DataField = "Description"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).UniqueName = "Description"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).SortExpression = "Description"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).HeaderText = "Description"
        ' Setting DataType to String makes the grid treat the filter value as text, which matches
        ' the Contains function set just below.
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).DataType = GetType(System.String)
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).AutoPostBackOnFilter = True
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).CurrentFilterFunction = Global.Telerik.Web.UI.GridKnownFunction.Contains
        ' The column's ItemStyle goes through __BuildControl__control147, whose body makes no
        ' change. Description cells therefore keep the grid's default item alignment, unlike the
        ' columns here that set Left or Center.
        Me.__BuildControl__control147(CType(__ctrl, Global.Telerik.Web.UI.GridColumn).ItemStyle)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control150() As Global.System.Web.UI.WebControls.Image

        Dim __ctrl As Global.System.Web.UI.WebControls.Image

        __ctrl = New Global.System.Web.UI.WebControls.Image()
        __ctrl.TemplateControl = Me
        ' The page's stylesheet-theme skin for Image is applied first. The ID, border, attribute
        ' and binding set after it then override anything the skin supplies.
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        ' Every row's cell gets an image with this same ID. Code looking for it must search inside
        ' a specific row, for example with FindControl on that grid item.
        __ctrl.ID = "AccountTypeImage"
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' The style goes in as a raw attribute through IAttributeAccessor, so it is written out as
        ' given and aligns the icon with the top of the adjacent text.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "vertical-align: text-top;")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control150
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 52402, 546, False)
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control150 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control150(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = CType(sender, System.Web.UI.WebControls.Image)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(__ctrl.BindingContainer, Telerik.Web.UI.GridItem)
        ' An empty ImageFileName points the image at the spacer, so the cell still holds an image
        ' of no visible content. Otherwise the encoded file name is appended to the lookup folder.
        ' For example, "key.png" becomes "~/images/LookupImages/key.png", and "" becomes
        ' "~/images/spacer.gif".
        __ctrl.ImageUrl = Convert.ToString(Global.Microsoft.VisualBasic.Interaction.IIf(Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "ImageFileName").ToString) = "", "~/images/spacer.gif", "~/images/LookupImages/" + Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "ImageFileName").ToString)), System.Globalization.CultureInfo.CurrentCulture)

        ' The tooltip is the row's account type, so hovering the icon shows the type name even
        ' when __Render__control149 leaves out the text label.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", Convert.ToString(Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "AccountType").ToString), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control151() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ' Only static slot 1 is set below, so slot 0 renders nothing. The output is the bound
        ' account-type text first, then a space, a line break and indentation.
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(1, " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control151
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 53147, 264, False)
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBind__control151 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control151(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(__ctrl.BindingContainer, Telerik.Web.UI.GridItem)
        ' This follows the same rule as the description cell. An empty AccountType gives "&nbsp;",
        ' and any other value is HTML-encoded before it is written.
        __ctrl.SetDataBoundString(0, Convert.ToString(Global.Microsoft.VisualBasic.Interaction.IIf(Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "AccountType").ToString) Is System.DBNull.Value Or Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "AccountType").ToString) = "", "&nbsp;", Global.System.Web.HttpUtility.HtmlEncode(Eval("AccountType"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control149(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)

        Dim __ctrl1 As System.Web.UI.WebControls.Image

        ' The order of adding is what the render delegate depends on. The image becomes
        ' Controls(0) and the account-type literal Controls(1), and __Render__control149 uses
        ' exactly those indexes.
        __ctrl1 = Me.__BuildControl__control150

        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As System.Web.UI.DataBoundLiteralControl

        __ctrl2 = Me.__BuildControl__control151

        __parser.AddParsedSubObject(__ctrl2)
        ' With a render delegate installed, the container writes only what __Render__control149
        ' writes, instead of rendering its children in order. This lets the label be skipped for a
        ' row while it is still created and data-bound.
        __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control149))

    End Sub

    '''<summary>
    '''__Render__control149 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Sub __Render__control149(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        Me.__PageInspector_BeginRenderTracing(__w, "/Passwordstate8/passwords/shared/folder.aspx", 52328, 74, True)
        __w.Write("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        ")
        Me.__PageInspector_EndRenderTracing(__w)
        ' Controls(0) is the account-type image, and it is written for every row whatever the
        ' session holds.
        parameterContainer.Controls(0).RenderControl(__w)
        Me.__PageInspector_BeginRenderTracing(__w, "/Passwordstate8/passwords/shared/folder.aspx", 52948, 74, True)
        __w.Write("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        ")
        Me.__PageInspector_EndRenderTracing(__w)
        Me.__PageInspector_BeginRenderTracing(__w, "/Passwordstate8/passwords/shared/folder.aspx", 53022, 47, False)
        ' This compares the session value late-bound against True. If the key is absent the value
        ' is Nothing, which compares as False, so the label appears only when the session stores a
        ' value that converts to True. The label literal was data-bound either way; only its
        ' output is skipped here.
        If Session("ShowAccountTypeLabel") = True Then
            Me.__PageInspector_EndRenderTracing(__w)
            ' Controls(1) is the bound account-type text, written right after the image and its
            ' whitespace.
            parameterContainer.Controls(1).RenderControl(__w)
            Me.__PageInspector_BeginRenderTracing(__w, "/Passwordstate8/passwords/shared/folder.aspx", 53486, 12, False)
        End If
        Me.__PageInspector_EndRenderTracing(__w)
    End Sub

    '''<summary>
    '''__BuildControl__control148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control148() As Global.Telerik.Web.UI.GridTemplateColumn

        Dim __ctrl As Global.Telerik.Web.UI.GridTemplateColumn

        __ctrl = New Global.Telerik.Web.UI.GridTemplateColumn()

        ' The cells come from __BuildControl__control149, which installs the custom render
        ' delegate that decides whether the label shows.
        __ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control149), Nothing)
        __ctrl.DataField = "AccountType"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).UniqueName = "AccountType"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).SortExpression = "AccountType"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).HeaderText = "Account Type"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).DataType = GetType(System.String)
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).AutoPostBackOnFilter = True
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).CurrentFilterFunction = Global.Telerik.Web.UI.GridKnownFunction.Contains
        ' AllowFiltering is declared on GridEditableColumn, so the cast is needed to reach it.
        ' Setting it False removes this column's filter box, which leaves the AutoPostBackOnFilter
        ' and Contains settings above with no filter to act on unless filtering is turned back on.
        CType(__ctrl, Global.Telerik.Web.UI.GridEditableColumn).AllowFiltering = False
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).HeaderStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).ItemStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        ' The column starts hidden, like the UserName and URL columns.
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).Visible = False
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control154() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl

        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(4, 3)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        <a href=" & Global.Microsoft.VisualBasic.ChrW(34) & "javascript: MM_openBrWindow('")
        __ctrl.SetStaticString(1, "', '")
        __ctrl.SetStaticString(2, "');"" onmouseover=""status=''; return true;"" style=""display: ")
        __ctrl.SetStaticString(3, ";"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control154
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 54084, 327, False)
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBind__control154 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control154(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(__ctrl.BindingContainer, Telerik.Web.UI.GridItem)
        __ctrl.SetDataBoundString(0, Convert.ToString(Global.System.Web.HttpUtility.HtmlAttributeEncode(Global.System.Web.HttpUtility.JavaScriptStringEncode(Convert.ToString(Eval("URL"))).Replace("%", "%25")), System.Globalization.CultureInfo.CurrentCulture))
        ' PasswordID becomes the second script argument, converted to text with the current
        ' culture.
        __ctrl.SetDataBoundString(1, Convert.ToString(Eval("PasswordID"), System.Globalization.CultureInfo.CurrentCulture))
        ' HTML encoding never turns a non-empty string into an empty one, so this only tests
        ' whether URL is empty. An empty URL gives "none", hiding the link, and any other value
        ' gives "block".
        __ctrl.SetDataBoundString(2, Convert.ToString(Global.Microsoft.VisualBasic.Interaction.IIf(Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "URL").ToString) = "", "none", "block"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control155() As Global.System.Web.UI.WebControls.Image

        Dim __ctrl As Global.System.Web.UI.WebControls.Image

        __ctrl = New Global.System.Web.UI.WebControls.Image()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "LaunchURLImage"
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' The icon file is the same for every row; only its tooltip depends on the row.
        __ctrl.ImageUrl = "~/images/black-internet-16.png"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "vertical-align: text-top;")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control155
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 54492, 243, False)
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control155 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control155(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = CType(sender, System.Web.UI.WebControls.Image)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(__ctrl.BindingContainer, Telerik.Web.UI.GridItem)

        ' The tooltip is the row's URL, HTML-encoded, so hovering the icon shows the address the
        ' link passes to the script.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", Convert.ToString(Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "URL").ToString), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control156 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control156() As Global.System.Web.UI.LiteralControl

        Dim __ctrl As Global.System.Web.UI.LiteralControl

        ' This literal closes the anchor opened in static slot 0 of __BuildControl__control154.
        ' The icon added between the two therefore becomes the clickable content of the link.
        __ctrl = New Global.System.Web.UI.LiteralControl(("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        </a>") _
                        & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        ")
        __ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 54735, 152, True)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control157 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control157() As Global.System.Web.UI.WebControls.Image

        Dim __ctrl As Global.System.Web.UI.WebControls.Image

        __ctrl = New Global.System.Web.UI.WebControls.Image()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "URLFiller"
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ImageUrl = "~/images/spacer.gif"
        ' The title starts empty, and the DataBinding handler changes only Visible, so the filler
        ' never shows a tooltip.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control157
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 54887, 234, False)
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBinding__control157 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control157(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = CType(sender, System.Web.UI.WebControls.Image)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(__ctrl.BindingContainer, Telerik.Web.UI.GridItem)
        ' IIf returns the string "True" or "False", which CType turns into a Boolean. An empty URL
        ' shows the spacer, and any URL hides it. A hidden control is left out of the output
        ' entirely. Paired with the display rule in __DataBind__control154, each row shows either
        ' the link icon or the filler, never both.
        __ctrl.Visible = CType(Global.Microsoft.VisualBasic.Interaction.IIf(Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "URL").ToString) = "", "True", "False"), Boolean)
    End Sub

    '''<summary>
    '''__BuildControl__control158 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control158() As Global.System.Web.UI.LiteralControl

        Dim __ctrl As Global.System.Web.UI.LiteralControl

        ' This is the trailing whitespace after the filler, which ends the cell's markup.
        __ctrl = New Global.System.Web.UI.LiteralControl((""  _
                        & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    "))
        __ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 55121, 70, True)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control153(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl

        ' This container has no render delegate, so children render in the order added: opening
        ' anchor, icon, closing anchor, filler, trailing whitespace. Adding the icon after
        ' __BuildControl__control156 would put it outside the link.
        __ctrl1 = Me.__BuildControl__control154

        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As System.Web.UI.WebControls.Image

        __ctrl2 = Me.__BuildControl__control155

        __parser.AddParsedSubObject(__ctrl2)

        Dim __ctrl3 As System.Web.UI.LiteralControl

        __ctrl3 = Me.__BuildControl__control156

        __parser.AddParsedSubObject(__ctrl3)

        Dim __ctrl4 As System.Web.UI.WebControls.Image

        __ctrl4 = Me.__BuildControl__control157

        __parser.AddParsedSubObject(__ctrl4)

        Dim __ctrl5 As System.Web.UI.LiteralControl

        __ctrl5 = Me.__BuildControl__control158

        __parser.AddParsedSubObject(__ctrl5)

    End Sub

    '''<summary>
    '''__BuildControl__control152 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control152() As Global.Telerik.Web.UI.GridTemplateColumn

        Dim __ctrl As Global.Telerik.Web.UI.GridTemplateColumn

        __ctrl = New Global.Telerik.Web.UI.GridTemplateColumn()

        __ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control153), Nothing)
        ' This column and URLColumn2 both bind DataField "URL" and share a header text. Code
        ' choosing between the icon form here and the text form there can tell them apart only by
        ' UniqueName.
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).UniqueName = "URLColumn"
        __ctrl.DataField = "URL"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).SortExpression = "URL"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).HeaderText = "URL"
        ' The cell holds only an icon or a spacer, so the header and items are centred rather than
        ' left-aligned like the text columns.
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).HeaderStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).ItemStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).AutoPostBackOnFilter = True
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).CurrentFilterFunction = Global.Telerik.Web.UI.GridKnownFunction.Contains
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).Visible = False
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control161 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control161() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ' This uses the same 4-static, 3-bound interleave as __BuildControl__control154. Here,
        ' though, the third bound value is the link text placed between ">" and "</a>", so the
        ' whole anchor lives in this one literal.
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(4, 3)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        <a href=" & Global.Microsoft.VisualBasic.ChrW(34) & "javascript: MM_openBrWindow('")
        __ctrl.SetStaticString(1, "', '")
        ' No display style is written here, so the anchor is always output. For a row without a
        ' URL, its visible text is "&nbsp;".
        __ctrl.SetStaticString(2, "');"" class=""GridHyperlink"" onmouseover=""status=''; return true;"">" _
                & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            ")
        __ctrl.SetStaticString(3, "</a>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    ")

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control161
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 55704, 538, False)
        Return __ctrl
    End Function

    '''<summary>
    '''__DataBind__control161 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control161(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)

        Dim Container As Telerik.Web.UI.GridItem
        Container = CType(__ctrl.BindingContainer, Telerik.Web.UI.GridItem)
        ' The URL goes through the same encoding chain as slot 0 in __DataBind__control154:
        ' script-string encoding, then "%" doubled, then attribute encoding.
        __ctrl.SetDataBoundString(0, Convert.ToString(Global.System.Web.HttpUtility.HtmlAttributeEncode(Global.System.Web.HttpUtility.JavaScriptStringEncode(Convert.ToString(Eval("URL"))).Replace("%", "%25")), System.Globalization.CultureInfo.CurrentCulture))
        __ctrl.SetDataBoundString(1, Convert.ToString(Eval("PasswordID"), System.Globalization.CultureInfo.CurrentCulture))
        __ctrl.SetDataBoundString(2, Convert.ToString(Global.Microsoft.VisualBasic.Interaction.IIf(Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "URL").ToString) Is System.DBNull.Value Or Global.System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "URL").ToString) = "", "&nbsp;", Global.System.Web.HttpUtility.HtmlEncode(Eval("URL"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control160 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control160(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl, System.Web.UI.IParserAccessor)

        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl

        ' Each URLColumn2 cell holds just this one literal, so the cell is the anchor plus
        ' surrounding whitespace.
        __ctrl1 = Me.__BuildControl__control161

        __parser.AddParsedSubObject(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control159 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control159() As Global.Telerik.Web.UI.GridTemplateColumn

        Dim __ctrl As Global.Telerik.Web.UI.GridTemplateColumn

        __ctrl = New Global.Telerik.Web.UI.GridTemplateColumn()

        ' This is the text form of the URL column. It is left-aligned, filters with Contains, and
        ' starts hidden.
        __ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control160), Nothing)
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).UniqueName = "URLColumn2"
        __ctrl.DataField = "URL"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).SortExpression = "URL"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).HeaderText = "URL"
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).HeaderStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).ItemStyle.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).AutoPostBackOnFilter = True
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).CurrentFilterFunction = Global.Telerik.Web.UI.GridKnownFunction.Contains
        CType(__ctrl, Global.Telerik.Web.UI.GridColumn).Visible = False
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control164 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control164() As Global.System.Web.UI.LiteralControl

        Dim __ctrl As Global.System.Web.UI.LiteralControl

        ' This literal holds only a line break and indentation, with the page set as its
        ' TemplateControl.
        __ctrl = New Global.System.Web.UI.LiteralControl(("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        "))
        __ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 56732, 74, True)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control166 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control166() As Global.System.Web.UI.LiteralControl

        Dim __ctrl As Global.System.Web.UI.LiteralControl

        ' This literal carries only the opening tag of a div spanning the full width of its
        ' container, followed by indentation.
        __ctrl = New Global.System.Web.UI.LiteralControl(("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            <div style=""width: 100%;"">") _
                        & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                ")
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 56873, 186, True)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control168 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control168() As Global.System.Web.UI.LiteralControl

        Dim __ctrl As Global.System.Web.UI.LiteralControl

        ' This literal holds only a line break and a deeper run of indentation.
        __ctrl = New Global.System.Web.UI.LiteralControl(("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 57211, 86, True)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control170 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control170() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ' This control has one static slot and one bound slot. No static string is set and no
        ' TemplateControl is assigned here, so its output is only the value that
        ' __DataBind__control170 binds into slot 0.
        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(1, 1)


        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control170
        Me.__PageInspector_SetTraceData(__ctrl, Nothing, 57974, 35, False)
        Return __ctrl
    End Function

End Class
End Namespace
