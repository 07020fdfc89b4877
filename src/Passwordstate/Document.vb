Imports System.Data.SqlClient
Imports System.Configuration

Namespace Passwordstate

    ''' <summary>
    ''' Documents attached to a folder. The content is stored as text, because the download code
    ''' turns it into bytes itself.
    ''' </summary>
    Public Class Document

        ''' <summary>
        ''' The folder's documents for its grid, without their content, which only a download
        ''' needs.
        ''' </summary>
        Public Shared Function QueryPasswordListDocuments(ByVal PasswordListID As String) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT DocumentID, DocumentName, PasswordListID, DocumentDescription, Modified, ModifiedBy FROM [Documents] WHERE PasswordListID = @PasswordListID ORDER BY DocumentName", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordListID", PasswordListID)
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' One document's name and content, for the download.
        ''' </summary>
        Public Shared Function QueryPasswordListDocument(ByVal DocumentID As String) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT DocumentName, DocumentContent FROM [Documents] WHERE DocumentID = @DocumentID", SQLconn)
                SQLcmd.Parameters.AddWithValue("@DocumentID", DocumentID)
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' Removes the document the folder's grid names by its id.
        ''' </summary>
        Public Shared Sub DeletePasswordListDocument(ByVal DocumentID As Integer, ByVal PasswordListID As String, ByVal PasswordList As String, ByVal DocumentName As String, ByVal IsFolder As Boolean)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("DELETE FROM [Documents] WHERE DocumentID = @DocumentID", SQLconn)
                SQLcmd.Parameters.AddWithValue("@DocumentID", DocumentID)
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace
