Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions

''' <summary>
''' Helpers for the folder tests: the sign-in fills the Session on a session's first request, so a test
''' that needs another folder, other rights or other settings changes the rows just for that request.
''' </summary>
Public Module FolderRows

    ''' <summary>Opens the page in a new session while the change holds, then undoes the change.</summary>
    <Extension>
    Public Function OpenWith(fixture As PageFixture, change As String, undo As String) As Browser
        fixture.Execute(change)
        Try
            Return New Browser(fixture).Get("/passwords/shared/folder.aspx")
        Finally
            fixture.Execute(undo)
        End Try
    End Function

    ''' <summary>Opens the page on another folder (demo's last viewed folder is 1).</summary>
    <Extension>
    Public Function OpenFolder(fixture As PageFixture, folderId As Integer, Optional change As String = "", Optional undo As String = "") As Browser
        Return fixture.OpenWith("UPDATE Users SET HPPasswordListID = " & folderId & " WHERE UserID = 'demo'; " & change,
                                "UPDATE Users SET HPPasswordListID = 1 WHERE UserID = 'demo'; " & undo)
    End Function

    ''' <summary>
    ''' Posts a grid row's menu item as a click on it does: the item whose client handler gets this text
    ''' and a value starting with valueStart (the row's id).
    ''' </summary>
    <Extension>
    Public Function ClickMenuItem(page As Browser, text As String, valueStart As String) As Browser
        Dim item = page.Document.QuerySelectorAll("a.rmLink").First(Function(a) If(a.GetAttribute("onclick"), "").Contains("'" & text & "','" & valueStart))
        Dim post As Match = Regex.Match(item.GetAttribute("onclick"), "__doPostBack\('([^']+)','([^']*)'\)")
        Return page.PostBack(post.Groups(1).Value, post.Groups(2).Value)
    End Function

    ''' <summary>The text of the element with this id, trimmed.</summary>
    <Extension>
    Public Function Text(page As Browser, id As String) As String
        Return page.Document.GetElementById(id).TextContent.Trim()
    End Function

End Module
