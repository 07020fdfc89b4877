' Prepares the shared password folder page. On the first request it checks the session, runs the
' folder permission check on Session("PasswordListID"), and sets the title, password policy
' values, grid settings and button states before filling fields and sites. On postback it only
' refreshes the activity time and recomputes the list IDs to search. The page shares most of its
' state through session values, so the list ID must be final before CheckFolderPermissions and the
' later steps read it.
Imports Telerik.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Reflection
Imports Passwordstate

Partial Public Class passwords_shared_folder
    Inherits System.Web.UI.Page


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then

            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = Environment.NewLine & Common.ReturnCSSStyling()

            ' A request from the search toolbar resets the list ID to "0" before the permission
            ' check. The check and the title therefore both use the home view, which shows the
            ' title "Passwords Home".
            If Request.QueryString("SearchToolbar") = "true" Then
                Session("PasswordListID") = "0"
            End If

            ' Both redirects in CheckFolderPermissions end the response, so nothing below runs
            ' after a denial.
            CheckFolderPermissions()

            If Session("ViewAccessRequests") = "True" Then
                Response.Redirect("/passwords/shared/viewpendingaccessrequests.aspx")
            End If

            ' This is recomputed on every request, in both this branch and the postback branch.
            PasswordListsToSearch = DetermineAllPasswordListIDValues()

            ' The folder ID is copied only after the access-request redirect, so requests sent to
            ' the pending requests page never write it.
            Session("PasswordFolderID") = Session("PasswordListID")

            If Session("PasswordListID") = "0" Then
                TitleLabel.Text = "Passwords Home"
            Else
                ' The folder name is HTML-encoded because the label writes its Text into the page
                ' as markup.
                TitleLabel.Text = "Folder - " & HttpUtility.HtmlEncode(Session("PasswordList"))
            End If

            ApplyScreenCustomisations()

            ' The string "1" is converted to the Integer parameter, so policy 1 is always loaded
            ' here. A missing policy redirects without ending the response, so the rest of this
            ' load still runs.
            QueryPasswordStrengthPolicy("1")

            QueryHomePageColumns()

            GridSetting.LoadGridSettings("PasswordFolderDocuments", Session("ScreenResolution"), RadGrid1)
            GridSetting.LoadGridSettings("FolderExternalLinks", Session("ScreenResolution"), RadGrid2)

            ' The last viewed list is saved only when all of these hold: the node is not passive,
            ' remembering is on, no user is being impersonated, the page was not reached from
            ' administration, and passwords are not loaded on demand. The home view is stored as
            ' 0.
            If Session("PassiveNode") = False Then
                If Session("RememberLastPasswordList") = True And (Session("ImpersonatingUser") Is Nothing Or Session("ImpersonatingUser") = "") Then
                    If Session("NavigatedFromAdministration") = "True" Then

                    Else
                        If Session("PasswordsLoadOnDemand") = "False" Then
                            If Session("PasswordListID") = "0" Then
                                Passwordstate.User.UpdateHPPasswordListID(0)
                            Else
                                Passwordstate.User.UpdateHPPasswordListID(Session("PasswordListID"))
                            End If
                        End If
                    End If
                End If
            End If

            If Session("ShowManageFolderPermissions") = False Then
                ViewPermissionsButton.Visible = False
                ButtonSpacer.Visible = False
            End If

            PopulateFields()

            ' Cleared once both "True" checks above (the last viewed list and PopulateFields) have read it.
            Session("NavigatedFromAdministration") = ""

            QuerySites()

            Session("RecordSessions") = FeaturePermission.QueryFeaturesAccess("Record Remote Sessions", Session("UserID"))

            ' Clearing OnClientClick along with Enabled stops the button's client script from
            ' running on a disabled link.
            If Session("AllowDocuments") = "False" Then
                AddButton.Enabled = False
                AddButton.OnClientClick = Nothing
                AddButton.CssClass = "stLink_Disabled"
                AddButton.ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"
            End If

            ' A FolderPermissions value of "A" keeps this button usable even when viewing list
            ' permissions is switched off.
            If Session("AllowViewPasswordListPermissions") = "False" And Session("FolderPermissions") <> "A" Then
                ViewPermissionsButton.Enabled = False
                ViewPermissionsButton.OnClientClick = Nothing
                ViewPermissionsButton.CssClass = "stLink_Disabled"
            End If

            If Session("CreateFoldersPasswordsHome") = "False" Then
                CloneButton.Enabled = False
                CloneButton.OnClientClick = Nothing
                CloneButton.CssClass = "stLink_Disabled"
                CloneButton.ToolTip = "You have not been given permission to create Folders under Passwords Home, which this cloning process does."
            End If

            ' On a passive node, adding and grid actions are disabled whatever the earlier
            ' settings allowed.
            If Session("PassiveNode") = True Then
                AddButton.Enabled = False
                AddButton.OnClientClick = Nothing
                AddButton.CssClass = "stLink_Disabled"
                AddLinkButton.Enabled = False
                AddLinkButton.OnClientClick = Nothing
                AddLinkButton.CssClass = "stLink_Disabled"
                GridActionsComboBox.Enabled = False
                GridActionsComboBox2.Enabled = False
            End If

            ' The field name from the session is applied as an ascending sort to the search grid
            ' only.
            If Session("SortHomeFolderGrids") <> "" Then
                Dim NewSortExpression As New GridSortExpression()
                NewSortExpression.FieldName = Session("SortHomeFolderGrids")
                NewSortExpression.SortOrder = GridSortOrder.Ascending
                SearchPasswordsGrid.MasterTableView.SortExpressions.AddSortExpression(NewSortExpression)
            End If

        Else

            Session("LastActiveSessionTime") = System.DateTime.Now

            If Request.QueryString("SearchToolbar") = "true" Then
                Session("PasswordListID") = "0"
            End If

            PasswordListsToSearch = DetermineAllPasswordListIDValues()

        End If

    End Sub


    ''' <summary>
    ''' Runs the folder permission query for the list ID in the session. If no rows come back, it
    ''' records the page and method in FunctionCall and redirects.
    ''' </summary>
    Sub CheckFolderPermissions()

        Dim rows As DataRow
        Dim ReturnValue As String = ""
        Dim PasswordListID As String = ""
        Dim dt As New DataTable

        dt = PasswordList.CheckPasswordListFolderPermission(Session("PasswordListID"))

        If dt.Rows.Count = 0 Then

            System.Web.HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name
            Response.Redirect("/error/insufficientpermissions.aspx", True)

        Else

            ' With several rows, the loop keeps the Permissions value of the last one.
            For Each rows In dt.Rows
                ReturnValue = rows("Permissions").ToString
            Next

        End If

        dt.Clear()
        dt.Dispose()
        dt = Nothing

        ' A row whose Permissions value is empty is denied as well.
        If ReturnValue = "" Then
            Response.Redirect("/error/insufficientpermissions.aspx", True)
        End If

    End Sub


    ''' <summary>
    ''' Copies the policy's character minimums, length and weightings into the session. If the query
    ''' returns more than one row, the last row's values are the ones kept.
    ''' </summary>
    Sub QueryPasswordStrengthPolicy(ByVal PasswordStrengthPolicyID As Integer)

        Dim PasswordStrengthPolicyIDArray(0) As String
        Dim Rows As DataRow
        Dim ReturnValue As String = ""
        Dim dt As New DataTable

        ' The Integer ID is converted to a string so it fits the single-element array the query
        ' takes.
        PasswordStrengthPolicyIDArray(0) = PasswordStrengthPolicyID

        dt = PasswordStrengthPolicy.QueryPasswordStrengthPolicy(PasswordStrengthPolicyIDArray)

        If dt.Rows.Count = 0 Then

            ' The page and method are recorded in FunctionCall before redirecting to the
            ' record-not-found page.
            System.Web.HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name
            Response.Redirect("/error/recordnotfound.aspx", False)

        Else

            For Each Rows In dt.Rows
                Session("MinimumLowerCaseCharacters") = Rows("MinimumLowerCaseCharacters")
                Session("MinimumUpperCaseCharacters") = Rows("MinimumUpperCaseCharacters")
                Session("MinimumNumericCharacters") = Rows("MinimumNumericCharacters")
                Session("MinimumSymbolCharacters") = Rows("MinimumSymbolCharacters")
                Session("PreferredPasswordLength") = Rows("PreferredPasswordLength")
                Session("RequiresUpperAndLowerCase") = Rows("RequiresUpperAndLowerCase")
                Session("CalculationWeightings") = Rows("CalculationWeightings")
            Next

        End If

        dt.Clear()
        dt.Dispose()
        dt = Nothing

    End Sub

End Class
