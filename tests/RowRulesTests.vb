''' <summary>
''' What a search row's action menu offers (SearchPasswordsGrid_ItemDataBound): the user's rights on the
''' list, the list's options, the system settings and the session's kind, and the check-out state.
''' Each test changes the rows it needs for its own session and puts them back.
''' </summary>
Public Class RowRulesTests
    Implements IClassFixture(Of PageFixture)

    Private Const NoRights = "You do not have the required permissions to access this feature."
    Private Const BySetting = "A System Setting, in conjuction with your permissions, has disabled this menu item for your account."
    Private ReadOnly Fixture As PageFixture

    Public Sub New(fixture As PageFixture)
        Me.Fixture = fixture
    End Sub

    ''' <summary>
    ''' View users lose every changing item, and Expire Now too when the setting says so; Modify users keep
    ''' copying and expiring, and lose unlinking and deleting as the Modify setting's parts 1 and 2 say. The
    ''' compare screen follows EnableCompareScreen (5 = Modify only).
    ''' </summary>
    <Fact>
    Public Sub ViewAndModifyRightsLimitTheMenu()
        Fixture.AddPassword(3, "Rights View", "PasswordResetEnabled = 1, LinkID = 201")
        Fixture.AddPassword(2, "Rights Modify", "PasswordResetEnabled = 1, LinkID = 201")
        Dim page = Fixture.SearchWith(
            "UPDATE PasswordListsACL SET Permissions = CASE PasswordListID WHEN 3 THEN 'V' ELSE 'M' END WHERE UserID = 'demo' AND PasswordListID IN (2, 3);" &
            "UPDATE PasswordLists SET HidePasswords = 0 WHERE PasswordListID = 2;" &
            "UPDATE SystemSettings SET ModifyPermissions = 'True:False:False', EnableCompareScreen = 5, ExpireNowViewAccess = 0",
            "UPDATE PasswordListsACL SET Permissions = 'A' WHERE UserID = 'demo' AND PasswordListID IN (2, 3);" &
            "UPDATE PasswordLists SET HidePasswords = 1 WHERE PasswordListID = 2;" &
            "UPDATE SystemSettings SET ModifyPermissions = 'True:True:True', EnableCompareScreen = 16, ExpireNowViewAccess = 1",
            "Rights")

        For Each item In {"View Individual Password Permissions", "Copy or Move to Different Password List", "Delete", "Unlink Password", "Unlink & Delete Password", "Expire Password Now"}
            Assert.Equal("off:" & NoRights, page.ItemState("Rights View", item))
        Next
        Assert.Equal("off:" & BySetting, page.ItemState("Rights View", "View & Compare History of Changes"))
        Assert.Equal("on", page.ItemState("Rights View", "Toggle Favorite Status"))

        Assert.Equal("off:" & NoRights, page.ItemState("Rights Modify", "View Individual Password Permissions"))
        Assert.Equal("off:" & NoRights & " The System Setting for Modify rights does not allow deleting of records.", page.ItemState("Rights Modify", "Delete"))
        Assert.Equal("off:" & NoRights & " The System Setting for Modify rights does not allow editing of records.", page.ItemState("Rights Modify", "Unlink Password"))
        For Each item In {"Copy or Move to Different Password List", "Expire Password Now", "View & Compare History of Changes", "View Linked Passwords"}
            Assert.Equal("on", page.ItemState("Rights Modify", item))
        Next
    End Sub

    ''' <summary>A list that hides its values shows them to Admins only; others can't copy them away either.</summary>
    <Fact>
    Public Sub HiddenPasswordsShowOnlyToAdmins()
        Dim page = Fixture.SearchWith("Web Server 01")
        Assert.Equal("on", page.ItemState("Web Server 01", "Copy or Move to Different Password List"))
        Assert.Equal("on", page.ItemState("Web Server 01", "Send Self Destruct Message"))
        Assert.NotNull(page.RowElement("Web Server 01", "PasswordsCanBeViewed"))
        Assert.Null(page.RowElement("Web Server 01", "PasswordToBeHidden"))

        page = Fixture.SearchWith("UPDATE PasswordListsACL SET Permissions = 'M' WHERE UserID = 'demo' AND PasswordListID = 2",
                                  "UPDATE PasswordListsACL SET Permissions = 'A' WHERE UserID = 'demo' AND PasswordListID = 2", "Web Server 01")
        Dim hidden = "off:This feature is not available as your Administrator has hidden the value of Passwords from you."
        Assert.Equal(hidden, page.ItemState("Web Server 01", "Copy or Move to Different Password List"))
        Assert.Equal(hidden, page.ItemState("Web Server 01", "Send Self Destruct Message"))
        Assert.Null(page.RowElement("Web Server 01", "PasswordsCanBeViewed"))
        Assert.NotNull(page.RowElement("Web Server 01", "PasswordToBeHidden"))
    End Sub

    <Fact>
    Public Sub ImpersonationAllowsOnlyViewing()
        Dim page = Fixture.SearchWith("UPDATE Users SET ImpersonatingUser = 'True' WHERE UserID = 'demo'", "UPDATE Users SET ImpersonatingUser = '' WHERE UserID = 'demo'", "Web Server 01")
        For Each item In {"View & Compare History of Changes", "Toggle Favorite Status", "Copy or Move to Different Password List", "Delete", "Expire Password Now", "Remote Session Launcher with these Credentials"}
            Assert.Equal("off:You cannot use this feature when impersonating a user.", page.ItemState("Web Server 01", item))
        Next
        Assert.Equal("on", page.ItemState("Web Server 01", "View Documents"))
        Assert.DoesNotContain("Password", page.Headers())
    End Sub

    ''' <summary>A passive node allows no changes; a remote site's account can't send a password off the site.</summary>
    <Fact>
    Public Sub PassiveNodeAndRemoteSiteAccountsDisableItems()
        Dim page = Fixture.SearchWith("UPDATE SystemSettings SET PassiveNode = 1; UPDATE Users SET UserAccountSiteID = 1 WHERE UserID = 'demo'",
                                      "UPDATE SystemSettings SET PassiveNode = 0; UPDATE Users SET UserAccountSiteID = 0 WHERE UserID = 'demo'", "svc-backup")
        For Each item In {"Toggle Favorite Status", "Delete", "Unlink Password", "Unlink & Delete Password"}
            Assert.Equal("off", page.ItemState("Backup Service", item))
        Next
        For Each item In {"Copy or Move to Different Password List", "Send Self Destruct Message", "Copy or Email Password Permalink"}
            Assert.Equal("off:This feature is not available for Remote Site login accounts.", page.ItemState("Backup Service", item))
        Next
        Assert.Equal("on", page.ItemState("Backup Service", "View Linked Passwords"))
    End Sub

    ''' <summary>
    ''' Private lists have no permalinks or individual permissions; on lists that require a reason the launcher
    ''' is used from the password record only.
    ''' </summary>
    <Fact>
    Public Sub PrivateAndProvideReasonListsDisableItems()
        Dim page = Fixture.SearchWith("UPDATE PasswordLists SET PrivatePasswordList = 1 WHERE PasswordListID = 3; UPDATE PasswordLists SET ProvideAccessReason = 1 WHERE PasswordListID = 2",
                                      "UPDATE PasswordLists SET PrivatePasswordList = 0 WHERE PasswordListID = 3; UPDATE PasswordLists SET ProvideAccessReason = 0 WHERE PasswordListID = 2", "portal 01")
        Assert.Equal("off:You cannot use the Permalink functionality for Private Password Lists", page.ItemState("Intranet Portal", "Copy or Email Password Permalink"))
        Assert.Equal("off:You cannot set permissions on Private Password Lists", page.ItemState("Intranet Portal", "View Individual Password Permissions"))
        Assert.Equal("on", page.ItemState("Web Server 01", "Copy or Email Password Permalink"))
        Assert.Equal("off:As this Password List has the option 'Provide a Reason selected, you must open the password record and launch the session from there.",
                     page.ItemState("Web Server 01", "Remote Session Launcher with these Credentials"))
    End Sub

    ''' <summary>
    ''' Only the holder of a checked-out password can check it in; no one else can launch with it; passwords
    ''' that must be checked out can't be sent as self-destruct messages.
    ''' </summary>
    <Fact>
    Public Sub CheckOutStatesDecideCheckInAndLauncher()
        Dim page = Fixture.SearchWith("UPDATE PasswordLists SET RequiresCheckOut = 1 WHERE PasswordListID = 2;" &
                                      "UPDATE Passwords SET CheckOutUserID = 'viewer', CheckInAt = strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime', '+1 hours') WHERE PasswordID = 1",
                                      "UPDATE PasswordLists SET RequiresCheckOut = 0 WHERE PasswordListID = 2; UPDATE Passwords SET CheckOutUserID = NULL, CheckInAt = NULL WHERE PasswordID = 1",
                                      "Server")
        Assert.Equal("on", page.ItemState("Database Server", "Check-In Password"))
        Assert.Contains("UserID: demo", page.RowElement("Database Server", "CheckedOutToolTip").InnerHtml)
        Assert.Equal("hidden", page.ItemState("Web Server 01", "Check-In Password"))
        Assert.Contains("UserID: viewer", page.RowElement("Web Server 01", "CheckedOutToolTip").InnerHtml)
        Assert.Equal("off:The selected Credential is checked out to another user, and you cannot authenticate with it until it's checked back in.",
                     page.ItemState("Web Server 01", "Remote Session Launcher with these Credentials"))
        Assert.Equal("off:You cannot send Self Destruct Messages for passwords which have the Check Out option enabled.", page.ItemState("Web Server 01", "Send Self Destruct Message"))
    End Sub

    ''' <summary>
    ''' The launcher shows for credentials on a host only, when launching with matching passwords is on;
    ''' with the browser launcher as default and recording on, it warns that the session will be recorded.
    ''' </summary>
    <Fact>
    Public Sub LauncherShowsForHostCredentialsAndWarnsOfRecording()
        Const Launcher = "Remote Session Launcher with these Credentials"
        Fixture.AddPassword(2, "Sqlhost Server", "HostID = 1, AccountTypeID = 2")
        Dim page = Fixture.SearchWith("Server")
        Assert.Equal("on", page.ItemState("Web Server 01", Launcher))
        Assert.Equal("on", page.ItemState("Sqlhost Server", Launcher))
        Assert.Equal("hidden", page.ItemState("Database Server", Launcher))

        ' The browser launcher can't open SQL Server accounts.
        page = Fixture.SearchWith("UPDATE Users SET DefaultRSL = 1 WHERE UserID = 'demo'", "UPDATE Users SET DefaultRSL = 0 WHERE UserID = 'demo'", "Server")
        Assert.Equal("on:This Remote Session will be recorded.", page.ItemState("Web Server 01", Launcher))
        Assert.Contains("color:Red", page.MenuItem("Web Server 01", Launcher).GetAttribute("style"))
        Assert.Equal("hidden", page.ItemState("Sqlhost Server", Launcher))

        page = Fixture.SearchWith("UPDATE SystemSettings SET RSLMatchingPasswords = 0", "UPDATE SystemSettings SET RSLMatchingPasswords = 1", "Server")
        Assert.Equal("hidden", page.ItemState("Web Server 01", Launcher))
    End Sub

    <Fact>
    Public Sub SystemSettingsHideOrDisableItems()
        Dim page = Fixture.SearchWith("UPDATE SystemSettings SET ShowSelfDestructPassword = 0, ShowEmailPermalinks = 0, AllowDocuments = 0, EnableCompareScreen = 0",
                                      "UPDATE SystemSettings SET ShowSelfDestructPassword = 1, ShowEmailPermalinks = 1, AllowDocuments = 1, EnableCompareScreen = 16", "Web Server 01")
        Assert.Equal("hidden", page.ItemState("Web Server 01", "Send Self Destruct Message"))
        Assert.Equal("hidden", page.ItemState("Web Server 01", "Copy or Email Password Permalink"))
        Assert.StartsWith("off:This feature has been disabled by your ", page.ItemState("Web Server 01", "View Documents"))
        Assert.Equal("off:" & BySetting, page.ItemState("Web Server 01", "View & Compare History of Changes"))
    End Sub

End Class
