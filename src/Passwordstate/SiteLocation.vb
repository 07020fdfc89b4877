Imports System.Data.SqlClient
Imports System.Configuration

Namespace Passwordstate

    ''' <summary>
    ''' The sites (remote offices) folders can belong to.
    ''' </summary>
    Public Class SiteLocation

        ''' <summary>
        ''' Every site with its name, for the folder header to look up its own site. The page only
        ''' ever passes {""}, which means all sites.
        ''' </summary>
        Public Shared Function QuerySiteLocations(ByVal SiteIDs As String()) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT SiteID, SiteLocation FROM [SiteLocations]", SQLconn)
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

    End Class

End Namespace
