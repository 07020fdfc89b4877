''' <summary>The folder's Documents grid: its rows, row menu (delete, download), ID column and layout box.</summary>
Public Class DocumentsTests
    Implements IClassFixture(Of PageFixture)

    ''' <summary>
    ''' xUnit hands every test of this class the same fixture instance, so rows a test inserts stay
    ''' for the later ones; each inserting test uses its own DocumentID.
    ''' </summary>
    Private ReadOnly Fixture As PageFixture

    Public Sub New(fixture As PageFixture)
        Me.Fixture = fixture
    End Sub

    ''' <summary>
    ''' The text of every document link in the grid, in row order.
    ''' </summary>
    Private Shared Function Names(page As Browser) As String()
        Return page.Document.QuerySelectorAll("#RadGrid1 a.GridHyperlink").Select(Function(a) a.TextContent).ToArray()
    End Function

    ''' <summary>
    ''' Trimmed texts of every cell of the given body row, counted from 0; the tests drop cell 0
    ''' with Skip(1).
    ''' </summary>
    Private Shared Function Cells(page As Browser, row As Integer) As String()
        Return page.Document.QuerySelectorAll("#RadGrid1 tbody tr")(row).Children.Select(Function(td) td.TextContent.Trim()).ToArray()
    End Function

    <Fact>
    Public Sub ListsTheFolderDocuments()
        ' A fixed Modified value makes the date cell's text predictable.
        Fixture.Execute("UPDATE Documents SET Modified = '2026-03-04 10:00:00' WHERE DocumentID = 1")
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        Assert.Equal({"readme.txt", "report.html"}, Names(page))
        ' After the skipped first cell come name, description, modified date and modifier.
        Assert.Equal({"readme.txt", "How the demo folder is organised", "3/4/2026", "Demo User"}, Cells(page, 0).Skip(1))
        ' The image of the second row, report.html, takes the html icon from its extension.
        Assert.Equal("/images/filetypes/html-16.png", page.Document.GetElementById("RadGrid1_r1_DocumentImage_1").GetAttribute("src"))
    End Sub

    ''' <summary>The modified date takes the user's culture, or the system's when the user has none.</summary>
    <Fact>
    Public Sub ModifiedDateFollowsTheCulture()
        Fixture.Execute("UPDATE Documents SET Modified = '2026-03-04 10:00:00' WHERE DocumentID = 1")
        ' The second SQL string holds the statements that set the user's culture back to en-US.
        Dim german = Fixture.OpenWith("UPDATE Users SET UserCultureInfo = 'de-DE' WHERE UserID = 'demo'", "UPDATE Users SET UserCultureInfo = 'en-US' WHERE UserID = 'demo'")
        ' Cell 3 is the date: the first cell, name and description come before it.
        Assert.Equal("04.03.2026", Cells(german, 0)(3))
        ' An empty user culture leaves the system culture in charge, here en-GB, which puts the
        ' day first.
        Dim british = Fixture.OpenWith("UPDATE Users SET UserCultureInfo = '' WHERE UserID = 'demo'; UPDATE SystemSettings SET CultureInfo = 'en-GB'",
                                       "UPDATE Users SET UserCultureInfo = 'en-US' WHERE UserID = 'demo'; UPDATE SystemSettings SET CultureInfo = 'en-US'")
        Assert.Equal("04/03/2026", Cells(british, 0)(3))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheDocument()
        ' Document 10 goes into list 1, the list the page shows, as the audit check further down
        ' records report.html under it.
        Fixture.Execute("INSERT INTO Documents (DocumentID, PasswordListID, DocumentName, DocumentDescription, DocumentContent, Modified, ModifiedBy) VALUES (10, 1, 'old.txt', 'Old notes', 'x', '2026-01-01 00:00:00', 'Demo User')")
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        Assert.Contains("old.txt", Names(page))
        page.ClickMenuItem("Delete", "10¿old.txt¿")
        ' The count check proves the row left the table, not only the grid.
        Assert.Equal({"readme.txt", "report.html"}, Names(page))
        Assert.Equal(0L, Fixture.Scalar("SELECT COUNT(*) FROM Documents WHERE DocumentID = 10"))
    End Sub

    ''' <summary>The menu item asks the browser to post the download button; the .html document comes back without its script.</summary>
    <Fact>
    Public Sub DownloadSanitisesHtmlDocuments()
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        page.ClickMenuItem("Download Document", "2¿report.html¿")
        ' The menu click only answers with the client call; the test then posts the button as that
        ' script would.
        Assert.Contains("initiateDownloadDocument();", page.Html)
        page.PostBack("DownloadDocumentButton")
        ' GetValues returns a sequence, so the header values are joined before comparing.
        Assert.Equal("attachment; filename=""report.html""", String.Join("", page.Response.Content.Headers.GetValues("Content-Disposition")))
        Assert.Equal("<h1>Backup report</h1><p>All restores passed.</p>", page.Html)
        ' In the SQL literal '' is one quote, so the pattern needs the name inside quotes in the
        ' description.
        Assert.Equal(1L, Fixture.Scalar("SELECT COUNT(*) FROM Auditing WHERE ActivityName = 'Document Viewed' AND PasswordListID = 1 AND Description LIKE '%''report.html''%'"))
    End Sub

    ''' <summary>A type the site has no icon for shows the plain file icon, as a name without an extension does.</summary>
    <Fact>
    Public Sub TypeWithoutAnIconShowsTheFileIcon()
        Fixture.Execute("INSERT INTO Documents (DocumentID, PasswordListID, DocumentName, DocumentDescription, DocumentContent, Modified, ModifiedBy) VALUES " &
                       "(14, 4, 'manual.pdf', '', 'x', '2026-01-01 00:00:00', 'Demo User')")
        ' The row is found by its text, not by its position in the grid.
        Dim row = Fixture.OpenFolder(4).Document.QuerySelectorAll("#RadGrid1 tbody tr").First(Function(tr) tr.TextContent.Contains("manual.pdf"))
        Assert.Equal("/images/filetypes/file-16.png", row.QuerySelector("img[id*='_DocumentImage_']").GetAttribute("src"))
    End Sub

    ''' <summary>
    ''' Only documents a browser renders as markup are sanitised; an empty document comes back as an empty
    ''' attachment; a document gone meanwhile answers with the not-found page.
    ''' </summary>
    <Fact>
    Public Sub DownloadDependsOnTheDocument()
        Fixture.Execute("INSERT INTO Documents (DocumentID, PasswordListID, DocumentName, DocumentDescription, DocumentContent, Modified, ModifiedBy) VALUES " &
                       "(12, 4, 'notes.txt', '', '<p>a</p><script>b</script>', '2026-01-01 00:00:00', 'Demo User')")
        ' A .txt document comes back exactly as stored, script included.
        Assert.Equal("<p>a</p><script>b</script>", Fixture.OpenFolder(4).ClickMenuItem("Download Document", "12¿").PostBack("DownloadDocumentButton").Html)
        Fixture.Execute("INSERT INTO Documents (DocumentID, PasswordListID, DocumentName, DocumentDescription, DocumentContent, Modified, ModifiedBy) VALUES " &
                       "(13, 4, 'empty.txt', '', '', '2026-01-01 00:00:00', 'Demo User')")
        Dim empty = Fixture.OpenFolder(4).ClickMenuItem("Download Document", "13¿").PostBack("DownloadDocumentButton")
        Assert.Equal("attachment; filename=""empty.txt""", String.Join("", empty.Response.Content.Headers.GetValues("Content-Disposition")))
        ' Empty content still comes back as an attachment, with an empty body.
        Assert.Equal("", empty.Html)
        Dim page = Fixture.OpenFolder(4).ClickMenuItem("Download Document", "12¿")
        ' Deleted after the menu click but before the button post, so the download looks for a row
        ' that is gone.
        Fixture.Execute("DELETE FROM Documents WHERE DocumentID = 12")
        ' Location can be read because Browser does not follow the redirect.
        Assert.Equal("/error/recordnotfound.aspx", page.PostBack("DownloadDocumentButton").Location)
    End Sub

    ''' <summary>The document's name asks the browser to post the download button into a new tab.</summary>
    <Fact>
    Public Sub DocumentNameOpensTheDocument()
        ' RadGrid1$r0$LinkButton1 is the link button of the first row, readme.txt, posted as event
        ' target.
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx").PostBack("RadGrid1$r0$LinkButton1")
        Assert.Contains("openInNewTab();", page.Html)
        ' The body is the first document's content.
        Assert.Equal("Servers holds the server accounts; Web Accounts holds the portal logins.", page.PostBack("DownloadDocumentButton").Html)
    End Sub

    <Fact>
    Public Sub ToggleIDsShowsAndHidesTheIdColumn()
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        ' Re-queries page.Document on each call, so it reads the page each postback left behind.
        Dim headers = Function() page.Document.QuerySelectorAll("#RadGrid1 th").Select(Function(th) th.TextContent).ToArray()
        Assert.DoesNotContain("DocumentID", headers())
        page.PostBack("ToggleIDsButton")
        ' The ID column comes in at index 1, right after the first column.
        Assert.Equal("DocumentID", headers()(1))
        ' The first row now reads ID 1, then its name.
        Assert.Equal({"1", "readme.txt"}, Cells(page, 0).Skip(1).Take(2))
        page.PostBack("ToggleIDsButton")
        Assert.DoesNotContain("DocumentID", headers())
    End Sub

    ''' <summary>Each choice is saved as the user's layout (Save keeps the page size in use, 0 = all records, also after all records) and applies on the next open.</summary>
    <Fact>
    Public Sub GridLayoutBoxSavesTheLayout()
        ' Reads the saved page size for the demo user, this grid and the 1920x1080 resolution.
        Dim saved = Function() Fixture.Scalar("SELECT PageSize FROM GridSettings WHERE UserID = 'demo' AND GridName = 'PasswordFolderDocuments' AND ScreenResolution = '1920x1080'")
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        ' Posts the combo box as event target with its value set, as its onchange would; the box
        ' raises SelectedIndexChanged only when the posted option differs from the one rendered
        ' selected.
        Dim choose = Sub(value As String) page.PostBack("GridActionsComboBox", "", New Dictionary(Of String, String) From {{"GridActionsComboBox", value}})
        ' With paging in use the grid shows its pager row.
        Assert.NotNull(page.Document.QuerySelector("#RadGrid1 tr.rgPager"))
        choose("20")
        Assert.Equal(20L, saved())
        Assert.Contains("displayPopupMessage('Grid Settings Successfully Saved.');", page.Html)
        ' Save keeps the page size in use, so 20 stays.
        choose("Save")
        Assert.Equal(20L, saved())
        ' 0 means all records, and the pager row goes away.
        choose("0")
        Assert.Equal(0L, saved())
        Assert.Null(page.Document.QuerySelector("#RadGrid1 tr.rgPager"))
        choose("Save")
        Assert.Equal(0L, saved())
        ' The box goes back to its first option after each choice, which is what lets Save be
        ' chosen a second time.
        Assert.Equal("Grid Layout Actions...", page.Document.QuerySelector("#GridActionsComboBox option[selected]").GetAttribute("value"))
        ' A fresh Browser starts a new session, so the missing pager comes from the saved layout.
        Assert.Null(New Browser(Fixture).Get("/passwords/shared/folder.aspx").Document.QuerySelector("#RadGrid1 tr.rgPager"))
    End Sub
End Class
