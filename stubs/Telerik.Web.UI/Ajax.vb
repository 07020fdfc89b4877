' Stand-in for Telerik UI for ASP.NET AJAX (Telerik.Web.UI): RadAjaxManager, RadAjaxPanel, RadCodeBlock and
' RadScriptManager. Written from the page's own calls; full postbacks stand in for partial updates.
'
' Client side: the page's script posts to the manager with
'     __doPostBack('<RadAjaxManager1 UniqueID>', argument)
' (RadAjaxManager1 sits directly in the form, so its UniqueID equals its ClientID, "RadAjaxManager1"), which
' raises AjaxRequest on the server. The manager itself renders nothing.
Imports System.Collections.Generic
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    ''' <summary>Holder of the AjaxRequest delegate type.</summary>
    Public NotInheritable Class RadAjaxControl
        Public Delegate Sub AjaxRequestDelegate(sender As Object, e As AjaxRequestEventArgs)
    End Class

    Public Class AjaxRequestEventArgs
        Inherits EventArgs
    End Class

    Public Class RadAjaxManager
        Inherits WebControl
        Implements IPostBackEventHandler

        ''' <summary>Only holds what the page sets: full postbacks update every control.</summary>
        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection

        Public Event AjaxRequest As RadAjaxControl.AjaxRequestDelegate

        ''' <summary>Makes the page render __doPostBack, which the page's own script calls.</summary>
        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Page.ClientScript.GetPostBackEventReference(Me, "")
        End Sub

        Private Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            RaiseEvent AjaxRequest(Me, New AjaxRequestEventArgs())
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class AjaxSettingsCollection
        Private ReadOnly _list As New List(Of AjaxSetting)
        Public Sub Add(setting As AjaxSetting)
            _list.Add(setting)
        End Sub
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
    End Class

    Public Class AjaxUpdatedControlsCollection
        Private ReadOnly _list As New List(Of AjaxUpdatedControl)
        Public Sub Add(updatedControl As AjaxUpdatedControl)
            _list.Add(updatedControl)
        End Sub
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    ''' <summary>A div of its children.</summary>
    Public Class RadAjaxPanel
        Inherits WebControl
        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub
    End Class

    ''' <summary>Renders its children and its render delegate (Control does both).</summary>
    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

End Namespace
