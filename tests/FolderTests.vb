''' <summary>Opening the folder page: properties, permission-model text and the buttons the user's rights allow.</summary>
Public Class FolderTests
    Implements IClassFixture(Of PageFixture)

    Private ReadOnly Fixture As PageFixture
    ''' <summary>
    ''' Tooltip that buttons carry when the user's rights on the folder forbid the feature.
    ''' </summary>
    Private Const Denied As String = "You do not have the appropriate permissions to this Folder for this feature."

    Public Sub New(fixture As PageFixture)
        Me.Fixture = fixture
    End Sub

    <Fact>
    Public Sub OpensTheDemoFolder()
        ' A new session opens folder 1, because that is demo's last viewed folder.
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        Assert.Equal("Folder - Demo Folder", page.Document.GetElementById("TitleLabel").TextContent)
        Assert.Equal("Internal", page.Text("SiteLocation"))
        Assert.Equal("1", page.Text("FolderID"))
        Assert.Equal("Demo Folder", page.Text("Folder"))
        Assert.Equal("Credentials for the demo environment.", page.Text("Description"))
        ' With no custom permalink, the folder id follows "fid=".
        Assert.Equal("http://127.0.0.1:8080/fid=1", page.Text("Permalink"))
        Assert.Equal("This Folder is propagating permissions down to all nested Folders and Password Lists.", page.Text("PermissionModel"))
    End Sub

    ''' <summary>An administrator (A) may clone and add; a viewer (V) may not, and may not see permissions when the setting denies it to all but administrators.</summary>
    <Fact>
    Public Sub ButtonsFollowTheUsersRights()
        Dim settings = "UPDATE SystemSettings SET AllowViewPasswordListPermissions = 0; "
        ' The administrator session changes only the setting; demo keeps right 'A' on folder 1.
        ' Each undo runs once the page has loaded, so every later session starts from the stored
        ' defaults.
        Dim admin = Fixture.OpenWith(settings, "UPDATE SystemSettings SET AllowViewPasswordListPermissions = 1")
        Dim viewer = Fixture.OpenWith(settings & "UPDATE PasswordListsACL SET Permissions = 'V' WHERE UserID = 'demo' AND PasswordListID = 1",
                                      "UPDATE SystemSettings SET AllowViewPasswordListPermissions = 1; UPDATE PasswordListsACL SET Permissions = 'A' WHERE UserID = 'demo' AND PasswordListID = 1")
        ' Viewer directly, administrator through a group: the higher right counts.
        Dim both = Fixture.OpenWith("UPDATE PasswordListsACL SET Permissions = 'V' WHERE UserID = 'demo' AND PasswordListID = 1; INSERT INTO SecurityGroupsMembership (SecurityGroupID, UserID) VALUES (1, 'demo'); " &
                                    "INSERT INTO PasswordListsACL (PasswordListID, SecurityGroupID, Permissions) VALUES (1, 1, 'A')",
                                    "UPDATE PasswordListsACL SET Permissions = 'A' WHERE UserID = 'demo' AND PasswordListID = 1; DELETE FROM SecurityGroupsMembership WHERE UserID = 'demo'; " &
                                    "DELETE FROM PasswordListsACL WHERE PasswordListID = 1 AND SecurityGroupID = 1")
        ' For the administrator and the mixed-rights user, every one of the five buttons has
        ' exactly the class "stLink" and no grid has a disabled menu item.
        For Each page In {admin, both}
            For Each id In {"CloneButton", "AddButton", "AddLinkButton", "ViewPermissionsButton", "EditPropertiesButton"}
                Assert.Equal("stLink", page.Document.GetElementById(id).ClassName)
            Next
            Assert.Empty(page.Document.QuerySelectorAll("a.rmDisabled"))
        Next
        ' The viewer's clone, add and add-link buttons get the disabled class and the Denied
        ' tooltip.
        For Each id In {"CloneButton", "AddButton", "AddLinkButton"}
            Assert.Contains("stLink_Disabled", viewer.Document.GetElementById(id).ClassName)
            Assert.Equal(Denied, viewer.Document.GetElementById(id).GetAttribute("title"))
        Next
        ' The permissions button is disabled because the setting is off and the viewer is not an
        ' administrator. Editing properties stays enabled even for a viewer.
        Assert.Contains("stLink_Disabled", viewer.Document.GetElementById("ViewPermissionsButton").ClassName)
        Assert.Equal("stLink", viewer.Document.GetElementById("EditPropertiesButton").ClassName)
        ' Viewer: of each document row only the download stays, of each link row nothing.
        Dim disabled = viewer.Document.QuerySelectorAll("a.rmDisabled").Select(Function(a) a.TextContent.Trim()).ToList()
        ' 2 × 3 + 2 × 2 = 10: the two document rows have three disabled items each and the two
        ' link rows two each.
        Assert.Equal(2 * 3 + 2 * 2, disabled.Count)
        Assert.DoesNotContain("Download Document", disabled)
    End Sub

    ''' <summary>A folder at a site shows the site's name; a custom permalink replaces the id; stored text is shown as text.</summary>
    <Fact>
    Public Sub FolderAtASiteWithACustomPermalink()
        ' Opens folder 4 with a custom permalink and a description that holds markup and an
        ' ampersand; the undo restores both.
        Dim page = Fixture.OpenFolder(4, "UPDATE PasswordLists SET CustomPermalink = 'branch', Description = '<b>Branch</b> & co' WHERE PasswordListID = 4",
                                      "UPDATE PasswordLists SET CustomPermalink = NULL, Description = 'Credentials kept at the branch office.' WHERE PasswordListID = 4")
        Assert.Equal("Folder - Branch Office", page.Text("TitleLabel"))
        Assert.Equal("Branch Office", page.Text("SiteLocation"))
        ' The custom permalink takes the id's place after "fid=".
        Assert.Equal("http://127.0.0.1:8080/fid=branch", page.Text("Permalink"))
        ' Text reads TextContent. If the tags had been parsed into elements, the text would lose
        ' "<b>", so an exact match shows the description was rendered as text.
        Assert.Equal("<b>Branch</b> & co", page.Text("Description"))
    End Sub

    ''' <summary>Settings switch off what the rights allow: documents, cloning, the permissions button, and on a passive node every change.</summary>
    <Fact>
    Public Sub SettingsSwitchOffButtons()
        ' All three settings are turned off in one session; the undo turns them back on.
        Dim page = Fixture.OpenWith("UPDATE SystemSettings SET AllowDocuments = 0, CreateFoldersPasswordsHome = 0, ShowManageFolderPermissions = 0",
                                    "UPDATE SystemSettings SET AllowDocuments = 1, CreateFoldersPasswordsHome = 1, ShowManageFolderPermissions = 1")
        Assert.Contains("stLink_Disabled", page.Document.GetElementById("AddButton").ClassName)
        ' A button disabled by a setting explains that in its tooltip, which differs from Denied.
        Assert.StartsWith("This feature has been disabled", page.Document.GetElementById("AddButton").GetAttribute("title"))
        Assert.Contains("stLink_Disabled", page.Document.GetElementById("CloneButton").ClassName)
        Assert.StartsWith("You have not been given permission to create Folders", page.Document.GetElementById("CloneButton").GetAttribute("title"))
        ' The permissions button and its spacer are not rendered at all, rather than shown
        ' disabled.
        Assert.Null(page.Document.GetElementById("ViewPermissionsButton"))
        Assert.Null(page.Document.GetElementById("ButtonSpacer"))
        ' 2 × 4: with documents off, each of the two document rows has four disabled items, while
        ' the link grid keeps all of its items.
        Assert.Equal(2 * 4, page.Document.QuerySelectorAll("#RadGrid1 a.rmDisabled").Length)
        Assert.Empty(page.Document.QuerySelectorAll("#RadGrid2 a.rmDisabled"))
        ' A separate session for the passive node, so the counts are not mixed with those of the
        ' settings session.
        Dim passive = Fixture.OpenWith("UPDATE SystemSettings SET PassiveNode = 1", "UPDATE SystemSettings SET PassiveNode = 0")
        For Each id In {"AddButton", "AddLinkButton"}
            Assert.Contains("stLink_Disabled", passive.Document.GetElementById(id).ClassName)
        Next
        Assert.True(passive.Document.GetElementById("GridActionsComboBox").HasAttribute("disabled"))
        Assert.True(passive.Document.GetElementById("GridActionsComboBox2").HasAttribute("disabled"))
        ' On a passive node each document row loses three items and each link row two.
        Assert.Equal(2 * 3, passive.Document.QuerySelectorAll("#RadGrid1 a.rmDisabled").Length)
        Assert.Equal(2 * 2, passive.Document.QuerySelectorAll("#RadGrid2 a.rmDisabled").Length)
    End Sub

    ''' <summary>The text names the first of: a propagating parent, own propagation, manual permissions, else inheritance.</summary>
    <Fact>
    Public Sub PermissionModelTextFollowsTheFolderSettings()
        ' Adds folder 5 under folder 1, with both of its own flags set, and folder 6 under folder
        ' 4, with neither flag, and makes demo administrator of both.
        Fixture.Execute("INSERT INTO PasswordLists (PasswordListID, PasswordList, Description, Folder, TreePath, PropagatePermissions, ManualFolderPermissions) VALUES (5, 'Nested', '', 1, '\Demo Folder', 1, 1), (6, 'Plain', '', 1, '\Branch Office', 0, 0); " &
                       "INSERT INTO TreeViewState (PasswordListID, ParentListID) VALUES (5, 1), (6, 4); " &
                       "INSERT INTO PasswordListsACL (PasswordListID, UserID, Permissions) VALUES (5, 'demo', 'A'), (6, 'demo', 'A')")
        ' Each case is (folder id, expected text, image name). Folder 5 sets both flags yet gets
        ' the parent text, because its parent folder 1 propagates and that check comes first.
        Dim cases = {(1, "This Folder is propagating permissions down to all nested Folders and Password Lists.", "folder_p"),
                     (5, "A parent Folder is propagating permissions down to this Folder.", "folder_p"),
                     (4, "This Folder is set to have its permissions managed manually, but not have them propagated.", "folder_m"),
                     (6, "This Folder is inheriting permissions from all nested Folders and Password Lists.", "folder_i")}
        For Each c In cases
            Dim page = Fixture.OpenFolder(c.Item1)
            Assert.Equal(c.Item1.ToString, page.Text("FolderID"))
            Assert.Equal(c.Item2, page.Text("PermissionModel"))
            ' The image's src is built as /images/<name>.png.
            Assert.Equal("/images/" & c.Item3 & ".png", page.Document.GetElementById("PermissionModelImage").GetAttribute("src"))
        Next
    End Sub

    <Fact>
    Public Sub SearchToolbarOpensPasswordsHome()
        ' The toolbar request stores 0 as demo's last viewed folder. Finally puts back 1, even on
        ' failure, or later sessions in this class would open Passwords Home.
        Try
            Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx?SearchToolbar=true")
            Assert.Equal("Passwords Home", page.Text("TitleLabel"))
            Assert.Equal("0", page.Text("FolderID"))
            ' Passwords Home shows no document links.
            Assert.Empty(page.Document.QuerySelectorAll("#RadGrid1 a.GridHyperlink"))
            ' Home is remembered as the last viewed folder.
            Assert.Equal(0L, Fixture.Scalar("SELECT HPPasswordListID FROM Users WHERE UserID = 'demo'"))
        Finally
            Fixture.Execute("UPDATE Users SET HPPasswordListID = 1 WHERE UserID = 'demo'")
        End Try
    End Sub

    ''' <summary>No permission row, or a row with no permission, sends the user to the error page; nothing of the folder comes with the redirect.</summary>
    <Fact>
    Public Sub FolderWithoutRightsRedirects()
        ' First case: demo has no permission row on folder 4. The undo inserts the row again with
        ' 'A'.
        Dim noRow = Fixture.OpenFolder(4, "DELETE FROM PasswordListsACL WHERE UserID = 'demo' AND PasswordListID = 4",
                                       "INSERT INTO PasswordListsACL (PasswordListID, UserID, Permissions) VALUES (4, 'demo', 'A')")
        ' Second case: the row exists but its permission is an empty string.
        Dim emptyRight = Fixture.OpenFolder(4, "UPDATE PasswordListsACL SET Permissions = '' WHERE UserID = 'demo' AND PasswordListID = 4",
                                            "UPDATE PasswordListsACL SET Permissions = 'A' WHERE UserID = 'demo' AND PasswordListID = 4")
        For Each page In {noRow, emptyRight}
            Assert.Equal("/error/insufficientpermissions.aspx", page.Location)
            ' Folder 4's description must not appear in the redirect response's body.
            Assert.DoesNotContain("Credentials kept at the branch office.", page.Html)
        Next
    End Sub

    <Fact>
    Public Sub FolderButtonsRedirect()
        ' Each button is posted from a freshly opened session. Only the edit page receives the
        ' ScreenWidth query string.
        Dim open = Function() New Browser(Fixture).Get("/passwords/shared/folder.aspx?ScreenWidth=1600")
        Assert.Equal("/passwords/shared/editfolder.aspx?ScreenWidth=1600", open().PostBack("EditPropertiesButton").Location)
        Assert.Equal("/passwords/shared/viewfolderpermissions.aspx", open().PostBack("ViewPermissionsButton").Location)
        Assert.Equal("/passwords/shared/clonefolder.aspx", open().PostBack("CloneButton").Location)
    End Sub

    ''' <summary>
    ''' A search-grid action points the session at the password's list (here 2, which has no documents);
    ''' the refresh the dialogs call puts it back on the folder, so the folder's documents come back.
    ''' </summary>
    <Fact>
    Public Sub AjaxRefreshReturnsToTheFolder()
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        ' Searching for "Database Server" fills the search grid with rows that have action menus.
        page.PostBack("RadComboBox1", "", New Dictionary(Of String, String) From {{"RadComboBox1", "Database Server"}})
        ' Posts the menu item whose value starts with "2¿", then ToggleIDsButton, which re-renders
        ' the page with the session on the password's list. That list has no documents, so the
        ' documents grid comes back empty.
        page.ClickMenuItem("View & Compare History of Changes", "2¿").PostBack("ToggleIDsButton")
        Assert.Empty(page.Document.QuerySelectorAll("#RadGrid1 a.GridHyperlink"))
        ' "Rebind" posted to RadAjaxManager1 is the refresh the dialogs call. It returns the page
        ' to folder 1, so both documents are listed again, in order.
        page.PostBack("RadAjaxManager1", "Rebind")
        Assert.Equal({"readme.txt", "report.html"}, page.Document.QuerySelectorAll("#RadGrid1 a.GridHyperlink").Select(Function(a) a.TextContent))
    End Sub
End Class
