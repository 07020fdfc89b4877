Imports System.Text
Imports AngleSharp.Html.Dom

''' <summary>
''' The search grid's rows as the page renders them: expiry highlight, strength and bad passwords, masking and
''' the XOR'd values the copy divs carry. Each test sets the system settings it relies on before it signs in.
''' </summary>
Public Class RowRenderingTests
    Implements IClassFixture(Of PageFixture)

    Private ReadOnly Fixture As PageFixture

    Public Sub New(fixture As PageFixture)
        Me.Fixture = fixture
    End Sub

    Private Function Search(words As String, Optional settings As String = Nothing) As Browser
        If settings IsNot Nothing Then Fixture.Execute("UPDATE SystemSettings SET " & settings)
        Return Fixture.SearchWith(words)
    End Function

    ''' <summary>The row of a password, found by the PasswordID in its user name's copy div.</summary>
    Private Shared Function Row(page As Browser, passwordId As Long) As IHtmlTableRowElement
        Return page.Document.QuerySelectorAll("#SearchPasswordsGrid tr").OfType(Of IHtmlTableRowElement).Single(
            Function(tr) tr.QuerySelector("div.multiple[commandargument^='UserName']")?.GetAttribute("commandargument").Split("¿"c)(3) = passwordId.ToString)
    End Function

    Private Shared Function StrengthImage(page As Browser, passwordId As Integer) As String
        Return Row(page, passwordId).QuerySelector("img[id*='_PasswordStrengthImage_']").GetAttribute("src")
    End Function

    <Fact>
    Public Sub ExpiryDateIsRedWithinAMonth()
        Dim page = Search("server backup")
        Dim red = Function(id As Integer) Row(page, id).Cells.Last().GetAttribute("style").Contains("color:Red")
        Assert.True(red(1), "in 10 days")
        Assert.False(red(2), "in 90 days")
        Assert.False(red(3), "no expiry date")
        Assert.Equal(Date.Today.AddDays(10).ToString("M/d/yyyy", Globalization.CultureInfo.InvariantCulture), Row(page, 1).Cells.Last().TextContent)
    End Sub

    ''' <summary>Password 3 is the bad password "letmein"; password 4 becomes "LetMeIn2024!", which only contains it.</summary>
    <Fact>
    Public Sub BadPasswordsTakeTheBadPasswordStrength()
        Fixture.Execute("UPDATE Passwords SET Password = 'LetMeIn2024!' WHERE PasswordID = 4")
        Dim exact = Search("backup", "BadPasswordStrengthIndicator = 3, UseRegExMatchingBadPasswords = 0")
        Assert.Equal("/images/pstrength3_l.png", StrengthImage(exact, 3))
        Assert.Equal("Strong", Row(exact, 3).QuerySelector("div.multiple[commandargument^='Password']").GetAttribute("commandargument").Split("¿"c)(6))
        Assert.Equal("/images/pstrength4_l.png", StrengthImage(exact, 4))
        Dim contains = Search("backup", "BadPasswordStrengthIndicator = 3, UseRegExMatchingBadPasswords = 1")
        Assert.Equal("/images/pstrength3_l.png", StrengthImage(contains, 4))
        Assert.Equal("Strong", Row(contains, 4).QuerySelector("a[id*='_MaskedPasswordButton2_']").GetAttribute("hiddenValues").Split("¿"c)(4))
        Dim off = Search("backup", "BadPasswordStrengthIndicator = 5, UseRegExMatchingBadPasswords = 1")
        Assert.Equal("/images/pstrength1_l.png", StrengthImage(off, 3))
        Assert.Equal("Weak", Row(off, 3).QuerySelector("div.multiple[commandargument^='Password']").GetAttribute("commandargument").Split("¿"c)(6))
    End Sub

    ''' <summary>A checked-out password's cell has white text; the tooltip in it takes a text colour of its own from its class.</summary>
    <Fact>
    Public Sub CheckedOutToolTipHasItsOwnTextColour()
        Dim page = Fixture.SearchWith("UPDATE Passwords SET CheckOutUserID = 'demo', CheckInAt = strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime', '+1 hours') WHERE PasswordID = 1",
                                      "UPDATE Passwords SET CheckOutUserID = NULL, CheckInAt = NULL WHERE PasswordID = 1", "Database Server")
        Dim tip = page.RowElement("Database Server", "CheckedOutToolTip")
        Assert.Contains("color:White", tip.Closest("td").GetAttribute("style"))
        Dim css = New Browser(Fixture).Get(New Uri(New Uri(page.Url), page.Document.QuerySelector("link[href*='stylesheet']").GetAttribute("href")).PathAndQuery).Html
        Assert.Matches("\." & tip.ClassName & " \{[^}]*[{;] color:", css)
    End Sub

    ''' <summary>The button's text and its hiddenValues field 3 are the same mask: the client script compares them.</summary>
    <Fact>
    Public Sub MaskIsAsLongAsThePasswordOrTheMaskingLength()
        For Each setting In {0, 5}
            Dim button = Row(Search("server", "PasswordMaskingLength = " & setting), 1).QuerySelector("a[id*='_MaskedPasswordButton_']")
            Dim mask As New String("*"c, If(setting = 0, 12, setting))
            Assert.Equal(mask, button.TextContent)
            Assert.Equal(mask, button.GetAttribute("hiddenValues").Split("¿"c)(3))
        Next
    End Sub

    ''' <summary>The URL is JavaScript text in the link's attribute: a quote in it stays in the link, with the icon or as text.</summary>
    <Fact>
    Public Sub UrlWithAQuoteStaysInItsLink()
        Dim id = Fixture.AddPassword(3, "Quoted Url", "URL = 'https://intranet.example.com/search?q=""staff""'")
        For Each icon In {1, 0}
            Dim page = Fixture.SearchWith("UPDATE Users SET ShowIconForURLFields = " & icon & " WHERE UserID = 'demo'", "UPDATE Users SET ShowIconForURLFields = 1 WHERE UserID = 'demo'", "Quoted")
            Dim link = Row(page, id).QuerySelector("a[href^='javascript: MM_openBrWindow']")
            Assert.Equal("javascript: MM_openBrWindow('https://intranet.example.com/search?q=\""staff\""', '" & id & "');", link.GetAttribute("href"))
        Next
    End Sub

    ''' <summary>decodeValue in the page's script: hex bytes XOR "9119", read as UTF-8.</summary>
    <Fact>
    Public Sub CopyDivsCarryTheValueXoredWithTheKey()
        Fixture.Execute("INSERT INTO Passwords (PasswordListID, Title, UserName, Password) VALUES (2, 'Umlaut Account', 'jürgen', 'Pässwörd€9')")
        Dim divs = Search("server backup umlaut").Document.QuerySelectorAll("#SearchPasswordsGrid div.multiple")
        Assert.Equal(8, divs.Length)
        For Each div In divs
            Dim fields = div.GetAttribute("commandargument").Split("¿"c)
            Dim bytes = Convert.FromHexString(div.Id).Select(Function(b, i) CByte(b Xor AscW("9119"(i Mod 4)))).ToArray()
            Assert.Equal(CStr(Fixture.Scalar($"SELECT {fields(0)} FROM Passwords WHERE PasswordID = {fields(3)}")), Encoding.UTF8.GetString(bytes))
        Next
    End Sub
End Class
