' Stand-in for Telerik UI for ASP.NET AJAX (Telerik.Web.UI): RadDock, RadDockZone and RadDockLayout.
' Written from the page's own calls; plain divs, no dragging or docking commands.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI.Dock
    Public Enum DefaultCommands
        None
    End Enum
End Namespace

Namespace Telerik.Web.UI

    Public Enum DockMode
        Docked
    End Enum

    Public Enum DockHandle
        None
    End Enum

    Public Enum RenderMode
        Native
    End Enum

    ''' <summary>Its content in a box; with DockHandle None, the page's only setting, no title bar is shown.</summary>
    Public Class RadDock
        Inherits WebControl

        Private _contentTemplate As ITemplate

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        ''' <summary>
        ''' Instantiated as soon as it is set, so every dock's content exists once the page's control tree is
        ''' built.
        ''' </summary>
        Public Property ContentTemplate As ITemplate
            Get
                Return _contentTemplate
            End Get
            Set(value As ITemplate)
                _contentTemplate = value
                value.InstantiateIn(Me)
            End Set
        End Property

        Public Property Title As String
        Public Property DockMode As DockMode
        Public Property DockHandle As DockHandle
        Public Property DefaultCommands As Telerik.Web.UI.Dock.DefaultCommands
        Public Property AllowedZones As String()

        Protected Overrides Sub RenderContents(w As HtmlTextWriter)
            w.Write("<div class=""rdContent"">")
            RenderChildren(w)
            w.Write("</div>")
        End Sub
    End Class

    ''' <summary>A div of its docks.</summary>
    Public Class RadDockZone
        Inherits WebControl
        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub
        Public Property Orientation As Orientation
    End Class

    ''' <summary>Renders its children.</summary>
    Public Class RadDockLayout
        Inherits Control
        Public Property Skin As String
        Public Property RenderingMode As RenderMode
    End Class

End Namespace
