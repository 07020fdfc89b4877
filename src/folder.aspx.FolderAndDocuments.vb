Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Web
Imports System.Web.UI
Imports Passwordstate

Partial Class passwords_shared_folder
    Inherits System.Web.UI.Page

    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' WithEvents lets the Handles clauses in both partial files of this page attach to these
    ''' controls. RadGrid1 is bound to the folder documents, RadGrid2 to the folder's external
    ''' links, and SearchPasswordsGrid to password rows.
    ''' </summary>
    Protected WithEvents SearchPasswordsGrid As Global.Telerik.Web.UI.RadGrid
    Protected WithEvents RadGrid1 As Global.Telerik.Web.UI.RadGrid
    Protected WithEvents AddButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents SiteLocation As Global.System.Web.UI.WebControls.Label
    Protected WithEvents FolderID As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Folder As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Description As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Permalink As Global.System.Web.UI.WebControls.Label
    Protected WithEvents PermissionModelImage As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents PermissionModel As Global.System.Web.UI.WebControls.Label
    Protected WithEvents CloneButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents RadGrid2 As Global.Telerik.Web.UI.RadGrid
    Protected WithEvents AddLinkButton As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents PasswordID As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' Fills the folder header and sets the Session keys that the rest of the page reads.
    ''' PasswordList feeds the audit text, the document menus and deletes; SiteID feeds QuerySites;
    ''' ManualFolderPermissions and FolderPermissions drive the menus and buttons. It therefore has
    ''' to run before QuerySites and before the grids bind their menus.
    ''' </summary>
    Public Sub PopulateFields()
        Dim dt As New DataTable

        ' Both branches return the same rows, because QueryPasswordFolders_Admin calls
        ' QueryPasswordLists. The id asked for is the single value in Session("PasswordListID").
        If Session("NavigatedFromAdministration") = "True" Then
            dt = PasswordList.QueryPasswordFolders_Admin(New String() {Session("PasswordListID")})
        Else
            dt = PasswordList.QueryPasswordLists(New String() {Session("PasswordListID")})
        End If

        ' An id with no row sends the user to the record-not-found page. Redirect with False does
        ' not end the request, so the permission part below still runs.
        If dt.Rows.Count = 0 Then
            HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod.Name
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            Dim dr As DataRow
            For Each dr In dt.Rows
                ' The raw name goes into Session for audit and menu text, while the labels get
                ' HTML-encoded copies.
                Session("PasswordList") = dr("PasswordList").ToString
                Me.FolderID.Text = dr("PasswordListID").ToString
                Me.Folder.Text = HttpUtility.HtmlEncode(dr("PasswordList").ToString)
                Me.Description.Text = HttpUtility.HtmlEncode(dr("Description").ToString)
                Session("SiteID") = dr("SiteID").ToString
                Session("ManualFolderPermissions") = dr("ManualFolderPermissions")

                ' A custom permalink replaces the numeric id in the link. With no custom value and
                ' folder 42, the label shows SiteURL followed by "/fid=42".
                If dr("CustomPermalink").ToString = "" Then
                    Permalink.Text = HttpUtility.HtmlEncode(Session("SiteURL") & "/fid=" & Session("PasswordListID"))
                Else
                    Permalink.Text = HttpUtility.HtmlEncode(Session("SiteURL") & "/fid=" & dr("CustomPermalink").ToString)
                End If
            Next
        End If

        dt.Clear()
        dt.Dispose()
        dt = Nothing

        ' "G" means no access. QueryPasswordListAccess returns it through ISNULL when the user has
        ' no ACL row on the folder, either directly or through a group.
        Dim strPermissions As String = "G"

        Dim PropagatePermissionsBool As Boolean = False

        Dim dt2 As New DataTable
        ' The query returns one row per folder, holding the user's highest right: MIN over A, M
        ' and V picks A first. If the folder is missing from PasswordLists or TreeViewState, the
        ' join yields no row and the loop does not run. FolderPermissions in Session and the
        ' buttons then keep their earlier state.
        dt2 = PasswordList.QueryPasswordListAccess(New String() {Session("PasswordListID")})
        For Each dr2 As DataRow In dt2.Rows

            strPermissions = dr2("Permissions")
            Session("FolderPermissions") = strPermissions
            PropagatePermissionsBool = CType(dr2("PropagatePermissions"), Boolean)
            Session("PropagatePermissions") = dr2("PropagatePermissions")

            ' View-only and no-access users lose Clone, Add and Add Link. Clearing OnClientClick
            ' also stops the links' client-side handlers from running.
            If strPermissions = "V" Or strPermissions = "G" Then
                CloneButton.Enabled = False
                CloneButton.OnClientClick = Nothing
                CloneButton.CssClass = "stLink_Disabled"
                CloneButton.ToolTip = "You do not have the appropriate permissions to this Folder for this feature."

                AddButton.Enabled = False
                AddButton.OnClientClick = Nothing
                AddButton.CssClass = "stLink_Disabled"
                AddButton.ToolTip = "You do not have the appropriate permissions to this Folder for this feature."

                AddLinkButton.Enabled = False
                AddLinkButton.OnClientClick = Nothing
                AddLinkButton.CssClass = "stLink_Disabled"
                AddLinkButton.ToolTip = "You do not have the appropriate permissions to this Folder for this feature."
            End If

            ' The ancestor check starts at this folder's parent and walks up TreeViewState through
            ' a recursive query. It is true if any folder on that path has PropagatePermissions
            ' set.
            Session("ParentFolderPropagatingPermissions") = PasswordList.CheckIfParentFolderPropagatingPermissions(dr2("ParentListID").ToString, False)
            ' When several cases apply, a propagating ancestor takes precedence over this folder
            ' propagating, which takes precedence over manual permissions; inheriting is the
            ' fallback. The Boolean values are compared with "True", which Visual Basic converts
            ' for the comparison.
            If Session("ParentFolderPropagatingPermissions") = "True" Then
                PermissionModel.Text = "A parent Folder is propagating permissions down to this Folder."
                PermissionModelImage.ImageUrl = "/images/folder_p.png"
            ElseIf PropagatePermissionsBool = "True" Then
                PermissionModel.Text = "This Folder is propagating permissions down to all nested Folders and Password Lists."
                PermissionModelImage.ImageUrl = "/images/folder_p.png"
            ElseIf Session("ManualFolderPermissions") Then
                PermissionModel.Text = "This Folder is set to have its permissions managed manually, but not have them propagated."
                PermissionModelImage.ImageUrl = "/images/folder_m.png"
            Else
                PermissionModel.Text = "This Folder is inheriting permissions from all nested Folders and Password Lists."
                PermissionModelImage.ImageUrl = "/images/folder_i.png"
            End If
        Next

        dt2.Clear()
        dt2.Dispose()
        dt2 = Nothing

    End Sub

    ''' <summary>
    ''' Restores the folder as the current list, undoing what EditPassword put into PasswordListID,
    ''' and drops the selected password. Sort and grouping are cleared before rebinding so both
    ''' grids return to their default order; the search grid is then refreshed.
    ''' </summary>
    Protected Sub RadAjaxManager1_AjaxRequest(sender As Object, e As Telerik.Web.UI.AjaxRequestEventArgs) Handles RadAjaxManager1.AjaxRequest

        Session("PasswordListID") = Session("PasswordFolderID")
        Session.Remove("PasswordID")

        RadGrid1.MasterTableView.SortExpressions.Clear()
        RadGrid1.MasterTableView.GroupByExpressions.Clear()
        RadGrid1.Rebind()

        RadGrid2.MasterTableView.SortExpressions.Clear()
        RadGrid2.MasterTableView.GroupByExpressions.Clear()
        RadGrid2.Rebind()

        RefreshScreen()
    End Sub

    ''' <summary>
    ''' Loads the bad password list and the saved column choices, then applies the user's paging
    ''' settings to the search grid. The rebind comes last so that it uses all of these changes.
    ''' </summary>
    Public Sub RefreshScreen()

        ' Any value other than "5" loads the list here, before SearchPasswordsGrid.Rebind below,
        ' so the list is filled when the grid binds.
        If Session("BadPasswordStrengthIndicator") <> "5" Then
            ' Lets retrieve all our bad passwords and pass them into our Page Scope Variable
            ReturnBadPasswordsArray()
        End If

        QueryHomePageColumns()

        ' "0" means no paging, so all records appear on one page. Any other value is used as the
        ' page size.
        If Session("HomePage_Records") <> "0" Then
            SearchPasswordsGrid.PageSize = Session("HomePage_Records")
            SearchPasswordsGrid.AllowPaging = True
        Else
            SearchPasswordsGrid.AllowPaging = False
        End If


        ' The values 0, 1 and 2 map to three pager modes. Any other value leaves the grid's
        ' current mode unchanged.
        Select Case Session("PagerStyle")
            Case 0
                SearchPasswordsGrid.MasterTableView.PagerStyle.Mode = Telerik.Web.UI.GridPagerMode.NextPrev
            Case 1
                SearchPasswordsGrid.MasterTableView.PagerStyle.Mode = Telerik.Web.UI.GridPagerMode.NextPrevNumericAndAdvanced
            Case 2
                SearchPasswordsGrid.MasterTableView.PagerStyle.Mode = Telerik.Web.UI.GridPagerMode.NumericPages
        End Select

        SearchPasswordsGrid.Rebind()

    End Sub

    ''' <summary>
    ''' Appends every entry from BadPasswords to badPasswordsArray, longest entries first.
    ''' </summary>
    Public Sub ReturnBadPasswordsArray()
        Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            SQLconn.Open()

            Dim SQL As String
            Dim SQLcmd As SqlCommand
            Dim SQLcmdReader As SqlDataReader

            ' Lets retrieve our bad passwords
            SQL = "SELECT BadPassword FROM [BadPasswords] ORDER BY LEN(BadPassword) DESC"
            SQLcmd = New SqlCommand(SQL, SQLconn)
            SQLcmdReader = SQLcmd.ExecuteReader()

            If SQLcmdReader.HasRows Then
                While SQLcmdReader.Read
                    badPasswordsArray.Add(SQLcmdReader("BadPassword").ToString)
                End While
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Applies the user's saved column visibility for the search grid ("S"). With no saved row, the
    ''' grid keeps its own column defaults. Title is always made visible.
    ''' </summary>
    Public Sub QueryHomePageColumns()

        Dim dt As New DataTable
        dt = PasswordList.QueryHomePageColumns("S")
        If dt.Rows.Count = 0 Then
            'Nothing to do here
        Else

            Dim dr As DataRow
            For Each dr In dt.Rows
                SearchPasswordsGrid.MasterTableView.GetColumn("Title").Visible = True
                SearchPasswordsGrid.MasterTableView.GetColumn("UserName").Visible = dr("UserName_Visible")
                SearchPasswordsGrid.MasterTableView.GetColumn("Description").Visible = dr("Description_Visible")
                SearchPasswordsGrid.MasterTableView.GetColumn("AccountType").Visible = dr("AccountType_Visible")
                ' ShowIconForURLFields picks which of the two URL columns takes the saved URL
                ' flag. The other column is hidden, so at most one of them shows.
                If Session("ShowIconForURLFields") = True Then
                    SearchPasswordsGrid.MasterTableView.GetColumn("URLColumn").Visible = dr("URL_Visible")
                    SearchPasswordsGrid.MasterTableView.GetColumn("URLColumn2").Visible = False
                Else
                    SearchPasswordsGrid.MasterTableView.GetColumn("URLColumn").Visible = False
                    SearchPasswordsGrid.MasterTableView.GetColumn("URLColumn2").Visible = dr("URL_Visible")
                End If
                SearchPasswordsGrid.MasterTableView.GetColumn("Password").Visible = dr("Password_Visible")
                SearchPasswordsGrid.MasterTableView.GetColumn("PasswordStrength").Visible = dr("PasswordStrength_Visible")
                SearchPasswordsGrid.MasterTableView.GetColumn("ExpiryDate").Visible = dr("ExpiryDate_Visible")
                SearchPasswordsGrid.MasterTableView.GetColumn("TreePath").Visible = dr("TreePath_Visible")
            Next

        End If

        dt.Clear()
        dt.Dispose()
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Relies on Session("SiteID") having been set by PopulateFields. Site "0" is shown as Internal
    ''' without a query. Otherwise every site is read and matched to SiteID as text, and if none
    ''' matches the label keeps its previous text.
    ''' </summary>
    Public Sub QuerySites()

        If Session("SiteID") = "0" Then
            SiteLocation.Text = "Internal"
        Else
            Dim dt As DataTable
            dt = Passwordstate.SiteLocation.QuerySiteLocations(New String() {""})

            Dim dr As DataRow
            For Each dr In dt.Rows
                If dr("SiteID").ToString = Session("SiteID") Then
                    SiteLocation.Text = dr("SiteLocation").ToString
                End If
            Next

            dt.Dispose()
        End If

    End Sub

#Region " Folder Documents "

    ''' <summary>
    ''' NeedDataSource fires on the first bind and on every Rebind, so the grid reloads from the
    ''' database for the folder in Session("PasswordListID") each time.
    ''' </summary>
    Protected Sub RadGrid1_NeedDataSource(source As Object, e As Telerik.Web.UI.GridNeedDataSourceEventArgs) Handles RadGrid1.NeedDataSource
        Get_RadGrid1_Data()
    End Sub

    Protected Sub Get_RadGrid1_Data()

        Try

            Dim dt As New DataTable
            dt = Document.QueryPasswordListDocuments(Session("PasswordListID"))
            RadGrid1.DataSource = dt

            Dim MyBoundFieldModified As Telerik.Web.UI.GridBoundColumn = RadGrid1.Columns.FindByUniqueName("Modified")
            ' The Modified column shows dates in the user's own culture when one is set, and
            ' otherwise in the fallback CultureInfo from Session. For "en-US", ShortDatePattern is
            ' "M/d/yyyy", which gives the format "{0:M/d/yyyy}".
            If Session("UserCultureInfo").ToString <> "" Then
                Dim OurDateFormat As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo(Session("UserCultureInfo").ToString, False).DateTimeFormat
                MyBoundFieldModified.DataFormatString = "{0:" & OurDateFormat.ShortDatePattern & "}"
            Else
                Dim OurDateFormat As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo(Session("CultureInfo").ToString, False).DateTimeFormat
                MyBoundFieldModified.DataFormatString = "{0:" & OurDateFormat.ShortDatePattern & "}"
            End If

            dt.Dispose()
            dt = Nothing

        Catch ex As Exception
            ' The failure is logged rather than raised, so the page still renders.
            HttpContext.Current.Session("ErrorCode") = ex.Message
            HttpContext.Current.Session("stacktrace") = ex.StackTrace
            Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace, "Error")
        End Try

    End Sub

    Protected Sub RadGrid2_NeedDataSource(source As Object, e As Telerik.Web.UI.GridNeedDataSourceEventArgs) Handles RadGrid2.NeedDataSource
        Get_RadGrid2_Data()
    End Sub

    Protected Sub Get_RadGrid2_Data()

        Try

            Dim dt As New DataTable
            dt = ExternalLink.QueryFolderExternalLinks(Session("PasswordListID"))
            RadGrid2.DataSource = dt

            dt.Dispose()
            dt = Nothing

        Catch ex As Exception
            ' Failures are handled as in Get_RadGrid1_Data: logged, not raised.
            HttpContext.Current.Session("ErrorCode") = ex.Message
            HttpContext.Current.Session("stacktrace") = ex.StackTrace
            Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Reduces the filter menu to the eleven listed operators. The index advances only when an item
    ''' is kept, because RemoveAt shifts the next item into the same slot. For [NoFilter, Between,
    ''' Contains]: i=0 keeps NoFilter; i=1 removes Between, and Contains moves to slot 1, where it
    ''' is kept; i=2 then ends the loop.
    ''' </summary>
    Private Sub RadGrid1_Init(sender As Object, e As EventArgs) Handles RadGrid1.Init
        Dim filterMenu As Telerik.Web.UI.GridFilterMenu = RadGrid1.FilterMenu
        Dim i As Integer = 0

        While i < filterMenu.Items.Count
            If filterMenu.Items(i).Text = "NoFilter" Or filterMenu.Items(i).Text = "Contains" Or filterMenu.Items(i).Text = "DoesNotContain" Or filterMenu.Items(i).Text = "StartsWith" Or filterMenu.Items(i).Text = "EndsWith" Or filterMenu.Items(i).Text = "EqualTo" Or filterMenu.Items(i).Text = "NotEqualTo" Or filterMenu.Items(i).Text = "GreaterThan" Or filterMenu.Items(i).Text = "LessThan" Or filterMenu.Items(i).Text = "GreaterThanOrEqualTo" Or filterMenu.Items(i).Text = "LessThanOrEqualTo" Then
                i += 1
            Else
                filterMenu.Items.RemoveAt(i)
            End If
        End While
    End Sub

    ''' <summary>
    ''' Applies the same reduction as RadGrid1_Init to the external links grid.
    ''' </summary>
    Private Sub RadGrid2_Init(sender As Object, e As EventArgs) Handles RadGrid2.Init
        Dim filterMenu2 As Telerik.Web.UI.GridFilterMenu = RadGrid2.FilterMenu
        Dim j As Integer = 0

        While j < filterMenu2.Items.Count
            If filterMenu2.Items(j).Text = "NoFilter" Or filterMenu2.Items(j).Text = "Contains" Or filterMenu2.Items(j).Text = "DoesNotContain" Or filterMenu2.Items(j).Text = "StartsWith" Or filterMenu2.Items(j).Text = "EndsWith" Or filterMenu2.Items(j).Text = "EqualTo" Or filterMenu2.Items(j).Text = "NotEqualTo" Or filterMenu2.Items(j).Text = "GreaterThan" Or filterMenu2.Items(j).Text = "LessThan" Or filterMenu2.Items(j).Text = "GreaterThanOrEqualTo" Or filterMenu2.Items(j).Text = "LessThanOrEqualTo" Then
                j += 1
            Else
                filterMenu2.Items.RemoveAt(j)
            End If
        End While
    End Sub

    ''' <summary>
    ''' The item value is DocumentID¿DocumentName¿PasswordListID¿PasswordList, as set in
    ''' RadGrid1_ItemDataBound; only elements 0 and 1 are read here. The branch is chosen by the
    ''' item's display text, so renaming a menu item changes which action it runs.
    ''' </summary>
    Protected Sub RadMenu1_ItemClick(sender As Object, e As Telerik.Web.UI.RadMenuEventArgs)

        Dim MenuItemList As String = e.Item.Value
        Dim arrList As String() = MenuItemList.Split(CChar("¿"))
        Dim strTextValue As String = e.Item.Text

        If strTextValue = "Download Document" Then
            ' Download and upload only store the id in Session and register a client script. No
            ' file is sent or received in this postback.
            Session("DocumentID") = arrList(0)
            Dim OpenOptions_DownloadDocumentString As String = "initiateDownloadDocument();"
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", OpenOptions_DownloadDocumentString, True)

        ElseIf strTextValue = "Upload Updated Document" Then
            Session("DocumentID") = arrList(0)
            ' LinkID is emptied so that a value left by an earlier ViewDocuments or
            ' LinkedPasswords command does not carry over.
            Session("LinkID") = ""
            Dim OpenOptions_UploadDocumentString As String = "UploadUpdatedDocument();"
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", OpenOptions_UploadDocumentString, True)

        ElseIf strTextValue = "Edit Properties" Then
            Session("DocumentID") = arrList(0)
            Session("LinkID") = ""
            Dim NavString As String = "/passwords/documents/editdocument.aspx?PasswordListDocument=True&Folder=True&LinkID="
            Dim builder_EditDocument As String = "top.openMyRadWindow('" & NavString & "', 600, 410);"
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", builder_EditDocument, True)

        ElseIf strTextValue = "Delete" Then
            ' The delete runs in this postback, using the id (element 0) and the name (element 1),
            ' and the documents grid is then reloaded.
            DeleteDocument(CInt(arrList(0)), arrList(1))
            Get_RadGrid1_Data()
            RadGrid1.Rebind()
        End If

    End Sub

    ''' <summary>
    ''' The item value is LinkID¿Description from RadGrid2_ItemDataBound. Only the LinkID is used,
    ''' either as ExternalLinkID for the edit window or as the id to delete.
    ''' </summary>
    Protected Sub RadMenu2_ItemClick(sender As Object, e As Telerik.Web.UI.RadMenuEventArgs)

        Dim MenuItemList As String = e.Item.Value
        Dim arrList As String() = MenuItemList.Split(CChar("¿"))
        Dim strTextValue As String = e.Item.Text

        If strTextValue = "Edit Properties" Then
            Session("ExternalLinkID") = arrList(0)
            Dim NavString As String = "/passwords/externallinks/editfolderlink.aspx"
            Dim builder_EditLink As String = "top.openMyRadWindow('" & NavString & "', 600, 410);"
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", builder_EditLink, True)

        ElseIf strTextValue = "Delete" Then
            ExternalLink.DeleteExternalLink(CInt(arrList(0)))
            Get_RadGrid2_Data()
            RadGrid2.Rebind()
        End If

    End Sub

    Public Sub DeleteDocument(ByVal DocumentID As Integer, ByVal DocumentName As String)
        ' The folder id and name come from Session, so they belong to the folder PopulateFields
        ' loaded.
        Document.DeletePasswordListDocument(DocumentID, Session("PasswordListID"), Session("PasswordList"), DocumentName, True)
    End Sub

    ''' <summary>
    ''' Builds each document row's menu value and applies three independent checks. View-only folder
    ''' rights disable the editing items but keep Download. Turning documents off through
    ''' Session("AllowDocuments") disables all four items. PassiveNode disables the editing items
    ''' without a tooltip. A later check only adds to what an earlier one disabled.
    ''' </summary>
    Protected Sub RadGrid1_ItemDataBound(sender As Object, e As Telerik.Web.UI.GridItemEventArgs) Handles RadGrid1.ItemDataBound

        Try
            If TypeOf e.Item Is Telerik.Web.UI.GridDataItem Then

                Dim RadMenu1 As Telerik.Web.UI.RadMenu = CType(e.Item.FindControl("RadMenu1"), Telerik.Web.UI.RadMenu)

                ' Both Session values must already be set when the grid binds; a missing one
                ' raises NullReferenceException, which the Catch below handles.
                Dim PasswordList As String = Session("PasswordList").ToString
                Dim strDocumentName As String = DirectCast(e.Item, Telerik.Web.UI.GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("DocumentName").ToString
                Dim strDocumentID As String = DirectCast(e.Item, Telerik.Web.UI.GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("DocumentID").ToString
                Dim strPasswordListID As String = Session("PasswordListID").ToString
                Dim MenuItemValue As String = strDocumentID & "¿" & strDocumentName & "¿" & strPasswordListID & "¿" & PasswordList

                RadMenu1.FindItemByText("Edit Properties").Value = MenuItemValue
                RadMenu1.FindItemByText("Delete").Value = MenuItemValue
                RadMenu1.FindItemByText("Download Document").Value = MenuItemValue
                RadMenu1.FindItemByText("Upload Updated Document").Value = MenuItemValue

                If Session("FolderPermissions") = "V" Then
                    RadMenu1.FindItemByText("Edit Properties").Enabled = False
                    RadMenu1.FindItemByText("Delete").Enabled = False
                    RadMenu1.FindItemByText("Upload Updated Document").Enabled = False

                    RadMenu1.FindItemByText("Edit Properties").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."
                    RadMenu1.FindItemByText("Delete").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."
                    RadMenu1.FindItemByText("Upload Updated Document").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."
                End If

                If Session("AllowDocuments") = "False" Then
                    RadMenu1.FindItemByText("Download Document").Enabled = False
                    RadMenu1.FindItemByText("Upload Updated Document").Enabled = False
                    RadMenu1.FindItemByText("Edit Properties").Enabled = False
                    RadMenu1.FindItemByText("Delete").Enabled = False

                    RadMenu1.FindItemByText("Download Document").ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"
                    RadMenu1.FindItemByText("Upload Updated Document").ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"
                    RadMenu1.FindItemByText("Edit Properties").ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"
                    RadMenu1.FindItemByText("Delete").ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"
                End If

                If Session("PassiveNode") = True Then
                    RadMenu1.FindItemByText("Edit Properties").Enabled = False
                    RadMenu1.FindItemByText("Delete").Enabled = False
                    RadMenu1.FindItemByText("Upload Updated Document").Enabled = False
                End If

            End If

        Catch ex As Exception
            ' Handled the same way as in RadGrid2_ItemDataBound: an invalid date message goes to
            ' the date error page, and anything else is logged while binding continues.
            If ex.Message.Contains("'Date' is not valid") Then
                'We need to ensure our dates are not all jacked up and causing the error page.
                Response.Redirect("/error/dateerror.aspx")
            Else
                HttpContext.Current.Session("ErrorCode") = ex.Message
                HttpContext.Current.Session("stacktrace") = ex.StackTrace
                Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace, "Error")
            End If
        End Try

    End Sub


#End Region


End Class
