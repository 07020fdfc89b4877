Imports System.Data.SqlClient
Imports System.Configuration

Namespace Passwordstate

    ''' <summary>
    ''' Web links kept with a folder.
    ''' </summary>
    Public Class ExternalLink

        ''' <summary>
        ''' The folder's links for its grid. The grid keys them as LinkID, so the link's own id
        ''' comes back under that name.
        ''' </summary>
        Public Shared Function QueryFolderExternalLinks(ByVal PasswordListID As String) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT ExternalLinkID AS LinkID, URL, Description FROM [ExternalLinks] WHERE PasswordListID = @PasswordListID ORDER BY Description", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordListID", PasswordListID)
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' Removes a link from its folder.
        ''' </summary>
        Public Shared Sub DeleteExternalLink(ByVal ExternalLinkID As Integer)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("DELETE FROM [ExternalLinks] WHERE ExternalLinkID = @ExternalLinkID", SQLconn)
                SQLcmd.Parameters.AddWithValue("@ExternalLinkID", ExternalLinkID)
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace
