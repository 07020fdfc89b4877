Imports AngleSharp.Dom

''' <summary>
''' Showing and copying a password from the search grid, posted as the page's client script posts them:
''' GetValueButton with the clicked button's hiddenValues, AddAuditLink with the copy div's fields.
''' </summary>
Public Class ShowPasswordTests
    Implements IClassFixture(Of PageFixture)

    Private ReadOnly Fixture As PageFixture

    Public Sub New(fixture As PageFixture)
        Me.Fixture = fixture
    End Sub

    ''' <summary>initiateShowHidePassword: the button's hiddenValues, its first field and its id go with GetValueButton.</summary>
    Private Shared Function ClickMasked(page As Browser, title As String) As Browser
        Dim button = page.Document.QuerySelectorAll("a[id*='_MaskedPasswordButton_']").First(Function(a) a.GetAttribute("hiddenValues").Split("¿"c)(1) = title)
        Dim values As String = button.GetAttribute("hiddenValues")
        Return page.PostBack("GetValueButton", "", New Dictionary(Of String, String) From {
            {"hiddenPasswordField", values}, {"PasswordID", values.Split("¿"c)(0)}, {"ObjectID", button.Id}})
    End Function

    ''' <summary>The view is audited with the stored description, apostrophe intact, though hiddenValues carries it HTML-encoded ("&amp;#39;").</summary>
    <Fact>
    Public Sub ShowsThePasswordAndRecordsTheView()
        Fixture.Execute("UPDATE Passwords SET Description = 'IIS web server (Bob''s)' WHERE PasswordID = 1")
        Dim page = ClickMasked(Fixture.SearchWith("server"), "Web Server 01")
        Assert.Equal("Xk9#mP2$vL7q", page.Document.GetElementById("TheValue").GetAttribute("value"))
        Assert.Contains("showHidePassword('False');", page.Html)
        Assert.Equal(1L, Fixture.Scalar("SELECT COUNT(*) FROM Auditing WHERE ActivityName = 'Password Viewed' AND PasswordListID = 2 AND PasswordID = 1 AND UserID = 'demo' " &
                                        "AND Description LIKE '% viewed the password for ''Web Server 01'' (Servers). (Title = Web Server 01, UserName = administrator, Description = IIS web server (Bob''s)).'"))
        Assert.Equal(1L, Fixture.Scalar("SELECT COUNT(*) FROM EmailQueue WHERE ToAddress = 'demo@example.com' AND Subject = 'Password Viewed: Web Server 01'"))
    End Sub

    <Fact>
    Public Sub ShowingAPasswordDeletedMeanwhileRedirects()
        Dim page = Fixture.SearchWith("backup")
        Fixture.Execute("UPDATE Passwords SET Deleted = 1 WHERE PasswordID = 3")
        Assert.Equal("/error/recordnotfound.aspx", ClickMasked(page, "Backup Service").Location)
    End Sub

    ''' <summary>The viewer's one-time grant on list 3 given to the signed-in user (without the reason list 3 asks for, so
    ''' the row has the show button): the first view uses it up, and OneTimeAccessButton's rebind drops the list.</summary>
    <Fact>
    Public Sub OneTimeAccessIsUsedUpByTheFirstView()
        Fixture.Execute("UPDATE PasswordListsACL SET Permissions = 'V', OneTimeAccess = 1 WHERE UserID = 'demo' AND PasswordListID = 3; " &
                 "UPDATE PasswordLists SET ProvideAccessReason = 0 WHERE PasswordListID = 3")
        Dim page = ClickMasked(Fixture.SearchWith("portal"), "Intranet Portal")
        Assert.Equal("Hn3$kW8!pQ2x", page.Document.GetElementById("TheValue").GetAttribute("value"))
        Assert.Contains("showHidePassword('True');", page.Html)
        Assert.Equal(0L, Fixture.Scalar("SELECT COUNT(*) FROM PasswordListsACL WHERE UserID = 'demo' AND PasswordListID = 3"))
        page.PostBack("OneTimeAccessButton")
        Assert.Empty(page.Document.QuerySelectorAll("#SearchPasswordsGrid tr.rgRow, #SearchPasswordsGrid tr.rgAltRow"))
    End Sub

    ''' <summary>The copy div's ClipboardJS success handler: commandargument's first six fields and its last (UserName).</summary>
    <Fact>
    Public Sub CopyingIsAuditedAndAPasswordCopyNotifies()
        Fixture.Execute("INSERT INTO EmailSubscriptions (UserID, EventName, PasswordListID) VALUES ('demo', 'Password Copied To Clipboard', 2)")
        Dim page = Fixture.SearchWith("server")
        For Each field In {"Password", "UserName"}
            Dim fields = page.Document.QuerySelectorAll("div.multiple").Select(Function(d) d.GetAttribute("commandargument").Split("¿"c)).
                First(Function(c) c(0) = field AndAlso c(1) = "Web Server 01")
            page.PostBack("AddAuditLink", "", New Dictionary(Of String, String) From {{"hiddenPasswordField", String.Join("¿", fields.Take(6).Append(fields.Last()))}})
            Assert.Contains("top.initiateClipboardClear();", page.Html)
            Assert.Equal(1L, Fixture.Scalar($"SELECT COUNT(*) FROM Auditing WHERE ActivityName = '{field} Copied to Clipboard' AND PasswordListID = 2 AND PasswordID = 1 " &
                                            $"AND Description LIKE '%the {field} for ''Web Server 01'' (Servers) to the clipboard. (Title = Web Server 01, UserName = administrator,%'"))
        Next
        Assert.Equal(1L, Fixture.Scalar("SELECT COUNT(*) FROM EmailQueue WHERE Subject LIKE 'Password Copied To Clipboard: %'"))
        Assert.Equal(1L, Fixture.Scalar("SELECT COUNT(*) FROM EmailQueue WHERE Subject = 'Password Copied To Clipboard: Web Server 01' AND Body LIKE '%(PasswordID 1) in ''Servers''%'"))
    End Sub
End Class
