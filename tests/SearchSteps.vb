Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports AngleSharp.Dom

''' <summary>
''' Steps of the search-grid tests: rows set in the stand-in's database, a search, a row of the results
''' (rows are found by their title) and the items of that row's action menu.
''' </summary>
Public Module SearchSteps

    ''' <summary>Adds a password (list, title, then any "Column = value" settings) and returns its id.</summary>
    <Extension>
    Public Function AddPassword(fixture As PageFixture, listId As Integer, title As String, Optional settings As String = "") As Long
        fixture.Execute("INSERT INTO Passwords (PasswordListID, Title, UserName, Password) VALUES (" & listId & ", '" & title & "', 'tester', 'Pw-1234!')")
        Dim id = CLng(fixture.Scalar("SELECT MAX(PasswordID) FROM Passwords"))
        If settings <> "" Then fixture.Execute("UPDATE Passwords SET " & settings & " WHERE PasswordID = " & id)
        Return id
    End Function

    ''' <summary>
    ''' Opens the page in a new session and searches while a change holds, then undoes it: the sign-in reads
    ''' the Session's rows on the first request, the search reads the rights and rows then.
    ''' </summary>
    <Extension>
    Public Function SearchWith(fixture As PageFixture, change As String, undo As String, text As String) As Browser
        If change <> "" Then fixture.Execute(change)
        Try
            Return New Browser(fixture).Get("/passwords/shared/folder.aspx").Search(text)
        Finally
            If undo <> "" Then fixture.Execute(undo)
        End Try
    End Function

    <Extension>
    Public Function SearchWith(fixture As PageFixture, text As String) As Browser
        Return fixture.SearchWith("", "", text)
    End Function

    ''' <summary>Types the text into the search box and clicks the search button.</summary>
    <Extension>
    Public Function Search(page As Browser, text As String) As Browser
        Return page.PostBack("", "", New Dictionary(Of String, String) From {{"RadComboBox1", text}, {"SearchButton.x", "1"}, {"SearchButton.y", "1"}})
    End Function

    ''' <summary>The titles of the search grid's rows, in row order.</summary>
    <Extension>
    Public Function Titles(page As Browser) As List(Of String)
        Return page.Document.QuerySelectorAll("a[id^='SearchPasswordsGrid_r'][id*='_LinkButton1_']").Select(Function(a) a.TextContent.Trim()).ToList()
    End Function

    <Extension>
    Public Function RowIndex(page As Browser, title As String) As Integer
        Dim index = page.Titles().IndexOf(title)
        Assert.True(index >= 0, "no row " & title)
        Return index
    End Function

    ''' <summary>A row's element by its control id (e.g. "Password" cell controls), or Nothing.</summary>
    <Extension>
    Public Function RowElement(page As Browser, title As String, id As String) As IElement
        Dim rowIndex = page.RowIndex(title)
        Return page.Document.QuerySelector("[id^='SearchPasswordsGrid_r" & rowIndex & "_" & id & "_']")
    End Function

    ''' <summary>The link of a row's menu item as rendered, or Nothing when the item is hidden.</summary>
    <Extension>
    Public Function MenuItem(page As Browser, title As String, text As String) As IElement
        Dim menu = page.RowElement(title, "SearchPasswordsRadMenu")
        Return menu.QuerySelectorAll("a.rmLink").FirstOrDefault(Function(a) a.TextContent.Trim() = text)
    End Function

    ''' <summary>"on", "off" (disabled) or "hidden", with the item's tooltip after a colon when it has one.</summary>
    <Extension>
    Public Function ItemState(page As Browser, title As String, text As String) As String
        Dim item = page.MenuItem(title, text)
        If item Is Nothing Then Return "hidden"
        Dim state = If(item.ClassList.Contains("rmDisabled"), "off", "on")
        Dim tip = item.GetAttribute("title")
        Return If(String.IsNullOrEmpty(tip), state, state & ":" & tip)
    End Function

    ''' <summary>Clicks an enabled menu item of a row: posts what its rendered client script posts.</summary>
    <Extension>
    Public Function ClickMenu(page As Browser, title As String, text As String) As Browser
        Dim post = Regex.Match(page.MenuItem(title, text).GetAttribute("onclick"), "__doPostBack\('([^']+)','([^']*)'\)")
        Assert.True(post.Success, text & " is not enabled")
        Return page.PostBack(post.Groups(1).Value, post.Groups(2).Value)
    End Function

    ''' <summary>Clicks a row's link or image button (the control's id in the row).</summary>
    <Extension>
    Public Function Press(page As Browser, title As String, id As String) As Browser
        Assert.NotNull(page.RowElement(title, id))
        Dim name = "SearchPasswordsGrid$r" & page.RowIndex(title) & "$" & id
        If page.Document.QuerySelector("input[name='" & name & "']") IsNot Nothing Then Return page.Click(name)
        Return page.PostBack(name)
    End Function

    ''' <summary>The header texts of the search grid's visible columns.</summary>
    <Extension>
    Public Function Headers(page As Browser) As List(Of String)
        Return page.Document.GetElementById("SearchPasswordsGrid").QuerySelectorAll("th").Select(Function(th) th.TextContent.Trim()).ToList()
    End Function

End Module
