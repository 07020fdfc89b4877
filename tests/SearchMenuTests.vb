Imports System.Net

''' <summary>
''' The action menu of a search row (SearchPasswordsRadMenu_ItemClick). Tests that change records work on
''' passwords of their own, so they do not disturb each other.
''' </summary>
Public Class SearchMenuTests
    Implements IClassFixture(Of PageFixture)

    ''' <summary>
    ''' xUnit builds one PageFixture for the whole class and hands it to every test, so database
    ''' rows persist from test to test. This is why tests that change records add passwords of their
    ''' own and why SearchWith undoes its settings.
    ''' </summary>
    Private ReadOnly Fixture As PageFixture

    Public Sub New(fixture As PageFixture)
        Me.Fixture = fixture
    End Sub

    ''' <summary>
    ''' Runs a scalar query on the fixture's database and converts the result to Long, so it can be
    ''' compared with the 1L and 2L literals the assertions use.
    ''' </summary>
    Private Function Count(sql As String) As Long
        Return CLng(Fixture.Scalar(sql))
    End Function

    ''' <summary>The list changes passwords on check-in, so both copies fall due as they come back.</summary>
    <Fact>
    Public Sub CheckInHandsThePasswordAndItsLinkedCopyBack()
        ' Both passwords are checked out by 'demo' until a day from now and share LinkID 101, so
        ' checking one in must also reach its copy. The same strftime format appears in the
        ' assertion below, so the stored text and the compared text have one shape.
        Dim checkedOut = "CheckOutUserID = 'demo', CheckInAt = strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime', '+1 day'), LinkID = 101"
        Dim id = Fixture.AddPassword(2, "Checkin Alpha", checkedOut)
        Dim copy = Fixture.AddPassword(3, "Checkin Copy", checkedOut)
        ' ChangeOnCheckin is set only on list 2, while the copy sits in list 3. The copy still
        ' falls due, which shows that the clicked password's list setting carries over to its
        ' linked copy. The page reads the setting when it is opened, so the later click still sees
        ' it after the undo.
        Dim page = Fixture.SearchWith("UPDATE PasswordLists SET ChangeOnCheckin = 1 WHERE PasswordListID = 2",
                                      "UPDATE PasswordLists SET ChangeOnCheckin = 0 WHERE PasswordListID = 2", "Checkin")
        page.ClickMenu("Checkin Alpha", "Check-In Password")

        Assert.Contains("displayPopupMessage('Password Checked Back In.');", page.Html)
        ' Expects 2, one for the clicked password and one for its copy. Each must have its
        ' check-out fields cleared and an ExpiryDate at or before now.
        Assert.Equal(2L, Count("SELECT COUNT(*) FROM Passwords WHERE CheckOutUserID IS NULL AND CheckInAt IS NULL AND ExpiryDate <= strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime') AND PasswordID IN (" & id & ", " & copy & ")"))
        ' Once the password is checked back in, the item is no longer rendered, and ItemState
        ' reports "hidden".
        Assert.Equal("hidden", page.ItemState("Checkin Alpha", "Check-In Password"))
    End Sub

    ''' <summary>
    ''' Each InlineData row is one case. Its script is matched as a literal substring of the
    ''' response HTML, window sizes and query string included.
    ''' </summary>
    <Theory>
    <InlineData("Copy or Email Password Permalink", "top.openMyRadWindow('/passwords/shared/emailpasswordlink.aspx', 715, 500);")>
    <InlineData("Copy or Move to Different Password List", "top.openMyRadWindow('/passwords/shared/copymove.aspx?NavFrom=PasswordsHome', 580, 650);")>
    <InlineData("View & Compare History of Changes", "top.openMyRadWindow('/passwords/shared/viewhistory.aspx?NavFrom=PasswordsHone', 820, 550);")>
    <InlineData("View Linked Passwords", "top.openMyRadWindow('/passwords/shared/viewlinkedpasswords.aspx', 850, 420);")>
    Public Sub MenuItemsOpenAnotherPagesDialog(item As String, script As String)
        ' ClickMenu pulls the target and argument out of the item's __doPostBack call and posts
        ' them. The HTML checked here is therefore the page's answer to that postback.
        Dim page = Fixture.SearchWith("svc-backup").ClickMenu("Backup Service", item)
        Assert.Contains(script, page.Html)
    End Sub

    ''' <summary>
    ''' These items redirect instead of writing script. EndsWith lets an expected value omit the
    ''' leading path, as "viewdependencies.aspx?…" does.
    ''' </summary>
    <Theory>
    <InlineData("Send Self Destruct Message", "/selfdestructcreate/default.aspx?NavFrom=Folder")>
    <InlineData("View Individual Password Permissions", "viewpasswordpermissions.aspx?NavFrom=PasswordsHome&ScreenWidth=")>
    <InlineData("View Documents", "/passwords/documents/passworddocuments.aspx?NavFrom=PasswordsHome")>
    <InlineData("View Password Reset Dependencies", "viewdependencies.aspx?NavFrom=PasswordsHome")>
    Public Sub MenuItemsGoToAnotherPage(item As String, location As String)
        Dim page = Fixture.SearchWith("Web Server 01").ClickMenu("Web Server 01", item)
        Assert.EndsWith(location, page.Location)
    End Sub

    ''' <summary>
    ''' The client launcher (the user's default) opens the connection and audits it; with the browser
    ''' launcher as default, the launcher page opens instead.
    ''' </summary>
    <Fact>
    Public Sub LauncherOpensTheRemoteSession()
        Dim page = Fixture.SearchWith("Web Server 01").ClickMenu("Web Server 01", "Remote Session Launcher with these Credentials")
        Assert.Contains("openConnection('rsl://RDP/web01.example.local:3389?PasswordID=1');", page.Html)
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM Auditing WHERE ActivityName = 'Remote Session Connection' AND PasswordID = 1 AND HostID = 1"))

        ' DefaultRSL is switched on only while the new session opens. The session keeps it for the
        ' click that follows.
        page = Fixture.SearchWith("UPDATE Users SET DefaultRSL = 1 WHERE UserID = 'demo'", "UPDATE Users SET DefaultRSL = 0 WHERE UserID = 'demo'", "Web Server 01")
        page.ClickMenu("Web Server 01", "Remote Session Launcher with these Credentials")
        Assert.Contains("window.open('/hosts/launchfrompasswordstab.aspx');", page.Html)
        ' The count is still 1 after the second launch, with no HostID filter, so the browser
        ' launcher path adds no 'Remote Session Connection' row for password 1.
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM Auditing WHERE ActivityName = 'Remote Session Connection' AND PasswordID = 1"))
    End Sub

    ''' <summary>On a list that requires check-out, launching checks the password out for the list's time (2 hours).</summary>
    <Fact>
    Public Sub LauncherChecksOutAPasswordThatRequiresIt()
        Dim id = Fixture.AddPassword(2, "Launchout Host", "HostID = 1, AccountTypeID = 1")
        ' The list setting is changed directly rather than through SearchWith's undo, so it stays
        ' in force for the click request itself. The Finally block restores it even if the click's
        ' own assertion fails.
        Fixture.Execute("UPDATE PasswordLists SET RequiresCheckOut = 1 WHERE PasswordListID = 2")
        Try
            Fixture.SearchWith("Launchout").ClickMenu("Launchout Host", "Remote Session Launcher with these Credentials")
        Finally
            Fixture.Execute("UPDATE PasswordLists SET RequiresCheckOut = 0 WHERE PasswordListID = 2")
        End Try
        ' A window from 119 to 121 minutes allows for the test's running time. For a check-out at
        ' 10:00:00, a CheckInAt of 12:00:00 still passes as long as the assertion runs before
        ' 10:01:00.
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM Passwords WHERE CheckOutUserID = 'demo' AND CheckInAt BETWEEN strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime', '+119 minutes') " &
                               "AND strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime', '+121 minutes') AND PasswordID = " & id))
    End Sub

    <Fact>
    Public Sub DeleteMovesThePasswordToTheRecycleBin()
        Dim id = Fixture.AddPassword(3, "Solo Recycle")
        Dim page = Fixture.SearchWith("Solo").ClickMenu("Solo Recycle", "Delete")
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM Passwords WHERE Deleted = 1 AND DeletedBy = 'demo' AND PasswordID = " & id))
        ' The grid is rebound after the delete, so the recycled row drops out of the results on
        ' the same response.
        Assert.DoesNotContain("Solo Recycle", page.Titles())
    End Sub

    ''' <summary>
    ''' The history dialog points the Session at the clicked row's list and leaves the grid as it is; the next
    ''' action still reaches the row the user clicked, not the one a new search would put in its place.
    ''' </summary>
    <Fact>
    Public Sub ASecondActionOnThePageReachesTheRowClicked()
        ' The two passwords sit in different lists (2 and 3) so that the Session's list, once it
        ' has been pointed at list 3, differs from the row that is deleted next.
        Dim first = Fixture.AddPassword(2, "Twin Servers")
        Dim second = Fixture.AddPassword(3, "Twin Accounts")
        Dim page = Fixture.SearchWith("Twin").ClickMenu("Twin Accounts", "View & Compare History of Changes")

        page.ClickMenu("Twin Servers", "Delete")

        ' Only the row clicked second, in list 2, is recycled. The row whose list the history
        ' dialog put in the Session stays untouched.
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM Passwords WHERE Deleted = 1 AND PasswordID = " & first))
        Assert.Equal(0L, Count("SELECT COUNT(*) FROM Passwords WHERE Deleted = 1 AND PasswordID = " & second))
    End Sub

    ''' <summary>With linked deletes synchronised, the page's own ODBC query finds every copy of the link.</summary>
    <Fact>
    Public Sub DeleteOfALinkedPasswordRecyclesEveryCopy()
        Dim id = Fixture.AddPassword(2, "Pair Delete", "LinkID = 102")
        Dim copy = Fixture.AddPassword(3, "Pair Copy", "LinkID = 102")
        ' This password is in a different link (103). It is a control that must survive the
        ' delete.
        Fixture.AddPassword(3, "Pair Other", "LinkID = 103")
        Dim page = Fixture.SearchWith("UPDATE SystemSettings SET SyncLinkedPasswordDeleteStatus = 1", "UPDATE SystemSettings SET SyncLinkedPasswordDeleteStatus = 0", "Pair")

        page.ClickMenu("Pair Delete", "Delete")

        Assert.Equal(HttpStatusCode.OK, page.Response.StatusCode)
        ' Both members of link 102 leave the grid, and only the unlinked control row remains.
        Assert.Equal({"Pair Other"}, page.Titles())
        Assert.Equal(2L, Count("SELECT COUNT(*) FROM Passwords WHERE Deleted = 1 AND PasswordID IN (" & id & ", " & copy & ")"))
        ' A fresh Browser, which means a new session, must still load the folder page after the
        ' linked delete.
        Assert.Equal(HttpStatusCode.OK, New Browser(Fixture).Get("/passwords/shared/folder.aspx").Response.StatusCode)
    End Sub

    <Fact>
    Public Sub ToggleFavoriteMarksAndUnmarksThePassword()
        Dim id = Fixture.AddPassword(3, "Favpick")
        Dim page = Fixture.SearchWith("Favpick").ClickMenu("Favpick", "Toggle Favorite Status")
        ' The first toggle adds a FavoritePasswords row for 'demo', and the row then renders a
        ' control with the "Favorite" id.
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM FavoritePasswords WHERE UserID = 'demo' AND PasswordID = " & id))
        Assert.NotNull(page.RowElement("Favpick", "Favorite"))

        page.ClickMenu("Favpick", "Toggle Favorite Status")
        ' The second toggle leaves no favorite row for this password for any user, and the control
        ' disappears from the rebound grid.
        Assert.Equal(0L, Count("SELECT COUNT(*) FROM FavoritePasswords WHERE PasswordID = " & id))
        Assert.Null(page.RowElement("Favpick", "Favorite"))
    End Sub

    ''' <summary>A link group left with one member is no link any more.</summary>
    <Fact>
    Public Sub UnlinkTakesThePasswordOutOfItsLink()
        Dim id = Fixture.AddPassword(2, "Unlinkone Alpha", "LinkID = 104")
        Dim copy = Fixture.AddPassword(3, "Unlinkone Copy", "LinkID = 104")
        Dim page = Fixture.SearchWith("Unlinkone").ClickMenu("Unlinkone Alpha", "Unlink Password")
        ' Expects 0: with only two members in the link, both lose their LinkID, the unclicked copy
        ' included.
        Assert.Equal(0L, Count("SELECT COUNT(*) FROM Passwords WHERE LinkID IS NOT NULL AND PasswordID IN (" & id & ", " & copy & ")"))
        Assert.Equal("hidden", page.ItemState("Unlinkone Alpha", "Unlink Password"))
    End Sub

    <Fact>
    Public Sub UnlinkAndDeleteUnlinksThenRecyclesThePassword()
        Dim id = Fixture.AddPassword(2, "Unlinktwo Alpha", "LinkID = 105")
        Dim copy = Fixture.AddPassword(3, "Unlinktwo Copy", "LinkID = 105")
        Dim page = Fixture.SearchWith("Unlinktwo").ClickMenu("Unlinktwo Alpha", "Unlink & Delete Password")
        ' The clicked password ends up both recycled and unlinked.
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM Passwords WHERE Deleted = 1 AND LinkID IS NULL AND PasswordID = " & id))
        ' The copy is left undeleted but also loses its LinkID, because a one-member link is
        ' dissolved.
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM Passwords WHERE Deleted = 0 AND LinkID IS NULL AND PasswordID = " & copy))
        Assert.Equal({"Unlinktwo Copy"}, page.Titles())
    End Sub

    ''' <summary>The password falls due now, so the grid shows its expiry date in red.</summary>
    <Fact>
    Public Sub ExpireNowMakesThePasswordDue()
        ' Reset is enabled and the expiry is 100 days away. The item is therefore enabled with no
        ' tooltip ("on"), and the date is not yet drawn in red.
        Dim id = Fixture.AddPassword(2, "Expiring Soon", "PasswordResetEnabled = 1, ExpiryDate = strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime', '+100 days')")
        Dim page = Fixture.SearchWith("Expiring")
        Assert.Equal("on", page.ItemState("Expiring Soon", "Expire Password Now"))
        Assert.DoesNotContain("color:Red", ExpiryCell(page, "Expiring Soon").GetAttribute("style"))

        page.ClickMenu("Expiring Soon", "Expire Password Now")

        ' After the click, the stored ExpiryDate is at or before now.
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM Passwords WHERE ExpiryDate <= strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime') AND PasswordID = " & id))
        Assert.Contains("color:Red", ExpiryCell(page, "Expiring Soon").GetAttribute("style"))
    End Sub

    ''' <summary>The row's last cell, the Expiry Date column.</summary>
    Private Shared Function ExpiryCell(page As Browser, title As String) As AngleSharp.Dom.IElement
        ' Data rows are collected in document order, with rgRow and rgAltRow alternating. Indexing
        ' them by RowIndex assumes each row holds exactly one title link, so the positions in
        ' Titles() line up with these rows.
        Return page.Document.QuerySelectorAll("#SearchPasswordsGrid tr.rgRow, #SearchPasswordsGrid tr.rgAltRow")(page.RowIndex(title)).LastElementChild
    End Function

End Class
