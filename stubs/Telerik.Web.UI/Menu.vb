' Stand-in for Telerik UI for ASP.NET AJAX (Telerik.Web.UI): RadMenu and its items.
' Written from the page's own calls; renders the item tree as nested <ul> lists, no Telerik client script.
'
' Client side (calling convention the page's functions can rely on):
' - Clicking an enabled item calls the page function named by OnClientItemClicking first, as
'       handler(sender, args)
'   sender: the menu's outer <div> element (id = the menu's ClientID);
'   args.get_item().get_text() / args.get_item().get_value(): the clicked item's Text and Value (as set on the
'   server, e.g. during the grid's ItemDataBound); args.set_cancel(true) stops the click.
'   The root item (the one holding sub-items) also goes through the handler, then toggles its sub-list.
' - Otherwise an item without sub-items posts back with
'       __doPostBack('<menu UniqueID>', '<index path>')      e.g. '0:1' = second sub-item of the first root item
'   which raises ItemClick on the server with that item.
' - Disabled items render with class "rmDisabled", their ToolTip as title and no click script; invisible items
'   are not rendered.
' - What is set on the items after the menu is built (Value, Enabled, ToolTip, Visible, ...) is kept in the menu's
'   view state, so a menu in a grid row keeps it when the row is recreated on a postback.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Drawing
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    Public Enum ExpandDirection
        Down
    End Enum

    Public Enum AnimationType
        OutQuint
    End Enum

    Public Delegate Sub RadMenuEventHandler(sender As Object, e As RadMenuEventArgs)

    Public Class RadMenuEventArgs
        Inherits EventArgs
        Friend Sub New(item As RadMenuItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As RadMenuItem
    End Class

    Public Class RadMenu
        Inherits WebControl
        Implements IPostBackEventHandler

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public ReadOnly Property Items As New RadMenuItemCollection
        Public ReadOnly Property ExpandAnimation As New AnimationSettings
        Public ReadOnly Property CollapseAnimation As New AnimationSettings
        Public ReadOnly Property DefaultGroupSettings As New MenuItemGroupSettings
        Public Property Skin As String
        Public Property OnClientItemClicking As String
        Public Property ClickToOpen As Boolean
        Public Property EnableScreenBoundaryDetection As Boolean

        Public Event ItemClick As RadMenuEventHandler

        ''' <summary>Searches the whole item tree, depth first.</summary>
        Public Function FindItemByText(text As String) As RadMenuItem
            Return Find(Items, text)
        End Function

        Private Shared Function Find(items As RadMenuItemCollection, text As String) As RadMenuItem
            For Each item In items.List
                If item.Text = text Then Return item
                Dim found = Find(item.Items, text)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        ''' <summary>Every item, depth first: the order their states are saved and loaded in.</summary>
        Private Shared Iterator Function AllItems(items As RadMenuItemCollection) As IEnumerable(Of RadMenuItem)
            For Each item In items.List
                Yield item
                For Each child In AllItems(item.Items)
                    Yield child
                Next
            Next
        End Function

        Protected Overrides Sub TrackViewState()
            MyBase.TrackViewState()
            For Each item In AllItems(Items)
                item.Track()
            Next
        End Sub

        Protected Overrides Function SaveViewState() As Object
            Return New Object() {MyBase.SaveViewState(), AllItems(Items).Select(Function(item) item.Save()).ToArray()}
        End Function

        Protected Overrides Sub LoadViewState(savedState As Object)
            Dim s = DirectCast(savedState, Object())
            MyBase.LoadViewState(s(0))
            Dim itemStates = DirectCast(s(1), Object())
            Dim i = 0
            For Each item In AllItems(Items).Take(itemStates.Length)
                item.LoadState(itemStates(i))
                i += 1
            Next
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            ClientEvent.Register(Page)
            Page.ClientScript.GetPostBackEventReference(Me, "")
        End Sub

        Private Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            Dim items = Me.Items
            Dim item As RadMenuItem = Nothing
            For Each index In eventArgument.Split(":"c)
                item = items(CInt(index))
                items = item.Items
            Next
            RaiseEvent ItemClick(Me, New RadMenuEventArgs(item))
        End Sub

        Protected Overrides Sub RenderContents(w As HtmlTextWriter)
            RenderGroup(w, Items, "", True)
        End Sub

        Private Sub RenderGroup(w As HtmlTextWriter, items As RadMenuItemCollection, path As String, root As Boolean)
            w.Write(If(root, "<ul class=""rmRootGroup"" style=""list-style:none;margin:0;padding:0"">",
                       "<ul class=""rmGroup"" style=""display:none;list-style:none;margin:0;padding:2px;position:absolute;background:#fff;border:1px solid #ccc;white-space:nowrap"">"))
            For i = 0 To items.Count - 1
                Dim item = items(i)
                If Not item.Visible Then Continue For
                Dim itemPath = path & i
                item.Attributes.AddAttributes(w)
                w.AddAttribute(HtmlTextWriterAttribute.Class, "rmItem")
                w.RenderBeginTag(HtmlTextWriterTag.Li)
                w.AddAttribute(HtmlTextWriterAttribute.Href, "#")
                If item.ToolTip <> "" Then w.AddAttribute(HtmlTextWriterAttribute.Title, item.ToolTip)
                If Not item.ForeColor.IsEmpty Then w.AddStyleAttribute(HtmlTextWriterStyle.Color, ColorTranslator.ToHtml(item.ForeColor))
                If item.Enabled Then
                    w.AddAttribute(HtmlTextWriterAttribute.Class, "rmLink")
                    Dim action = If(item.Items.Count > 0, "var g=this.parentNode.lastChild;g.style.display=g.style.display=='block'?'none':'block';",
                                    Page.ClientScript.GetPostBackEventReference(Me, itemPath) & ";")
                    w.AddAttribute(HtmlTextWriterAttribute.Onclick, "if(" & ClientEvent.Expr(OnClientItemClicking, "document.getElementById('" & ClientID & "')",
                        ClientEvent.Quote(item.Text), ClientEvent.Quote(item.Value)) & "){" & action & "}return false;")
                Else
                    w.AddAttribute(HtmlTextWriterAttribute.Class, "rmLink rmDisabled")
                    w.AddStyleAttribute("opacity", "0.5")
                    w.AddAttribute(HtmlTextWriterAttribute.Onclick, "return false;")
                End If
                w.RenderBeginTag(HtmlTextWriterTag.A)
                If item.ImageUrl <> "" Then w.Write("<img class=""rmLeftImage"" alt="""" src=""" & HttpUtility.HtmlAttributeEncode(ResolveUrl(item.ImageUrl)) & """ /> ")
                If item.Text <> "" Then w.Write("<span class=""rmText"">" & HttpUtility.HtmlEncode(item.Text) & "</span>")
                w.RenderEndTag()
                If item.Items.Count > 0 Then RenderGroup(w, item.Items, itemPath & ":", False)
                w.RenderEndTag()
            Next
            w.Write("</ul>")
        End Sub
    End Class

    Public Class RadMenuItem
        Inherits WebControl
        Public Property Text As String
        Public Property HoveredImageUrl As String
        Public Property ExpandedImageUrl As String
        Public Property FocusedCssClass As String
        Public Property PostBack As Boolean
        Public ReadOnly Property GroupSettings As New MenuItemGroupSettings
        Public ReadOnly Property Items As New RadMenuItemCollection

        Public Property Value As String
            Get
                Return CStr(ViewState("Value"))
            End Get
            Set(value As String)
                ViewState("Value") = value
            End Set
        End Property

        Public Property ImageUrl As String
            Get
                Return CStr(ViewState("ImageUrl"))
            End Get
            Set(value As String)
                ViewState("ImageUrl") = value
            End Set
        End Property

        Friend Sub Track()
            TrackViewState()
        End Sub

        Friend Function Save() As Object
            Return SaveViewState()
        End Function

        Friend Sub LoadState(state As Object)
            If state IsNot Nothing Then LoadViewState(state)
        End Sub
    End Class

    Public Class RadMenuItemCollection
        Friend ReadOnly List As New List(Of RadMenuItem)
        Public Sub Add(item As RadMenuItem)
            List.Add(item)
        End Sub
        Public Sub RemoveAt(index As Integer)
            List.RemoveAt(index)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As RadMenuItem
            Get
                Return List(index)
            End Get
        End Property
    End Class

    Public Class MenuItemGroupSettings
        Public Property OffsetX As Integer
        Public Property OffsetY As Integer
        Public Property ExpandDirection As ExpandDirection
    End Class

    Public Class AnimationSettings
        Public Property Type As AnimationType
        Public Property Duration As Integer
    End Class

    ''' <summary>
    ''' The one client helper menus and combo boxes share: radStandInEvent(handlerName, sender, text, value) calls
    ''' window[handlerName](sender, args) and returns false when the handler called args.set_cancel(true).
    ''' args.get_item() has get_text() and get_value().
    ''' </summary>
    Friend Module ClientEvent
        Private Const Script As String = "function radStandInEvent(h,s,t,v){var c=false,i={get_text:function(){return t},get_value:function(){return v}}," &
            "a={get_item:function(){return i},set_cancel:function(x){c=x}};window[h](s,a);return !c;}" & vbLf

        Sub Register(page As Page)
            page.ClientScript.RegisterClientScriptBlock(GetType(ClientEvent), "radStandInEvent", Script, True)
        End Sub

        Function Quote(value As String) As String
            Return "'" & HttpUtility.JavaScriptStringEncode(value) & "'"
        End Function

        Function Expr(handler As String, senderJs As String, textJs As String, valueJs As String) As String
            Return "radStandInEvent(" & Quote(handler) & "," & senderJs & "," & textJs & "," & valueJs & ")"
        End Function
    End Module

End Namespace
