Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    ''' <summary>
    ''' Shared, so a single value serves every instance of this page class. FrameworkInitialize
    ''' passes it to SetStringResourcePointer on each request.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Shared dependency list that FrameworkInitialize hands to AddWrappedFileDependencies after
    ''' the tree is built.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Builds form1 and appends its children through AddParsedSubObject, which adds each at the
    ''' end, so the order here is the render order. The script manager and filter come first, then
    ''' the ajax manager, the page container, the download anchor, the value text boxes, the action
    ''' buttons and the audit link, with literal markup between them. A new control must be inserted
    ''' at its intended render position.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As Global.System.Web.UI.HtmlControls.HtmlForm
        Dim form As New Global.System.Web.UI.HtmlControls.HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim literal10 As Global.System.Web.UI.LiteralControl = __BuildControl__control10()
        Dim parser As Global.System.Web.UI.IParserAccessor = form
        parser.AddParsedSubObject(literal10)
        ' RadScriptManager1 is added ahead of RadAjaxManager1; the ajax manager relies on a script
        ' manager being present on the page.
        Dim scriptManager As Global.Telerik.Web.UI.RadScriptManager = __BuildControlRadScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        Dim literal11 As Global.System.Web.UI.LiteralControl = __BuildControl__control11()
        parser.AddParsedSubObject(literal11)
        Dim filter As Global.Telerik.Web.UI.RadFilter = __BuildControlRadFilter1()
        parser.AddParsedSubObject(filter)
        Dim literal12 As Global.System.Web.UI.LiteralControl = __BuildControl__control12()
        parser.AddParsedSubObject(literal12)
        Dim ajaxManager As Global.Telerik.Web.UI.RadAjaxManager = __BuildControlRadAjaxManager1()
        parser.AddParsedSubObject(ajaxManager)
        Dim literal63 As Global.System.Web.UI.LiteralControl = __BuildControl__control63()
        parser.AddParsedSubObject(literal63)
        Dim outerContainer As Global.System.Web.UI.HtmlControls.HtmlGenericControl = __BuildControlouterPageContainer()
        parser.AddParsedSubObject(outerContainer)
        Dim literal366 As Global.System.Web.UI.LiteralControl = __BuildControl__control366()
        parser.AddParsedSubObject(literal366)
        Dim downloadButton As Global.System.Web.UI.HtmlControls.HtmlAnchor = __BuildControlDownloadDocumentButton()
        parser.AddParsedSubObject(downloadButton)
        Dim literal367 As Global.System.Web.UI.LiteralControl = __BuildControl__control367()
        parser.AddParsedSubObject(literal367)
        ' TheValue and hiddenPasswordField, added further down, are the two fields that the
        ' GetValueButton ajax setting refreshes.
        Dim theValueBox As Global.System.Web.UI.WebControls.TextBox = __BuildControlTheValue()
        parser.AddParsedSubObject(theValueBox)
        Dim literal368 As Global.System.Web.UI.LiteralControl = __BuildControl__control368()
        parser.AddParsedSubObject(literal368)
        Dim objectIdBox As Global.System.Web.UI.WebControls.TextBox = __BuildControlObjectID()
        parser.AddParsedSubObject(objectIdBox)
        Dim literal369 As Global.System.Web.UI.LiteralControl = __BuildControl__control369()
        parser.AddParsedSubObject(literal369)
        Dim objectValueBox As Global.System.Web.UI.WebControls.TextBox = __BuildControlObjectValue()
        parser.AddParsedSubObject(objectValueBox)
        Dim literal370 As Global.System.Web.UI.LiteralControl = __BuildControl__control370()
        parser.AddParsedSubObject(literal370)
        Dim passwordIdBox As Global.System.Web.UI.WebControls.TextBox = __BuildControlPasswordID()
        parser.AddParsedSubObject(passwordIdBox)
        Dim literal371 As Global.System.Web.UI.LiteralControl = __BuildControl__control371()
        parser.AddParsedSubObject(literal371)
        Dim getValueButton As Global.System.Web.UI.WebControls.LinkButton = __BuildControlGetValueButton()
        parser.AddParsedSubObject(getValueButton)
        Dim literal372 As Global.System.Web.UI.LiteralControl = __BuildControl__control372()
        parser.AddParsedSubObject(literal372)
        Dim oneTimeAccessButton As Global.System.Web.UI.WebControls.LinkButton = __BuildControlOneTimeAccessButton()
        parser.AddParsedSubObject(oneTimeAccessButton)
        Dim literal373 As Global.System.Web.UI.LiteralControl = __BuildControl__control373()
        parser.AddParsedSubObject(literal373)
        Dim hiddenPassword As Global.System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControlhiddenPasswordField()
        parser.AddParsedSubObject(hiddenPassword)
        Dim literal374 As Global.System.Web.UI.LiteralControl = __BuildControl__control374()
        parser.AddParsedSubObject(literal374)
        Dim addAuditLink As Global.System.Web.UI.HtmlControls.HtmlAnchor = __BuildControlAddAuditLink()
        parser.AddParsedSubObject(addAuditLink)
        Dim literal375 As Global.System.Web.UI.LiteralControl = __BuildControl__control375()
        parser.AddParsedSubObject(literal375)
        Me.__PageInspector_SetTraceData(New Object() {form, Nothing, 24197, 75393, False})
        Return form
    End Function

    ''' <summary>
    ''' Closing body and html tags, appended as the last child of the page.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control376() As Global.System.Web.UI.LiteralControl
        Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 99590, 20, True})
        Return literal
    End Function

    ''' <summary>
    ''' Builds the whole page tree. ViewState encryption and culture are set first; then the leading
    ''' literal, the head, a literal, form1 and the closing literal are appended to the page in that
    ''' order.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As passwords_shared_folder_aspx)
        __ctrl.ViewStateEncryptionMode = Global.System.Web.UI.ViewStateEncryptionMode.Always
        ' InitializeCulture runs before any child builder, so the culture is already set while
        ' controls are constructed.
        InitializeCulture()
        Dim literal2 As Global.System.Web.UI.LiteralControl = __BuildControl__control2()
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal2)
        Dim head As Global.System.Web.UI.HtmlControls.HtmlHead = __BuildControlHead1()
        parser.AddParsedSubObject(head)
        Dim literal9 As Global.System.Web.UI.LiteralControl = __BuildControl__control9()
        parser.AddParsedSubObject(literal9)
        Dim form As Global.System.Web.UI.HtmlControls.HtmlForm = __BuildControlform1()
        parser.AddParsedSubObject(form)
        Dim literal376 As Global.System.Web.UI.LiteralControl = __BuildControl__control376()
        parser.AddParsedSubObject(literal376)
    End Sub

    ''' <summary>
    ''' Page setup runs in a set order: base initialization, the string resource pointer, the
    ''' control tree, the file dependencies, and finally the request validation mode.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Set before __BuildControlTree, so the pointer is in place while the builders run.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ValidateRequestMode = Global.System.Web.UI.ValidateRequestMode.Disabled
    End Sub

    ''' <summary>
    ''' Returns a fixed constant rather than computing a value.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1874759360
    End Function

    ''' <summary>
    ''' Passes the request straight to the base page without extra work.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

    ''' <summary>
    ''' Handler with the (Object, EventArgs) signature of an HtmlAnchor ServerClick, for the
    ''' DownloadDocumentButton anchor added to form1. It only forwards to DownloadDocument.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThrough()>
    Private Sub DownloadDocumentButton_ServerClick(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        DownloadDocument()
    End Sub
End Class
End Namespace
