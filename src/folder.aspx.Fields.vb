Imports System.Security.Cryptography
Imports Telerik.Web.UI

Partial Public Class passwords_shared_folder
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Each field binds to the markup control with the same ID, and WithEvents lets handlers attach
    ''' to it with Handles. Renaming a field or an ID on one side only breaks that binding.
    ''' </summary>
    Protected WithEvents litHead As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents RadCodeBlock1 As Global.Telerik.Web.UI.RadCodeBlock
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents RadScriptManager1 As Global.Telerik.Web.UI.RadScriptManager
    Protected WithEvents RadFilter1 As Global.Telerik.Web.UI.RadFilter
    Protected WithEvents RadAjaxManager1 As Global.Telerik.Web.UI.RadAjaxManager
    Protected WithEvents TitleLabel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ScreenOptionsIcon As Global.System.Web.UI.HtmlControls.HtmlImage
    Protected WithEvents ScreenOptionsButton As Global.System.Web.UI.WebControls.LinkButton
    ''' <summary>
    ''' The field is typed RadTextBox despite its name, so the control with this ID in the markup
    ''' must be a RadTextBox or the page fails to load.
    ''' </summary>
    Protected WithEvents RadComboBox1 As Global.Telerik.Web.UI.RadTextBox
    Protected WithEvents LoadingAnimation As Global.System.Web.UI.WebControls.Image
    Protected WithEvents SearchButton As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents EraseButton As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents Img1 As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents PasswordsPanel As Global.Telerik.Web.UI.RadAjaxPanel
    Protected WithEvents SearchResults_Div As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SearchPasswordsDock As Global.Telerik.Web.UI.RadDock
    Protected WithEvents Zone1 As Global.Telerik.Web.UI.RadDockZone
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents DocumentsPanel As Global.Telerik.Web.UI.RadAjaxPanel
    Protected WithEvents ToggleIDsButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents GridActionsComboBox As Global.Telerik.Web.UI.RadComboBox
    Protected WithEvents GridActions As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Documents_Div As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DocumentsDock As Global.Telerik.Web.UI.RadDock
    Protected WithEvents Zone3 As Global.Telerik.Web.UI.RadDockZone
    Protected WithEvents RadDockColumn1 As Global.System.Web.UI.HtmlControls.HtmlTableCell
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents SitesImage As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents d_clip_button As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ViewPermissionsButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents ButtonSpacer As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents EditPropertiesButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents ViewGuideButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents FolderProperties_Div As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents FolderPropertiessDock As Global.Telerik.Web.UI.RadDock
    Protected WithEvents Zone2 As Global.Telerik.Web.UI.RadDockZone
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents ExternalLinksPanel As Global.Telerik.Web.UI.RadAjaxPanel
    Protected WithEvents GridActionsComboBox2 As Global.Telerik.Web.UI.RadComboBox
    Protected WithEvents GridActions2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents ExternalLinks_Div As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents ExternalLinksDock As Global.Telerik.Web.UI.RadDock
    Protected WithEvents Zone4 As Global.Telerik.Web.UI.RadDockZone
    Protected WithEvents RadDockColumn2 As Global.System.Web.UI.HtmlControls.HtmlTableCell
    Protected WithEvents RadDockLayout1 As Global.Telerik.Web.UI.RadDockLayout
    Protected WithEvents MainPanel As Global.Telerik.Web.UI.RadAjaxPanel
    Protected WithEvents outerPageContainer As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DownloadDocumentButton As Global.System.Web.UI.HtmlControls.HtmlAnchor
    Protected WithEvents TheValue As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ObjectID As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents ObjectValue As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents GetValueButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents OneTimeAccessButton As Global.System.Web.UI.WebControls.LinkButton
    ''' <summary>
    ''' The value of a hidden input is rendered into the page and posted back with the form, so the
    ''' browser can read and change it.
    ''' </summary>
    Protected WithEvents hiddenPasswordField As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents AddAuditLink As Global.System.Web.UI.HtmlControls.HtmlAnchor
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' ASP.NET creates a new page instance for every request, including postbacks. These fields
    ''' start from their initial values each time, so anything needed on a later request must be
    ''' kept elsewhere, such as in ViewState or Session.
    ''' </summary>
    Private badPasswordsArray As New ArrayList
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so length checks and string methods need no
    ''' null test.
    ''' </summary>
    Private PasswordListsToSearch As String = ""
    ''' <summary>
    ''' Declared with upper bound 0, so this holds one element, initially Nothing, rather than being
    ''' empty. Adding folders needs ReDim Preserve, and a loop over it always runs at least once.
    ''' </summary>
    Private PasswordFoldersToSearch(0) As String
    Private PasswordListCounter As Int32 = 0

    Public Sub New()
    End Sub

End Class
