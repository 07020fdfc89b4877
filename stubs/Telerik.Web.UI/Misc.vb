' Stand-in for Telerik UI for ASP.NET AJAX (Telerik.Web.UI, Telerik.Web): RadToolTip, RadFilter with its SQL
' query provider, and SkinRegistrar. Written from the page's own calls.
'
' - RadToolTip renders a hidden div holding its Text as HTML; hovering the control named by TargetControlID
'   (found in the tooltip's naming container) shows it, leaving the tooltip hides it.
' - RadFilterSqlQueryProvider.ProcessGroup makes the filter text DataView.RowFilter takes, e.g.
'   ([Title] LIKE '%a%') OR ([UserName] LIKE '%a%').
' - SkinRegistrar.GetWebResourceUrl returns the site URL "/images/skin/<resource name>" (application-relative
'   "~/images/skin/<resource name>"), e.g. /images/skin/Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web
    Public NotInheritable Class SkinRegistrar
        Public Shared Function GetWebResourceUrl(page As Page, type As Type, resourceName As String) As String
            Return page.ResolveUrl("~/images/skin/" & resourceName)
        End Function
    End Class
End Namespace

Namespace Telerik.Web.UI

    Public Enum ToolTipRelativeDisplay
        Element
    End Enum

    Public Enum ToolTipPosition
        BottomCenter
    End Enum

    Public Enum ToolTipHideEvent
        LeaveToolTip
    End Enum

    Public Enum RadFilterGroupOperation
        [Or]
    End Enum

    Public Class RadToolTip
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property TargetControlID As String
        Public Property RelativeTo As ToolTipRelativeDisplay
        Public Property Position As ToolTipPosition
        Public Property HideEvent As ToolTipHideEvent
        Public Property Skin As String

        ''' <summary>Kept in view state: the page sets it while a grid row binds, and the row is recreated on a postback.</summary>
        Public Property Text As String
            Get
                Return CStr(ViewState("Text"))
            End Get
            Set(value As String)
                ViewState("Text") = value
            End Set
        End Property

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Dim target = DirectCast(NamingContainer.FindControl(TargetControlID), IAttributeAccessor)
            Dim tip = "document.getElementById('" & ClientID & "')"
            target.SetAttribute("onmouseover", tip & ".style.display='block';")
            target.SetAttribute("onmouseout", "if(event.relatedTarget!==" & tip & ")" & tip & ".style.display='none';")
        End Sub

        Protected Overrides Sub AddAttributesToRender(w As HtmlTextWriter)
            w.AddStyleAttribute(HtmlTextWriterStyle.Display, "none")
            w.AddStyleAttribute(HtmlTextWriterStyle.Position, "absolute")
            w.AddStyleAttribute(HtmlTextWriterStyle.ZIndex, "9000")
            w.AddAttribute("onmouseleave", "this.style.display='none';")
            MyBase.AddAttributesToRender(w)
        End Sub

        Protected Overrides Sub RenderContents(w As HtmlTextWriter)
            w.Write(Text)
        End Sub
    End Class

    ''' <summary>Only a holder of the filter's expressions; it renders nothing of its own.</summary>
    Public Class RadFilter
        Inherits WebControl
        Public Property FilterContainerID As String
        Public ReadOnly Property RootGroup As New RadFilterGroupExpression
    End Class

    Public MustInherit Class RadFilterExpression
    End Class

    Public Class RadFilterGroupExpression
        Inherits RadFilterExpression
        Public Property GroupOperation As RadFilterGroupOperation
        Public ReadOnly Property Expressions As New RadFilterExpressionsCollection
        Public Sub AddExpression(expression As RadFilterExpression)
            Expressions.List.Add(expression)
        End Sub
    End Class

    Public Class RadFilterExpressionsCollection
        Friend ReadOnly List As New List(Of RadFilterExpression)
        Public Sub Clear()
            List.Clear()
        End Sub
    End Class

    Public Class RadFilterContainsFilterExpression
        Inherits RadFilterExpression
        Friend ReadOnly FieldName As String
        Public Sub New(fieldName As String)
            Me.FieldName = fieldName
        End Sub
        Public Property Value As String
    End Class

    Public Class RadFilterSqlQueryProvider
        Private _result As String
        Public Sub ProcessGroup(group As RadFilterGroupExpression)
            _result = String.Join(" " & group.GroupOperation.ToString().ToUpperInvariant() & " ",
                group.Expressions.List.Cast(Of RadFilterContainsFilterExpression).Select(
                    Function(x) "([" & x.FieldName & "] LIKE '%" & x.Value.Replace("'", "''") & "%')"))
        End Sub
        Public ReadOnly Property Result As String
            Get
                Return _result
            End Get
        End Property
    End Class

End Namespace
