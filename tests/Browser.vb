Imports System.Net
Imports System.Net.Http
Imports AngleSharp.Html.Dom
Imports AngleSharp.Html.Parser

''' <summary>
''' Drives the page over HTTP as a browser does: it keeps the session cookie, and a postback sends every
''' field of the page's form (hidden state fields included) with __EVENTTARGET and __EVENTARGUMENT.
''' </summary>
Public Class Browser
    ''' <summary>
    ''' One client with its own cookie container, so the session cookie set by the first Get travels
    ''' with every later request of this Browser.
    ''' </summary>
    Private ReadOnly Client As HttpClient
    Private ReadOnly BaseUrl As String
    ''' <summary>
    ''' Url and Document change only on an OK text/html response, while Html and Response always
    ''' hold the latest one; so after a download or a redirect, PostBack still posts the last page's
    ''' form.
    ''' </summary>
    Public Url As String
    Public Html As String
    Public Document As IHtmlDocument
    Public Response As HttpResponseMessage

    Public Sub New(fixture As PageFixture)
        BaseUrl = fixture.BaseUrl
        ' Redirects are not followed, so a redirect reaches the test as it is and Location can
        ' read its target.
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False})
    End Sub

    Public Function [Get](pathAndQuery As String) As Browser
        Return Send(New HttpRequestMessage(HttpMethod.Get, BaseUrl & pathAndQuery))
    End Function

    ''' <summary>Posts the form back as __doPostBack(target, argument) does; extra fields are set or added.</summary>
    Public Function PostBack(target As String, Optional argument As String = "", Optional fields As Dictionary(Of String, String) = Nothing) As Browser
        ' Keyed by name: a later field of the same name replaces an earlier one, so each name is
        ' sent once.
        Dim values As New Dictionary(Of String, String)
        Dim form As IHtmlFormElement = Document.Forms(0)
        For Each element In form.Elements
            Dim name As String = element.GetAttribute("name")
            If String.IsNullOrEmpty(name) Then Continue For
            Select Case True
                Case TypeOf element Is IHtmlInputElement
                    Dim input = DirectCast(element, IHtmlInputElement)
                    Select Case input.Type
                        ' Buttons are left out here; Click adds the one pressed.
                        Case "submit", "image", "button", "file"
                        Case "checkbox", "radio"
                            ' Unchecked boxes send nothing, as in a browser.
                            If input.IsChecked Then values(name) = input.Value
                        Case Else
                            values(name) = input.Value
                    End Select
                Case TypeOf element Is IHtmlSelectElement
                    Dim sel = DirectCast(element, IHtmlSelectElement)
                    ' SelectedIndex is -1 when no option is selected, and the field is then left
                    ' out.
                    If sel.SelectedIndex >= 0 Then values(name) = sel.Options(sel.SelectedIndex).Value
                Case TypeOf element Is IHtmlTextAreaElement
                    values(name) = DirectCast(element, IHtmlTextAreaElement).Value
            End Select
        Next
        ' Set after the loop, so they replace any hidden fields of these names the form carries.
        values("__EVENTTARGET") = target
        values("__EVENTARGUMENT") = argument
        ' Extra fields go in last and win, e.g. the combo box value a test chooses.
        If fields IsNot Nothing Then
            For Each pair In fields
                values(pair.Key) = pair.Value
            Next
        End If
        ' The action resolves against the current Url; a missing action attribute posts back to
        ' that Url.
        Dim action As New Uri(New Uri(Url), If(form.GetAttribute("action"), ""))
        Return Send(New HttpRequestMessage(HttpMethod.Post, action) With {.Content = New FormUrlEncodedContent(values)})
    End Function

    ''' <summary>Clicks a submit or image button: the button's own name travels with the form.</summary>
    Public Function Click(buttonName As String) As Browser
        ' No event target: the button's name, with x and y for an image button, is what tells the
        ' page which button was pressed.
        Return PostBack("", "", New Dictionary(Of String, String) From {{buttonName, "x"}, {buttonName & ".x", "1"}, {buttonName & ".y", "1"}})
    End Function

    Private Function Send(request As HttpRequestMessage) As Browser
        Response = Client.SendAsync(request).Result
        Html = Response.Content.ReadAsStringAsync().Result
        If Response.StatusCode = HttpStatusCode.OK AndAlso Response.Content.Headers.ContentType?.MediaType = "text/html" Then
            Url = request.RequestUri.ToString
            Document = New HtmlParser().ParseDocument(Html)
        End If
        Return Me
    End Function

    ''' <summary>Where a redirect points, or Nothing.</summary>
    Public ReadOnly Property Location As String
        Get
            Return Response.Headers.Location?.ToString
        End Get
    End Property
End Class
