' Stand-in for Telerik UI for ASP.NET AJAX (Telerik.Web.UI): RadComboBox and RadTextBox.
' Written from the page's own calls; plain <select> and <input>, posting back with ASP.NET's __doPostBack.
'
' Client side (calling convention the page's functions can rely on):
' - RadComboBox renders <select id="<ClientID>" name="<UniqueID>">, one <option> per item (value = the item's
'   Value, or its Text when Value is empty). On change it first calls the page function named by
'   OnClientSelectedIndexChanging as
'       handler(sender, args)
'   sender: the <select> element; args.get_item().get_text() / .get_value(): the newly chosen option;
'   args.set_cancel(true) puts the previous selection back and skips the postback. Otherwise
'   __doPostBack('<UniqueID>', '') posts the form (both combo boxes have AutoPostBack) and SelectedIndexChanged
'   is raised.
'   The helper radStandInEvent is in Menu.vb.
' - RadTextBox is an ASP.NET TextBox (Text, TextChanged, AutoPostBack). ClientEvents.OnValueChanged names the
'   page function called as handler(sender, null) on change, sender = the <input> element, before the
'   AutoPostBack postback.
Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    Public Delegate Sub RadComboBoxSelectedIndexChangedEventHandler(sender As Object, e As RadComboBoxSelectedIndexChangedEventArgs)

    Public Class RadComboBoxSelectedIndexChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class RadComboBox
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Select)
        End Sub

        Public Property Skin As String
        Public Property OnClientSelectedIndexChanging As String
        Public Property AutoPostBack As Boolean
        Public ReadOnly Property Items As New RadComboBoxItemCollection

        Public Event SelectedIndexChanged As RadComboBoxSelectedIndexChangedEventHandler

        ''' <summary>Kept in ViewState, so a postback compares the posted option with the one rendered.</summary>
        Private Property SelectedIndex As Integer
            Get
                Return If(ViewState("SelectedIndex"), 0)
            End Get
            Set(value As Integer)
                ViewState("SelectedIndex") = value
            End Set
        End Property

        Public Property SelectedValue As String
            Get
                Return Items.List(SelectedIndex).OptionValue
            End Get
            Set(value As String)
                SelectedIndex = Items.List.FindIndex(Function(item) item.OptionValue = value)
            End Set
        End Property

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            ClientEvent.Register(Page)
        End Sub

        Protected Overrides Sub AddAttributesToRender(w As HtmlTextWriter)
            w.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            w.AddAttribute(HtmlTextWriterAttribute.Onchange, "var o=this.options[this.selectedIndex];if(" &
                ClientEvent.Expr(OnClientSelectedIndexChanging, "this", "o.text", "o.value") & "){" &
                Page.ClientScript.GetPostBackEventReference(Me, "") & ";}else{this.selectedIndex=" & SelectedIndex & ";}")
            MyBase.AddAttributesToRender(w)
        End Sub

        Protected Overrides Sub RenderContents(w As HtmlTextWriter)
            For i = 0 To Items.List.Count - 1
                Dim item = Items.List(i)
                w.AddAttribute(HtmlTextWriterAttribute.Value, item.OptionValue)
                If i = SelectedIndex Then w.AddAttribute(HtmlTextWriterAttribute.Selected, "selected")
                If item.ControlStyleCreated Then item.ControlStyle.AddAttributesToRender(w)
                w.RenderBeginTag(HtmlTextWriterTag.Option)
                w.WriteEncodedText(If(item.Text, ""))
                w.RenderEndTag()
            Next
        End Sub

        Private Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim index = Items.List.FindIndex(Function(item) item.OptionValue = postCollection(postDataKey))
            If index < 0 OrElse index = SelectedIndex Then Return False
            SelectedIndex = index
            Return True
        End Function

        Private Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
            RaiseEvent SelectedIndexChanged(Me, New RadComboBoxSelectedIndexChangedEventArgs())
        End Sub
    End Class

    Public Class RadComboBoxItem
        Inherits WebControl
        Public Property Text As String
        Public Property Value As String
        Public Property ImageUrl As String

        Friend ReadOnly Property OptionValue As String
            Get
                Return If(String.IsNullOrEmpty(Value), If(Text, ""), Value)
            End Get
        End Property
    End Class

    Public Class RadComboBoxItemCollection
        Friend ReadOnly List As New List(Of RadComboBoxItem)
        Public Sub Add(item As RadComboBoxItem)
            List.Add(item)
        End Sub
    End Class

    Public Class RadTextBox
        Inherits TextBox
        Public Property Skin As String
        Public ReadOnly Property ClientEvents As New InputClientEvents

        Protected Overrides Sub AddAttributesToRender(w As HtmlTextWriter)
            Attributes("onchange") = ClientEvents.OnValueChanged & "(this,null);"
            MyBase.AddAttributesToRender(w)
        End Sub
    End Class

    Public Class InputClientEvents
        Public Property OnValueChanged As String
    End Class

End Namespace
