Imports System.Data.Odbc
Imports Telerik.Web.UI
Imports System.Data
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Configuration
Imports System.Globalization
Imports Passwordstate

Partial Public Class passwords_shared_folder
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub SearchPasswordsGrid_NeedDataSource(ByVal source As Object, ByVal e As Telerik.Web.UI.GridNeedDataSourceEventArgs) Handles SearchPasswordsGrid.NeedDataSource
        ' Any value other than "5" in BadPasswordStrengthIndicator calls ReturnBadPasswordsArray
        ' before searching; "5" skips it.
        If Session("BadPasswordStrengthIndicator") <> "5" Then ReturnBadPasswordsArray()
        ' A search term saved in session under RadFilter_SearchTerm overrides whatever the combo
        ' box held. The grid therefore re-runs the last search on every rebind, including the
        ' Rebind calls made by the menu actions below.
        If Session("RadFilter_SearchTerm") <> "" Then RadComboBox1.Text = Session("RadFilter_SearchTerm")

        Dim PasswordsDatatable As New DataTable

        ' With no search term the grid is bound to an empty string array, so it shows no rows and
        ' no database search runs. The erase button is shown only when a search term is present.
        If RadComboBox1.Text = "" Then
            SearchPasswordsGrid.DataSource = New String() {}
            EraseButton.Visible = False
        Else
            ' The search covers the term and the lists in PasswordListsToSearch. The returned
            ' DataTable becomes the grid's data source.
            PasswordsDatatable = Password.SearchAllPasswords(RadComboBox1.Text, PasswordListsToSearch)

            ' Populate data grid
            SearchPasswordsGrid.DataSource = PasswordsDatatable
            EraseButton.Visible = True
        End If
        PasswordsDatatable.Dispose()
        PasswordsDatatable = Nothing

        ' The ExpiryDate column's format string is rebuilt on each data request from the user's
        ' culture, or from the session's default culture when the user has none. For example,
        ' "en-GB" gives ShortDatePattern "dd/MM/yyyy", so the format becomes "{0:dd/MM/yyyy}".
        ' Passing False to CultureInfo ignores machine-level overrides of that culture's settings.
        Dim myColumn As GridBoundColumn = DirectCast(SearchPasswordsGrid.Columns.FindByUniqueName("ExpiryDate"), GridBoundColumn)
        If Not Session("UserCultureInfo").ToString = "" Then
            Dim MyCultureInfo As New CultureInfo(Session("UserCultureInfo").ToString, False)
            Dim MyDateFormatInfo As DateTimeFormatInfo = MyCultureInfo.DateTimeFormat
            myColumn.DataFormatString = "{0:" & MyDateFormatInfo.ShortDatePattern & "}"
        Else
            Dim MyCultureInfo As New CultureInfo(Session("CultureInfo").ToString, False)
            Dim MyDateFormatInfo As DateTimeFormatInfo = MyCultureInfo.DateTimeFormat
            myColumn.DataFormatString = "{0:" & MyDateFormatInfo.ShortDatePattern & "}"
        End If

        ' The startup script runs in the browser after the response loads, hiding the loading
        ' animation once the grid has been bound.
        Dim myJavaScript As String = "HideLoadingAnimation();"
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavaScript", myJavaScript, True)
    End Sub

    ''' <summary>
    ''' Maps the numeric PagerStyle preference to a pager mode: 0 gives next/prev plus numbers, 1
    ''' adds the advanced controls, and 2 gives numbers only. Any other value leaves the grid's
    ''' current mode unchanged.
    ''' </summary>
    Sub ApplyScreenCustomisations()
        Select Case Session("PagerStyle")
            Case 0
                SearchPasswordsGrid.MasterTableView.PagerStyle.Mode = GridPagerMode.NextPrevAndNumeric
            Case 1
                SearchPasswordsGrid.MasterTableView.PagerStyle.Mode = GridPagerMode.NextPrevNumericAndAdvanced
            Case 2
                SearchPasswordsGrid.MasterTableView.PagerStyle.Mode = GridPagerMode.NumericPages
        End Select

        ' HomePage_Records of "0" turns paging off and shows every row. Any other value is
        ' converted implicitly to the page size, so "25" gives 25 rows per page.
        If Session("HomePage_Records") <> "0" Then
            SearchPasswordsGrid.PageSize = Session("HomePage_Records")
            SearchPasswordsGrid.AllowPaging = True
        Else
            SearchPasswordsGrid.AllowPaging = False
        End If

    End Sub

    ''' <summary>
    ''' Adjusts columns just before rendering, so the changes apply whatever binding happened
    ''' earlier in the request.
    ''' </summary>
    Protected Sub SearchPasswordsGrid_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchPasswordsGrid.PreRender
        'If we are impersonating a user, then we hide the Password column
        If Session("ImpersonatingUser") = "True" Then
            SearchPasswordsGrid.MasterTableView.GetColumn("Password").Visible = False
        End If

        ' AccountType cells are left-aligned when the account type label is shown beside the icon,
        ' and centred otherwise.
        If Session("ShowAccountTypeLabel") = True Then
            SearchPasswordsGrid.MasterTableView.GetColumn("AccountType").HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            SearchPasswordsGrid.MasterTableView.GetColumn("AccountType").ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Else
            SearchPasswordsGrid.MasterTableView.GetColumn("AccountType").HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            SearchPasswordsGrid.MasterTableView.GetColumn("AccountType").ItemStyle.HorizontalAlign = HorizontalAlign.Center
        End If

    End Sub

    ''' <summary>
    ''' Looks up the credentials for a host and password. For each returned row it writes a host
    ''' audit entry and registers a script that opens the row's LaunchURL in the browser. It is
    ''' reached from the menu handler when the remote session launcher page is bypassed.
    ''' </summary>
    Sub LaunchRemoteSession(ByVal HostID As String, ByVal PasswordID As String, ByVal BrowserBased As Boolean, ByVal AccountType As String)
        Dim HostName, HostType, OperatingSystem, RemoteConnectionType, RemoteConnectionParameters As String
        Dim GenerateKiTTYLauncher As Boolean = False
        HostName = "" : HostType = "" : OperatingSystem = "" : RemoteConnectionType = "" : RemoteConnectionParameters = ""
        Dim RemoteConnectionPortNumber As String = "" : Dim HostTitle As String : Dim LaunchURL As String = ""

        Dim dtCredentials As New DataTable
        Dim numberOfHosts As Integer = 0

        ' The account type is compared in lower case, so "MS SQL Server" and "ms sql server" both
        ' select the query variant with True as its last argument.
        If AccountType.ToLower = "ms sql server" Then
            dtCredentials = RemoteSessionCredential.QueryLocalAccountCredentialsForHost(HostID, BrowserBased, True, PasswordID, True)
        Else
            dtCredentials = RemoteSessionCredential.QueryLocalAccountCredentialsForHost(HostID, BrowserBased, True, PasswordID, False)
        End If

        numberOfHosts = dtCredentials.Rows.Count
        Dim drCredentials As DataRow
        For Each drCredentials In dtCredentials.Rows
            ' HostID is overwritten with the value from each row, so the audit call below records
            ' the host of that row.
            HostID = drCredentials("HostID").ToString
            HostName = drCredentials("HostName").ToString
            HostType = drCredentials("HostType").ToString
            OperatingSystem = drCredentials("OperatingSystem").ToString
            RemoteConnectionType = drCredentials("RemoteConnectionType").ToString
            RemoteConnectionPortNumber = drCredentials("RemoteConnectionPortNumber").ToString
            RemoteConnectionParameters = drCredentials("RemoteConnectionParameters").ToString
            LaunchURL = drCredentials("LaunchURL").ToString
            If HostType = "Linux" Or HostType = "Unix" Then GenerateKiTTYLauncher = True

            ' Build auditing string
            Dim strAudit As String = "" : HostTitle = drCredentials("HostTitle").ToString
            ' The audit text names the host title in brackets only when one exists. For example,
            ' host "srv01" with title "Web" gives "...to Host 'srv01' (Web) using credential 'path
            ' -> user'.".
            If Not HostTitle = "" Then
                strAudit = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection to Host '" & HostName & "' (" & HostTitle & ") using credential '" & drCredentials("TreePath").ToString & " -> " & drCredentials("UserName").ToString & "'."
            Else
                strAudit = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection to Host '" & HostName & "' using credential '" & drCredentials("TreePath").ToString & " -> " & drCredentials("UserName").ToString & "'."
            End If
            Audit.AddHostAuditing("Remote Session Connection", strAudit, drCredentials("PasswordListID").ToString(), drCredentials("PasswordID").ToString(), HostID)

            ' The RSL_ session keys written by the menu handler for the launcher page are cleared.
            ' They are cleared again after the loop, so they are also removed when no rows come
            ' back.
            Session.Remove("RSL_PasswordID")
            Session.Remove("RSL_HostID")
            Session.Remove("RSL_SiteID")
            Session.Remove("RSL_AccountType")

            Dim strScript As String = "openConnection('" & LaunchURL & "');"

            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", strScript, True)

        Next drCredentials

        ' Remove Session Variable
        Session.Remove("RSL_PasswordID")
        Session.Remove("RSL_HostID")
        Session.Remove("RSL_SiteID")
        Session.Remove("RSL_AccountType")

        ' tidy up
        dtCredentials.Dispose()

    End Sub

    ''' <summary>
    ''' Every menu item's Value is a "¿"-delimited string describing one password row. From the uses
    ''' below: 0 is PasswordID, 1 Title, 2 password list name, 3 PasswordListID, 4 goes to
    ''' ToggleFavoriteStatus, 5 LinkID and 6 Permission. Positions 7 and 8 go where the linked
    ''' delete passes UserName and Description, 11 goes to check-in, 12 is the private-list value,
    ''' 13 HostID, 14 account type and 15 the checkout flag. The item's Text picks the action.
    ''' </summary>
    Protected Sub SearchPasswordsRadMenu_ItemClick(ByVal sender As Object, ByVal e As Telerik.Web.UI.RadMenuEventArgs)

        Dim MenuItemInfo As String = e.Item.Value
        Dim MenuItemArray() As String = MenuItemInfo.Split(New Char() {"¿"c})
        ' Every action sets Description from position 1. A value with fewer than two parts throws
        ' here, before any action runs.
        Session("Description") = MenuItemArray(1)

        Select Case e.Item.Text
            Case "Check-In Password"
                ' The row's password and list become the session's current ones before check-in,
                ' and the grid is rebound so the row's status refreshes.
                Session("PasswordID") = MenuItemArray(0) : Session("PasswordListID") = MenuItemArray(3)
                Password.CheckInPassword(Session("PasswordID"), Session("PasswordListID"), MenuItemArray(5), MenuItemArray(11))

                SearchPasswordsGrid.Rebind()

                'Leave the following code in, as other CheckIn/Out logic is contained within the JavaScript "ShowCheckInConfirmation"
                Dim confirmJavascript As String = "displayPopupMessage('Password Checked Back In.');"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "MyJavaScript", confirmJavascript, True)

            Case "Copy or Move to Different Password List"
                Session("PrivatePasswordList") = MenuItemArray(12)

                ' The page's current list ID is kept in PasswordFolderID before PasswordListID is
                ' replaced with the row's own list. The popup page then sees the row's list while
                ' the folder's ID is still held. Most of the cases below repeat this pattern.
                Session("PasswordFolderID") = Session("PasswordListID")
                Session("PasswordID") = MenuItemArray(0)
                Session("PasswordListID") = MenuItemArray(3)
                Dim jsString As String = "top.openMyRadWindow('/passwords/shared/copymove.aspx?NavFrom=PasswordsHome', 580, 650);"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", jsString, True)

            Case "Copy or Email Password Permalink"
                Session("PasswordFolderID") = Session("PasswordListID")
                Session("PasswordID") = MenuItemArray(0)
                Session("PasswordListID") = MenuItemArray(3)
                Session("Title") = MenuItemArray(1)
                Dim jsString As String = "top.openMyRadWindow('/passwords/shared/emailpasswordlink.aspx', 715, 500);"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", jsString, True)

            Case "Remote Session Launcher with these Credentials"
                ' Checkout runs only when position 15 is "True". SQL Server accounts read the
                ' SQL-prefixed checkout session values, and other accounts read the plain ones.
                ' The password is checked out only when no checkout user is recorded in session
                ' after the settings query.
                If MenuItemArray(15) = "True" Then
                    If MenuItemArray(14).ToLower = "ms sql server" Then
                        Password.QueryPasswordCheckOutSettings(MenuItemArray(0), True)

                        If Session("SQLCheckOutUserID") <> "" Then
                            If Session("SQLCheckOutUserID").ToString.ToLower <> Session("UserID") Then
                            End If
                        Else
                            Password.CheckOutPassword(MenuItemArray(0), MenuItemArray(3), Session("SQLCheckInHour"), Session("SQLCheckInMin"), Session("SQLLinkID"))
                        End If
                    Else
                        Password.QueryPasswordCheckOutSettings(MenuItemArray(0), False)

                        If Session("CheckOutUserID") <> "" Then
                            If Session("CheckOutUserID").ToString.ToLower <> Session("UserID") Then
                            End If
                        Else
                            Password.CheckOutPassword(MenuItemArray(0), MenuItemArray(3), Session("CheckInHour"), Session("CheckInMin"), Session("LinkID"))
                        End If
                    End If
                End If

                ' Resets this session flag to "False" before either launch path runs.
                Session("LinkedCredentialsFound") = "False"

                'If default RSL type is Browsed Based, then jump to launcher screen, OR if user can only launch using Browser
                Dim RSLWinLauncherScreen As Boolean = False
                ' When both browser-based and client launching are allowed, the user's DefaultRSL
                ' preference decides. When only browser launching is allowed, the launcher screen
                ' is used. Otherwise the session is launched directly.
                If Session("BrowserRSL") = True And Session("ClientRSL") = True Then
                    RSLWinLauncherScreen = Session("DefaultRSL")
                Else
                    If Session("BrowserRSL") = True Then
                        RSLWinLauncherScreen = True
                    Else
                        RSLWinLauncherScreen = False
                    End If
                End If

                ' PasswordListID is restored from PasswordFolderID; this case does not write
                ' PasswordFolderID itself.
                Session("PasswordListID") = Session("PasswordFolderID")

                ' Any SiteID other than "0" forces the launcher screen, whatever the
                ' browser/client settings chose.
                If Session("SiteID") <> "0" Then RSLWinLauncherScreen = True

                If RSLWinLauncherScreen = True Then
                    ' The launcher page receives the password, host, site and account type through
                    ' these RSL_ session keys. LaunchRemoteSession removes the same keys.
                    Session("RSL_PasswordID") = MenuItemArray(0)
                    Session("RSL_HostID") = MenuItemArray(13)
                    Session("RSL_SiteID") = Session("SiteID")
                    Session("RSL_AccountType") = MenuItemArray(14)
                    Dim jsString As String = "window.open('/hosts/launchfrompasswordstab.aspx');"
                    ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", jsString, True)
                Else
                    ' The direct path passes False for BrowserBased, with the host and account
                    ' type taken from positions 13 and 14.
                    LaunchRemoteSession(MenuItemArray(13), MenuItemArray(0), False, MenuItemArray(14))
                End If

            Case "Send Self Destruct Message"
                Session("PasswordFolderID") = Session("PasswordListID")
                Session("PasswordID") = MenuItemArray(0)
                Session("PasswordListID") = MenuItemArray(3)
                ' Passing True to Redirect ends the current response, so nothing after this case
                ' runs in this request.
                Response.Redirect("/selfdestructcreate/default.aspx?NavFrom=Folder", True)

            Case "View Individual Password Permissions"
                Session("PasswordFolderID") = Session("PasswordListID")
                Session("Title") = MenuItemArray(1)
                Session("PasswordID") = MenuItemArray(0)
                Session("PasswordListID") = MenuItemArray(3)
                Response.Redirect("viewpasswordpermissions.aspx?NavFrom=PasswordsHome&ScreenWidth=" & Request.QueryString("ScreenWidth"))

            Case "View & Compare History of Changes"
                Session("PasswordListID") = MenuItemArray(3)
                Session("PasswordID") = MenuItemArray(0)
                ' The history popup gets the row's list and password through session, not the
                ' query string.
                Dim jsString As String = "top.openMyRadWindow('/passwords/shared/viewhistory.aspx?NavFrom=PasswordsHone', 820, 550);"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", jsString, True)

            Case "View Linked Passwords"
                Session("PasswordFolderID") = Session("PasswordListID")
                Session("PasswordListID") = MenuItemArray(3)
                Session("PasswordID") = MenuItemArray(0)
                ' Linked-password and document views also receive the row's LinkID. The document
                ' view additionally receives its permission from position 6.
                Session("LinkID") = MenuItemArray(5)
                Session("Title") = MenuItemArray(1)
                Dim jsString As String = "top.openMyRadWindow('/passwords/shared/viewlinkedpasswords.aspx', 850, 420);"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", jsString, True)

            Case "View Documents"
                Session("PasswordFolderID") = Session("PasswordListID")
                Session("Title") = MenuItemArray(1)
                Session("PasswordID") = MenuItemArray(0)
                Session("PasswordListID") = MenuItemArray(3)
                Session("LinkID") = MenuItemArray(5)
                Session("Permission") = MenuItemArray(6)
                Response.Redirect("/passwords/documents/passworddocuments.aspx?NavFrom=PasswordsHome")

            Case "View Password Reset Dependencies"
                Session("PasswordFolderID") = Session("PasswordListID")
                Session("PasswordID") = MenuItemArray(0)
                Session("PasswordListID") = MenuItemArray(3)
                Response.Redirect("viewdependencies.aspx?NavFrom=PasswordsHome")

            Case "Delete"
                ' When the linked-delete setting is on and the row has a LinkID, every password
                ' sharing that LinkID is moved to the recycle bin, the clicked one included.
                ' Without a LinkID, or with the setting off, only the clicked row is moved, using
                ' its menu values.
                If Session("SyncLinkedPasswordDeleteStatus") = True And Not MenuItemArray(5) = "" Then
                    Dim strSQL As String = ""
                    ' The connection string from configuration is prefixed with an ODBC driver
                    ' name. The "?" placeholder below is filled positionally, as ODBC commands
                    ' require, so the LinkID is never concatenated into the SQL.
                    Dim cn As New OdbcConnection("Driver=FreeTDS;" & ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                    Dim cmd As OdbcCommand
                    Dim dr As OdbcDataReader
                    cn.Open()

                    strSQL = "SELECT Passwords.PasswordID, Passwords.Title, PasswordLists.PasswordList, Passwords.PasswordListID, Passwords.UserName, Passwords.Description "
                    strSQL += "FROM [Passwords] "
                    strSQL += "INNER JOIN [PasswordLists] ON PasswordLists.PasswordListID = Passwords.PasswordListID "
                    strSQL += "WHERE (Passwords.LinkID = ?)"
                    cmd = New OdbcCommand(strSQL, cn)
                    cmd.Parameters.AddWithValue("LinkID", MenuItemArray(5))
                    dr = cmd.ExecuteReader()
                    If dr.HasRows = True Then
                        While dr.Read()
                            ' Each linked record is moved using its own database values rather
                            ' than the menu values, since the other records can belong to
                            ' different lists.
                            Password.MovePasswordRecycleBin(dr("PasswordID"), dr("Title").ToString, dr("PasswordList").ToString, dr("PasswordListID").ToString, dr("UserName").ToString, dr("Description").ToString)
                        End While
                    End If

                    dr.Dispose()
                    cmd.Dispose()
                    cn.Dispose()
                Else
                    Password.MovePasswordRecycleBin(MenuItemArray(0), MenuItemArray(1), MenuItemArray(2), MenuItemArray(3), MenuItemArray(7), MenuItemArray(8))
                End If

                ' Rebind raises NeedDataSource again, so the search re-runs and deleted rows
                ' disappear.
                SearchPasswordsGrid.Rebind()

            Case "Toggle Favorite Status"
                Password.ToggleFavoriteStatus(MenuItemArray(0), MenuItemArray(4))
                SearchPasswordsGrid.Rebind()
            Case "Unlink Password"
                Password.UnlinkPassword(MenuItemArray(0), MenuItemArray(5))
                SearchPasswordsGrid.Rebind()
            Case "Unlink & Delete Password"
                ' The password is unlinked first, then only this record is moved to the recycle
                ' bin using its menu values.
                Password.UnlinkPassword(MenuItemArray(0), MenuItemArray(5))
                Password.MovePasswordRecycleBin(MenuItemArray(0), MenuItemArray(1), MenuItemArray(2), MenuItemArray(3), MenuItemArray(7), MenuItemArray(8))
                SearchPasswordsGrid.Rebind()
            Case "Expire Password Now"
                ' The row is expired in its own list (position 3), with "0" as the third argument.
                Password.ExpirePasswordNow(MenuItemArray(0), MenuItemArray(3), "0")
                SearchPasswordsGrid.Rebind()
        End Select

    End Sub

    ''' <summary>
    ''' Called when a username or password is copied to the clipboard. The hidden field carries
    ''' seven "¿"-delimited parts: copied field, title, description, PasswordID, list name, list ID
    ''' and username. The split and indexing happen before the Try block, so a value with fewer than
    ''' seven parts throws uncaught.
    ''' </summary>
    Protected Sub AddAuditEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fieldInfo As String = hiddenPasswordField.Value
        Dim fieldInfoArray() As String = fieldInfo.Split(New Char() {"¿"c})

        Dim FieldThatWasCopied As String = fieldInfoArray(0)
        Dim Title As String = fieldInfoArray(1)
        Dim Description As String = fieldInfoArray(2)
        Dim PasswordID As String = fieldInfoArray(3)
        Dim PasswordList As String = fieldInfoArray(4)
        Dim PasswordListID As String = fieldInfoArray(5)
        Dim strAuditTitle As String = ""
        Dim strAudit As String = ""
        Dim UserName As String = fieldInfoArray(6)
        Dim strDetails As String = ""
        Dim script As String = ""
        Dim PasswordExists As Boolean

        Try
            ' A copied password also notifies subscribers and, unless the session is a passive
            ' node, runs the one-time-access check. The grid is then rebound. Any other field
            ' value takes the UserName branch for the message text.
            If FieldThatWasCopied = "Password" Then
                strAuditTitle = "Password Copied to Clipboard"
                strAudit = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") copied the password for '" & Title & "' (" & PasswordList & ") to the clipboard. "

                ' Only non-empty fields are appended to the details. For example, title "Web",
                ' username "admin" and an empty description give "(Title = Web, UserName =
                ' admin).".
                strDetails = "(Title = " & Title
                If Not UserName = "" Then strDetails += ", UserName = " & UserName
                If Not Description = "" Then strDetails += ", Description = " & Description
                strAudit = strAudit & strDetails & ")."

                Email.NotifySubscribers("Password Copied To Clipboard", PasswordListID, PasswordList, PasswordID, Title, "")
                ' We do not want to check the password checkout workflow if using this function for a 'Passive Node'
                If HttpContext.Current.Session("PassiveNode") = False Then
                    PasswordExists = Password.CheckIfOneTimeAccess(PasswordID, Title, PasswordListID, PasswordList)
                End If
                SearchPasswordsGrid.Rebind()
            Else
                strAuditTitle = "UserName Copied to Clipboard"
                strAudit = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") copied the UserName for '" & Title & "' (" & PasswordList & ") to the clipboard. "

                strDetails = "(Title = " & Title
                If Not UserName = "" Then strDetails += ", UserName = " & UserName
                If Not Description = "" Then strDetails += ", Description = " & Description
                strAudit = strAudit & strDetails & ")."
            End If

            ' The audit entry is written only for "Password" or "UserName". Any other field value
            ' builds the text but records nothing.
            If FieldThatWasCopied = "Password" Or FieldThatWasCopied = "UserName" Then Audit.AddAuditing(strAuditTitle, strAudit, PasswordListID, PasswordID)

            ' The clipboard-clear script is registered after every successful call, whichever
            ' field was copied.
            script = "top.initiateClipboardClear();"
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "ClearClipboard", script, True)

        Catch ex As Exception
            ' Errors are kept in session and logged as debug data, not rethrown, so the postback
            ' completes without the clipboard-clear script.
            HttpContext.Current.Session("ErrorCode") = ex.Message
            HttpContext.Current.Session("stacktrace") = ex.StackTrace
            Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace, "Error")
        End Try

    End Sub

End Class
