''' <summary>The folder's External Links grid: its rows, row menu (delete) and layout box.</summary>
Public Class ExternalLinksTests
    Implements IClassFixture(Of PageFixture)

    ''' <summary>
    ''' The PageFixture is shared by every test in this class, so rows a test inserts and does not
    ''' delete are still there for the tests that run after it.
    ''' </summary>
    Private ReadOnly Fixture As PageFixture

    Public Sub New(fixture As PageFixture)
        Me.Fixture = fixture
    End Sub

    Private Shared Function Rows(page As Browser) As String()
        Return page.Document.QuerySelectorAll("#RadGrid2 tbody tr").Select(Function(tr) String.Join("|", tr.Children.Skip(1).Select(Function(td) td.TextContent.Trim()))).ToArray()
    End Function

    <Fact>
    Public Sub ListsTheFolderLinks()
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        Assert.Equal({"https://www.example.com|Example home page", "https://intranet.example.com/wiki|Team wiki"}, Rows(page))
        ' The URL cell does not link straight to the site: its href is a javascript: call that
        ' opens the URL through MM_openBrWindow.
        Assert.Equal("javascript: MM_openBrWindow('https://www.example.com');", page.Document.QuerySelector("#RadGrid2 a.GridHyperlink").GetAttribute("href"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheLink()
        ' The row must exist before the Browser's first request. It goes into folder 1, the folder
        ' the page opens, so the grid shows three rows.
        Fixture.Execute("INSERT INTO ExternalLinks (ExternalLinkID, PasswordListID, URL, Description) VALUES (10, 1, 'https://old.example.com', 'Old site')")
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        Assert.Equal(3, Rows(page).Length)
        ' Picks the Delete item whose handler value starts with "10¿Old site" and posts the same
        ' __doPostBack target a click would.
        page.ClickMenuItem("Delete", "10¿Old site")
        Assert.Equal(2, Rows(page).Length)
        Assert.DoesNotContain("Old site", page.Document.GetElementById("RadGrid2").TextContent)
        ' The delete must reach the database, not only the re-rendered grid.
        Assert.Equal(0L, Fixture.Scalar("SELECT COUNT(*) FROM ExternalLinks WHERE ExternalLinkID = 10"))
    End Sub

    ''' <summary>Each choice is saved as the user's layout of the links grid and applies on the next open.</summary>
    <Fact>
    Public Sub GridLayoutBoxSavesTheLayout()
        ' Reads the stored page size again on each call. The row is keyed by user, grid name and
        ' screen resolution; Scalar gives Nothing while no such row exists.
        Dim saved = Function() Fixture.Scalar("SELECT PageSize FROM GridSettings WHERE UserID = 'demo' AND GridName = 'FolderExternalLinks' AND ScreenResolution = '1920x1080'")
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        ' Posts back the combo box with the chosen value as its own form field.
        Dim choose = Sub(value As String) page.PostBack("GridActionsComboBox2", "", New Dictionary(Of String, String) From {{"GridActionsComboBox2", value}})
        Assert.Null(saved())
        choose("30")
        Assert.Equal(30L, saved())
        Assert.Contains("displayPopupMessage('Grid Settings Successfully Saved.');", page.Html)
        ' "Save" keeps the page size already chosen, 30, rather than replacing it.
        choose("Save")
        Assert.Equal(30L, saved())
        choose("0")
        Assert.Equal(0L, saved())
        ' A page size of 0 removes the pager row. This holds for the current response and, on the
        ' next line, for a new session that reads the saved layout.
        Assert.Null(page.Document.QuerySelector("#RadGrid2 tr.rgPager"))
        Assert.Null(New Browser(Fixture).Get("/passwords/shared/folder.aspx").Document.QuerySelector("#RadGrid2 tr.rgPager"))
    End Sub
End Class
