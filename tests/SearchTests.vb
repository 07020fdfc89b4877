''' <summary>
''' The folder's password search: the search box and its buttons, the lists searched, the columns and
''' paging the user's preferences set, and the commands of a result row.
''' </summary>
Public Class SearchTests
    Implements IClassFixture(Of PageFixture)

    ''' <summary>
    ''' One PageFixture is shared by every test in this class, as xUnit's IClassFixture provides, so
    ''' inserted lists and passwords persist between tests.
    ''' </summary>
    Private ReadOnly Fixture As PageFixture

    Public Sub New(fixture As PageFixture)
        Me.Fixture = fixture
    End Sub

    ''' <summary>
    ''' Only lists under the folder (at any depth) that the user can read, directly or through a group,
    ''' are searched, and not the recycle bin; a search from the toolbar searches from Passwords Home.
    ''' </summary>
    <Fact>
    Public Sub SearchButtonFindsPasswordsInTheReadableListsUnderTheFolder()
        ' Builds the cases for the search scope. List 20 is under folder 1 with no ACL for demo.
        ' List 21 is readable but sits under folder 4. List 22 is a folder under 1, with list 23
        ' nested inside it. List 24 is readable only through the new 'Searchers' group with 'V'.
        ' MAX(SecurityGroupID) picks the group inserted just before.
        Fixture.Execute("INSERT INTO PasswordLists (PasswordListID, PasswordList, Folder, TreePath) VALUES (20, 'No Rights', 0, '\Demo Folder'), " &
            "(21, 'Elsewhere', 0, '\Branch Office'), (22, 'Sub Folder', 1, '\Demo Folder'), (23, 'Nested', 0, '\Demo Folder\Sub Folder'), (24, 'Group List', 0, '\Demo Folder');" &
            "INSERT INTO TreeViewState (PasswordListID, ParentListID) VALUES (20, 1), (21, 4), (22, 1), (23, 22), (24, 1);" &
            "INSERT INTO SecurityGroups (SecurityGroupName) VALUES ('Searchers');" &
            "INSERT INTO SecurityGroupsMembership (SecurityGroupID, UserID) VALUES ((SELECT MAX(SecurityGroupID) FROM SecurityGroups), 'demo');" &
            "INSERT INTO PasswordListsACL (PasswordListID, UserID, Permissions) VALUES (21, 'demo', 'A'), (22, 'demo', 'A'), (23, 'demo', 'A');" &
            "INSERT INTO PasswordListsACL (PasswordListID, SecurityGroupID, Permissions) VALUES (24, (SELECT MAX(SecurityGroupID) FROM SecurityGroups), 'V');")
        Fixture.AddPassword(3, "Offsite Alpha")
        ' This password is already in the recycle bin, so no search may return it.
        Fixture.AddPassword(2, "Offsite Binned", "Deleted = 1")
        Fixture.AddPassword(20, "Offsite Hidden")
        Fixture.AddPassword(21, "Offsite Branch")
        Fixture.AddPassword(23, "Offsite Nested")
        Fixture.AddPassword(24, "Offsite Group")

        Dim page = Fixture.SearchWith("offsite")

        ' Binned (recycled), Hidden (list 20, no rights) and Branch (list 21, outside the folder)
        ' are all left out.
        Assert.Equal({"Offsite Alpha", "Offsite Group", "Offsite Nested"}, page.Titles())
        Assert.NotNull(page.Document.GetElementById("EraseButton"))
        Assert.Contains("HideLoadingAnimation();", page.Html)

        ' The toolbar search widens the scope to Passwords Home. Branch joins the results, while
        ' Hidden and Binned are still excluded.
        page = New Browser(Fixture).Get("/passwords/shared/folder.aspx?SearchToolbar=true").Search("offsite")
        Assert.Equal({"Offsite Alpha", "Offsite Branch", "Offsite Group", "Offsite Nested"}, page.Titles())
    End Sub

    ''' <summary>Any word of the text matches; the term stays in the Session, so the page opens with it again.</summary>
    <Fact>
    Public Sub TypingInTheSearchBoxSearchesAndTheSearchIsKept()
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        Assert.Empty(page.Titles())
        Assert.Null(page.Document.GetElementById("EraseButton"))

        ' Posting from the combo box alone, with no button coordinates, runs the search. "portal
        ' 01" matches Intranet Portal on "portal" and Web Server 01 on "01".
        page.PostBack("RadComboBox1", "", New Dictionary(Of String, String) From {{"RadComboBox1", "portal 01"}})
        Assert.Equal({"Intranet Portal", "Web Server 01"}, page.Titles())

        ' A plain reload in the same Browser keeps the session, so the kept term brings back both
        ' the results and the box text.
        page.Get("/passwords/shared/folder.aspx")
        Assert.Equal({"Intranet Portal", "Web Server 01"}, page.Titles())
        Assert.Equal("portal 01", page.Document.GetElementById("RadComboBox1").GetAttribute("value"))
    End Sub

    <Fact>
    Public Sub EraseButtonClearsTheSearch()
        Dim page = Fixture.SearchWith("backup")
        Assert.Equal(2, page.Titles().Count)

        ' After the erase, the grid, the erase button and the box text are all cleared. The reload
        ' below checks that the Session's term went with them.
        page.Click("EraseButton")
        Assert.Empty(page.Titles())
        Assert.Null(page.Document.GetElementById("EraseButton"))
        Assert.True(String.IsNullOrEmpty(page.Document.GetElementById("RadComboBox1").GetAttribute("value")))

        page.Get("/passwords/shared/folder.aspx")
        Assert.Empty(page.Titles())
    End Sub

    ''' <summary>
    ''' The user's column choice and page size hold for the results and their later pages; a new search starts
    ''' on the first page.
    ''' </summary>
    <Fact>
    Public Sub ColumnsAndPagingFollowTheUsersPreferences()
        ' Three columns are hidden and the page size is set to 1 only while the session opens. The
        ' undo writes back visible columns and 20 rows for later tests.
        Dim page = Fixture.SearchWith("UPDATE HomePageColumns SET UserName_Visible = 0, TreePath_Visible = 0, ExpiryDate_Visible = 0 WHERE UserID = 'demo'; UPDATE Users SET HomePage_Records = 1 WHERE UserID = 'demo'",
                                      "UPDATE HomePageColumns SET UserName_Visible = 1, TreePath_Visible = 1, ExpiryDate_Visible = 1 WHERE UserID = 'demo'; UPDATE Users SET HomePage_Records = 20 WHERE UserID = 'demo'",
                                      "backup")
        Dim expected = {"Actions", "Title", "Description", "Account Type", "URL", "Password", "Password Strength"}
        Assert.Equal(expected, page.Headers())
        ' With one row per page, both results are titled "Backup Service". The first page's row
        ' belongs to Servers, and the second page's row belongs to Web Accounts.
        Assert.Equal("Tree Path = \Demo Folder\Servers", page.RowElement("Backup Service", "PasswordListImage").GetAttribute("title"))

        ' The page argument counts from zero, so "Page$1" shows the second page, as the info text
        ' below confirms.
        page.PostBack("SearchPasswordsGrid", "Page$1")
        Assert.Equal("Page 2 of 2, 2 items", page.Document.QuerySelector("#SearchPasswordsGrid .rgInfoPart").TextContent)
        Assert.Equal(expected, page.Headers())
        Assert.Equal("Tree Path = \Demo Folder\Web Accounts", page.RowElement("Backup Service", "PasswordListImage").GetAttribute("title"))

        ' A repeated search resets paging to the first page.
        page.Search("backup")
        Assert.Equal("Page 1 of 2, 2 items", page.Document.QuerySelector("#SearchPasswordsGrid .rgInfoPart").TextContent)
    End Sub

    ''' <summary>
    ''' Press clicks the control when the row has an input of that name and posts back as a link
    ''' otherwise, so link and image buttons both work.
    ''' </summary>
    <Theory>
    <InlineData("Backup Service", "LinkButton1", "OpenAddEditPasswordWindow('/passwords/shared/editpassword.aspx?NavFrom=PasswordsHome');")>
    <InlineData("Backup Service", "LinkedPasswordButton", "top.openMyRadWindow('/passwords/shared/viewlinkedpasswords.aspx?NavFrom=PasswordsHome', 850, 420);")>
    <InlineData("Intranet Portal", "IndividualPermissionsButton", "top.openMyRadWindow('/passwords/shared/viewindividualpermissions.aspx?NavFrom=PasswordsHome', 850, 420);")>
    Public Sub RowCommandsOpenTheirDialog(title As String, button As String, script As String)
        ' The two search words bring both titles into one result set.
        Dim page = Fixture.SearchWith("svc-backup portal").Press(title, button)
        Assert.Contains(script, page.Html)
    End Sub

    <Fact>
    Public Sub DocumentsCommandOpensThePasswordsDocuments()
        Dim id = Fixture.AddPassword(3, "Documented Account")
        ' A document is attached to the new password before the search. Press asserts that the row
        ' renders DocumentButton.
        Fixture.Execute("INSERT INTO Documents (PasswordID, DocumentName, DocumentContent, Modified) VALUES (" & id & ", 'notes.txt', 'x', '2026-01-01 00:00:00.000')")
        Dim page = Fixture.SearchWith("documented").Press("Documented Account", "DocumentButton")
        Assert.Equal("/passwords/documents/passworddocuments.aspx?NavFrom=PasswordsHome", page.Location)
    End Sub

    ''' <summary>The tree path opens the row's list, its id XOR-encoded with the key "9119" ("2" gives "0b").</summary>
    <Fact>
    Public Sub TreePathCommandOpensTheList()
        ' The whole location is compared, so RefreshTree, the empty NavFrom and the encoded
        ' SortSeed must all match.
        Dim page = Fixture.SearchWith("Database").Press("Database Server", "TreePathLinkButton1")
        Assert.Equal("/passwords/shared/viewpasswords.aspx?RefreshTree=True&NavFrom=&SortSeed=0b", page.Location)
    End Sub

End Class
