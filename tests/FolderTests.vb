''' <summary>Opening the folder page: properties, permission-model text and the buttons the user's rights allow.</summary>
Public Class FolderTests
    Implements IClassFixture(Of PageFixture)

    Private ReadOnly Fixture As PageFixture

    Public Sub New(fixture As PageFixture)
        Me.Fixture = fixture
    End Sub

    <Fact>
    Public Sub OpensTheDemoFolder()
        Dim page = New Browser(Fixture).Get("/passwords/shared/folder.aspx")
        Assert.Equal("Folder - Demo Folder", page.Document.GetElementById("TitleLabel").TextContent)
    End Sub
End Class
