' Stand-in for Telerik UI for ASP.NET AJAX (Telerik.Web.UI): RadGrid, its table view, columns and items.
' Written from the page's own calls; renders a plain HTML table and posts back with ASP.NET's __doPostBack.
'
' - Binding: NeedDataSource, then DataSource (a DataTable, or any IEnumerable) filtered by
'   MasterTableView.FilterExpression (DataView.RowFilter), sorted by SortExpressions, paged by
'   AllowPaging/PageSize/CurrentPageIndex. One GridDataItem per row, ID "r<index>" (the grid is a naming container,
'   so a control in a row has a UniqueID such as "SearchPasswordsGrid$r0$SearchPasswordsRadMenu"). Each item is
'   data-bound, then ItemDataBound is raised. A command (CommandName/CommandArgument) from a control in a row
'   bubbles up as ItemCommand.
' - NeedDataSource is raised in PreRender of the first request (or when nothing bound the grid yet), by Rebind()
'   and by the pager. The rows keep their controls' view state: on a postback the grid recreates the rows it
'   rendered while its own view state loads, without NeedDataSource or data binding, so an event from a row
'   reaches that row's controls and values, whatever the data holds now.
' - Pager links post back as __doPostBack('<grid UniqueID>', 'Page$<zero-based page>').
' - Paging, the pager mode, sort and filter expressions and column visibility are kept in ViewState.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    Public Enum GridPagerMode
        NextPrev
        NextPrevAndNumeric
        NumericPages
        Advanced
        NextPrevNumericAndAdvanced
    End Enum

    ''' <summary>
    ''' Only Contains is defined here, while Telerik's GridKnownFunction also has NoFilter, EqualTo
    ''' and the other functions that FilterFunctions names.
    ''' </summary>
    Public Enum GridKnownFunction
        Contains
    End Enum

    ''' <summary>
    ''' Only Ascending is defined, and Bind sorts every expression ascending whatever its SortOrder
    ''' holds, while Telerik's GridSortOrder also has None and Descending, and its grid honours
    ''' Descending.
    ''' </summary>
    Public Enum GridSortOrder
        Ascending
    End Enum

    Public Enum GridItemType
        NestedView
    End Enum

    Public Delegate Sub GridNeedDataSourceEventHandler(sender As Object, e As GridNeedDataSourceEventArgs)
    Public Delegate Sub GridItemEventHandler(sender As Object, e As GridItemEventArgs)
    Public Delegate Sub GridCommandEventHandler(sender As Object, e As GridCommandEventArgs)

    Public Class GridNeedDataSourceEventArgs
        Inherits EventArgs
    End Class

    Public Class GridItemEventArgs
        Inherits EventArgs
        Friend Sub New(item As GridItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As GridItem
    End Class

    Public Class GridCommandEventArgs
        Inherits EventArgs
        Friend Sub New(commandName As String, commandArgument As Object)
            Me.CommandName = commandName
            Me.CommandArgument = commandArgument
        End Sub
        Public ReadOnly Property CommandName As String
        Public ReadOnly Property CommandArgument As Object
    End Class

    Public Class RadGrid
        Inherits WebControl
        Implements INamingContainer, IPostBackEventHandler

        Private Shared ReadOnly FilterFunctions As String() = {"NoFilter", "Contains", "DoesNotContain", "StartsWith", "EndsWith",
            "EqualTo", "NotEqualTo", "GreaterThan", "LessThan", "GreaterThanOrEqualTo", "LessThanOrEqualTo", "Between",
            "NotBetween", "IsEmpty", "NotIsEmpty", "IsNull", "NotIsNull", "Custom"}
        Private _bound As Boolean
        Private _rowCount As Integer
        Private _pageCount As Integer

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
            For Each name In FilterFunctions
                FilterMenu.Items.Add(New RadMenuItem With {.Text = name})
            Next
        End Sub

        Public ReadOnly Property MasterTableView As New GridTableView
        Public ReadOnly Property FilterMenu As New GridFilterMenu
        Public ReadOnly Property HeaderStyle As New TableItemStyle
        Public ReadOnly Property GroupingSettings As New GridGroupingSettings
        ''' <summary>
        ''' ClientSettings and GroupingSettings, like AllowSorting and EnableLinqExpressions, are
        ''' only stored here: nothing in the stub reads them, so no client-side selecting, resizing
        ''' or column reordering happens, unlike Telerik's grid.
        ''' </summary>
        Public ReadOnly Property ClientSettings As New GridClientSettings
        Public Property DataSource As Object
        Public Property PageSize As Integer = 10
        Public Property CurrentPageIndex As Integer
        Public Property AllowPaging As Boolean
        Public Property AllowSorting As Boolean
        Public Property AutoGenerateColumns As Boolean
        Public Property EnableLinqExpressions As Boolean
        Public Property ShowStatusBar As Boolean
        Public Property Skin As String

        Public Event NeedDataSource As GridNeedDataSourceEventHandler
        Public Event ItemDataBound As GridItemEventHandler
        Public Event ItemCommand As GridCommandEventHandler

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return MasterTableView.Columns
            End Get
        End Property

        Public ReadOnly Property PagerStyle As GridPagerStyle
            Get
                Return MasterTableView.PagerStyle
            End Get
        End Property

        Public Sub Rebind()
            Bind()
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            If Not _bound Then Bind()
            MyBase.OnPreRender(e)
        End Sub

        Private Sub Bind()
            _bound = True
            RaiseEvent NeedDataSource(Me, New GridNeedDataSourceEventArgs())

            Dim rows As New List(Of Object)
            If TypeOf DataSource Is DataTable Then
                Dim view As New DataView(DirectCast(DataSource, DataTable))
                If Not String.IsNullOrEmpty(MasterTableView.FilterExpression) Then view.RowFilter = MasterTableView.FilterExpression
                If MasterTableView.SortExpressions.List.Count > 0 Then
                    view.Sort = String.Join(", ", MasterTableView.SortExpressions.List.Select(Function(s) "[" & s.FieldName & "] ASC"))
                End If
                rows.AddRange(view.Cast(Of Object))
            ElseIf DataSource IsNot Nothing Then
                rows.AddRange(DirectCast(DataSource, IEnumerable).Cast(Of Object))
            End If

            _rowCount = rows.Count
            Dim first = 0
            Dim count = rows.Count
            If AllowPaging Then
                _pageCount = Math.Max(1, CInt(Math.Ceiling(rows.Count / PageSize)))
                CurrentPageIndex = Math.Min(Math.Max(CurrentPageIndex, 0), _pageCount - 1)
                first = CurrentPageIndex * PageSize
                count = Math.Min(PageSize, rows.Count - first)
            End If

            Controls.Clear()
            MasterTableView.DataKeyValues.List.Clear()
            For i = 0 To count - 1
                Dim item = CreateItem(i, rows(first + i))
                Dim keys As New Hashtable
                For Each key In MasterTableView.DataKeyNames
                    keys(key) = DataBinder.Eval(item.DataItem, key)
                Next
                MasterTableView.DataKeyValues.List.Add(keys)
                item.DataBind()
                RaiseEvent ItemDataBound(Me, New GridItemEventArgs(item))
            Next
            If count = 0 Then CreateNoRecords()
        End Sub

        ''' <summary>A row with a cell for each column; without a data item (a postback) the cells' controls get their values from view state.</summary>
        Private Function CreateItem(index As Integer, dataItem As Object) As GridDataItem
            Dim item As New GridDataItem(MasterTableView, index, dataItem) With {.ID = "r" & index}
            Controls.Add(item)
            For Each column In Columns.List
                Dim cell As New TableCell
                item.Cells(column.UniqueName) = cell
                item.Controls.Add(cell)
                column.InitializeCell(cell, dataItem)
            Next
            Return item
        End Function

        Private Sub CreateNoRecords()
            If MasterTableView.NoRecordsTemplate Is Nothing Then Return
            Dim noRecords As New Control With {.ID = "NoRecords", .EnableViewState = False}
            Controls.Add(noRecords)
            MasterTableView.NoRecordsTemplate.InstantiateIn(noRecords)
        End Sub

        Protected Overrides Function OnBubbleEvent(source As Object, args As EventArgs) As Boolean
            Dim command = TryCast(args, CommandEventArgs)
            If command Is Nothing Then Return False
            ' The event args carry only the command's name and argument, while Telerik's
            ' GridCommandEventArgs also gives the row's Item and the CommandSource.
            RaiseEvent ItemCommand(Me, New GridCommandEventArgs(command.CommandName, command.CommandArgument))
            Return True
        End Function

        ''' <summary>
        ''' Every postback argument is read as "Page$&lt;index&gt;", and the grid simply rebinds;
        ''' Telerik's grid also raises PageIndexChanged and an ItemCommand for a page change, which
        ''' this stub never raises.
        ''' </summary>
        Private Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            CurrentPageIndex = CInt(eventArgument.Substring(5))
            Bind()
        End Sub

        Protected Overrides Sub RenderContents(w As HtmlTextWriter)
            Dim visibleColumns = Columns.List.Where(Function(c) c.Visible).ToList()
            w.Write("<table class=""rgMasterTable"" style=""width:100%;border-collapse:collapse""><thead><tr>")
            For Each column In visibleColumns
                Dim th As New TableHeaderCell With {.Text = column.HeaderText, .CssClass = "rgHeader"}
                th.ApplyStyle(column.HeaderStyle)
                th.MergeStyle(HeaderStyle)
                th.RenderControl(w)
            Next
            w.Write("</tr></thead><tbody>")
            For Each child As Control In Controls
                If TypeOf child Is GridDataItem Then
                    child.RenderControl(w)
                Else
                    w.Write("<tr class=""rgNoRecords""><td colspan=""" & visibleColumns.Count & """>")
                    child.RenderControl(w)
                    w.Write("</td></tr>")
                End If
            Next
            w.Write("</tbody>")
            If AllowPaging Then
                w.Write("<tfoot><tr class=""rgPager""><td colspan=""" & visibleColumns.Count & """>")
                RenderPager(w)
                w.Write("</td></tr></tfoot>")
            End If
            w.Write("</table>")
        End Sub

        Private Sub RenderPager(w As HtmlTextWriter)
            Dim mode = PagerStyle.Mode
            Dim nextPrev = mode <> GridPagerMode.NumericPages
            Dim numeric = mode <> GridPagerMode.NextPrev
            Dim link = Sub(text As String, pageIndex As Integer, enabled As Boolean)
                           If enabled Then
                               w.Write("<a href=""" & HttpUtility.HtmlAttributeEncode(Page.ClientScript.GetPostBackClientHyperlink(Me, "Page$" & pageIndex)) & """>" & text & "</a> ")
                           Else
                               w.Write("<span class=""rgCurrentPage"">" & text & "</span> ")
                           End If
                       End Sub
            If nextPrev Then
                link("&laquo; First", 0, CurrentPageIndex > 0)
                link("&lsaquo; Prev", CurrentPageIndex - 1, CurrentPageIndex > 0)
            End If
            If numeric Then
                For p = 0 To _pageCount - 1
                    link((p + 1).ToString(), p, p <> CurrentPageIndex)
                Next
            End If
            If nextPrev Then
                link("Next &rsaquo;", CurrentPageIndex + 1, CurrentPageIndex < _pageCount - 1)
                link("Last &raquo;", _pageCount - 1, CurrentPageIndex < _pageCount - 1)
            End If
            If mode = GridPagerMode.Advanced OrElse mode = GridPagerMode.NextPrevNumericAndAdvanced Then
                w.Write("<span class=""rgInfoPart"">Page " & (CurrentPageIndex + 1) & " of " & _pageCount & ", " & _rowCount & " items</span>")
            End If
        End Sub

        Protected Overrides Function SaveViewState() As Object
            Return New Object() {MyBase.SaveViewState(), CurrentPageIndex, PageSize, AllowPaging, CInt(PagerStyle.Mode),
                MasterTableView.FilterExpression, String.Join("|", MasterTableView.SortExpressions.List.Select(Function(s) s.FieldName)),
                String.Concat(Columns.List.Select(Function(c) If(c.Visible, "1", "0"))),
                If(_bound, New Object() {Controls.OfType(Of GridDataItem).Count(), _rowCount, _pageCount}, Nothing)}
        End Function

        Protected Overrides Sub LoadViewState(savedState As Object)
            Dim s = DirectCast(savedState, Object())
            MyBase.LoadViewState(s(0))
            CurrentPageIndex = CInt(s(1))
            PageSize = CInt(s(2))
            AllowPaging = CBool(s(3))
            PagerStyle.Mode = CType(s(4), GridPagerMode)
            MasterTableView.FilterExpression = CStr(s(5))
            MasterTableView.SortExpressions.List.Clear()
            For Each field In CStr(s(6)).Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)
                MasterTableView.SortExpressions.AddSortExpression(New GridSortExpression With {.FieldName = field})
            Next
            Dim columnVisibility = CStr(s(7))
            For i = 0 To Math.Min(columnVisibility.Length, Columns.List.Count) - 1
                Columns.List(i).Visible = columnVisibility(i) = "1"c
            Next
            ' The rows are rebuilt here, but DataKeyValues stays empty until the next Bind, so
            ' DataKeyValues(index) throws on such a postback, while Telerik's grid restores the
            ' data key values from view state.
            Dim rendered = DirectCast(s(8), Object())
            If rendered Is Nothing Then Return
            _bound = True
            _rowCount = CInt(rendered(1))
            _pageCount = CInt(rendered(2))
            For i = 0 To CInt(rendered(0)) - 1
                CreateItem(i, Nothing)
            Next
            If CInt(rendered(0)) = 0 Then CreateNoRecords()
        End Sub
    End Class

    Public Class GridTableView
        Friend Sub New()
        End Sub

        Public ReadOnly Property SortExpressions As New GridSortExpressionCollection
        Public ReadOnly Property GroupByExpressions As New GridGroupByExpressionCollection
        Public ReadOnly Property PagerStyle As New GridPagerStyle
        Public ReadOnly Property DataKeyValues As New GridDataKeyArray
        Public ReadOnly Property Columns As New GridColumnCollection
        Public Property FilterExpression As String
        Public Property NoRecordsTemplate As ITemplate
        Public Property DataKeyNames As String()
        Public Property ClientDataKeyNames As String()

        Public Function GetColumn(columnUniqueName As String) As GridColumn
            Return Columns.FindByUniqueName(columnUniqueName)
        End Function

        ''' <summary>The only type asked for is NestedView, and this grid builds no nested views.</summary>
        Public Function GetItems(itemType As GridItemType) As GridItem()
            Return New GridItem() {}
        End Function
    End Class

    ''' <summary>DataKeyValues(itemIndex)(keyName): the bound row's value of each DataKeyNames entry.</summary>
    Public Class GridDataKeyArray
        Friend ReadOnly List As New List(Of Hashtable)
        Default Public ReadOnly Property Item(index As Integer) As Hashtable
            Get
                Return List(index)
            End Get
        End Property
    End Class

    Public Class GridPagerStyle
        Public Property Mode As GridPagerMode
    End Class

    Public Class GridSortExpression
        Public Property FieldName As String
        Public Property SortOrder As GridSortOrder
    End Class

    Public Class GridSortExpressionCollection
        Friend ReadOnly List As New List(Of GridSortExpression)
        Public Sub Clear()
            List.Clear()
        End Sub
        Public Sub AddSortExpression(expression As GridSortExpression)
            List.Add(expression)
        End Sub
    End Class

    Public Class GridGroupByExpressionCollection
        ''' <summary>The stand-in does no grouping, so there is nothing to clear.</summary>
        Public Sub Clear()
        End Sub
    End Class

    Public Class GridColumnCollection
        Friend ReadOnly List As New List(Of GridColumn)
        Public Sub Add(column As GridColumn)
            List.Add(column)
        End Sub
        Public Function FindByUniqueName(uniqueName As String) As GridColumn
            Return List.FirstOrDefault(Function(c) c.UniqueName = uniqueName)
        End Function
    End Class

    Public MustInherit Class GridColumn
        Public Property UniqueName As String
        Public Property SortExpression As String
        Public Property HeaderText As String
        Public Property DataType As Type
        Public Property AutoPostBackOnFilter As Boolean
        Public Property CurrentFilterFunction As GridKnownFunction
        Public Property Visible As Boolean = True
        Public Property AllowFiltering As Boolean = True
        Public ReadOnly Property HeaderStyle As New TableItemStyle
        Public ReadOnly Property ItemStyle As New TableItemStyle

        Friend MustOverride Sub InitializeCell(cell As TableCell, dataItem As Object)
    End Class

    Public MustInherit Class GridEditableColumn
        Inherits GridColumn
    End Class

    Public Class GridTemplateColumn
        Inherits GridEditableColumn
        Public Property ItemTemplate As ITemplate
        Public Property DataField As String

        Friend Overrides Sub InitializeCell(cell As TableCell, dataItem As Object)
            If ItemTemplate IsNot Nothing Then ItemTemplate.InstantiateIn(cell)
        End Sub
    End Class

    Public Class GridBoundColumn
        Inherits GridEditableColumn
        Public Property DataField As String
        Public Property DataFormatString As String

        ''' <summary>An empty value leaves "&amp;nbsp;" in the cell, which the page tests for.</summary>
        Friend Overrides Sub InitializeCell(cell As TableCell, dataItem As Object)
            If dataItem Is Nothing Then Return
            Dim value = DataBinder.Eval(dataItem, DataField)
            Dim text = If(value Is Nothing OrElse IsDBNull(value), "",
                          If(String.IsNullOrEmpty(DataFormatString), value.ToString(), String.Format(DataFormatString, value)))
            ' The text is always HTML-encoded here, while Telerik's GridBoundColumn encodes only
            ' when its HtmlEncode property is set, which is off by default.
            cell.Text = If(text = "", "&nbsp;", HttpUtility.HtmlEncode(text))
        End Sub
    End Class

    Public Class GridDateTimeColumn
        Inherits GridBoundColumn
        Public Property FilterControlWidth As Unit
    End Class

    ''' <summary>A row: its DataItem is what Eval and Container.DataItem read while the row binds.</summary>
    Public Class GridItem
        Inherits Control
        Implements IDataItemContainer

        Friend Sub New(owner As GridTableView, index As Integer, dataItem As Object)
            OwnerTableView = owner
            ItemIndex = index
            Me.DataItem = dataItem
        End Sub

        Public ReadOnly Property DataItem As Object Implements IDataItemContainer.DataItem
        Public ReadOnly Property ItemIndex As Integer
        Public ReadOnly Property OwnerTableView As GridTableView

        Private ReadOnly Property DataItemIndex As Integer Implements IDataItemContainer.DataItemIndex
            Get
                Return ItemIndex
            End Get
        End Property

        Private ReadOnly Property DisplayIndex As Integer Implements IDataItemContainer.DisplayIndex
            Get
                Return ItemIndex
            End Get
        End Property
    End Class

    ''' <summary>item("UniqueName") is the row's cell of that column; only cells of visible columns render.</summary>
    Public Class GridDataItem
        Inherits GridItem

        Friend ReadOnly Cells As New Dictionary(Of String, TableCell)

        Friend Sub New(owner As GridTableView, index As Integer, dataItem As Object)
            MyBase.New(owner, index, dataItem)
        End Sub

        Default Public ReadOnly Property Item(columnUniqueName As String) As TableCell
            Get
                Return Cells(columnUniqueName)
            End Get
        End Property

        Protected Overrides Sub Render(w As HtmlTextWriter)
            w.Write(If(ItemIndex Mod 2 = 0, "<tr class=""rgRow"">", "<tr class=""rgAltRow"">"))
            Dim columns = OwnerTableView.Columns.List
            For i = 0 To columns.Count - 1
                If columns(i).Visible Then
                    Dim cell = DirectCast(Controls(i), TableCell)
                    cell.MergeStyle(columns(i).ItemStyle)
                    cell.RenderControl(w)
                End If
            Next
            w.Write("</tr>")
        End Sub
    End Class

    ''' <summary>Never built: the stand-in has no nested views (see GridTableView.GetItems).</summary>
    Public Class GridNestedViewItem
        Inherits GridItem
        Private Sub New()
            MyBase.New(Nothing, -1, Nothing)
        End Sub
        Public ReadOnly Property ParentItem As GridDataItem
    End Class

    Public Class GridFilterMenu
        Inherits RadMenu
    End Class

    Public Class GridGroupingSettings
        Public Property CaseSensitive As Boolean
    End Class

    Public Class GridClientSettings
        Public Enum GridColumnsReorderMethod
            Reorder
        End Enum
        Public Property AllowColumnsReorder As Boolean
        Public Property ReorderColumnsOnClient As Boolean
        Public Property ColumnsReorderMethod As GridColumnsReorderMethod
        Public Property EnableRowHoverStyle As Boolean
        Public ReadOnly Property Selecting As New GridSelecting
        Public ReadOnly Property Resizing As New GridResizing
    End Class

    Public Class GridSelecting
        Public Property AllowRowSelect As Boolean
    End Class

    Public Class GridResizing
        Public Property AllowResizeToFit As Boolean
        Public Property AllowColumnResize As Boolean
        Public Property AllowRowResize As Boolean
        Public Property ResizeGridOnColumnResize As Boolean
        Public Property ClipCellContentOnResize As Boolean
        Public Property EnableRealTimeResize As Boolean
    End Class

End Namespace
