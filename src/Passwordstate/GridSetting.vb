Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Web
Imports Telerik.Web.UI

Namespace Passwordstate

    ''' <summary>
    ''' Grid layouts a user saved, kept per grid name and screen resolution so one user can have a
    ''' layout for each screen. The layout is the page size; 0 means all records on one page.
    ''' </summary>
    Public Class GridSetting

        ''' <summary>
        ''' Puts the saved page size back on the grid; without a saved layout the grid keeps its
        ''' markup settings.
        ''' </summary>
        Public Shared Sub LoadGridSettings(ByVal GridName As String, ByVal ScreenResolution As String, ByVal Grid As RadGrid)
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT PageSize FROM [GridSettings] WHERE UserID = @UserID AND GridName = @GridName AND ScreenResolution = @ScreenResolution", SQLconn)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.Parameters.AddWithValue("@GridName", GridName)
                SQLcmd.Parameters.AddWithValue("@ScreenResolution", ScreenResolution)
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            For Each dr As DataRow In dt.Rows
                Dim PageSize As Integer = CInt(dr("PageSize"))
                Grid.AllowPaging = PageSize > 0
                If PageSize > 0 Then Grid.PageSize = PageSize
            Next
        End Sub

        ''' <summary>
        ''' Replaces the saved layout with the page size the user just chose; a grid without paging
        ''' shows all records, saved as 0 whatever page size it still holds.
        ''' </summary>
        Public Shared Sub SaveGridSettings(ByVal GridName As String, ByVal ScreenResolution As String, ByVal Grid As RadGrid, ByVal PageSize As Integer)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("DELETE FROM [GridSettings] WHERE UserID = @UserID AND GridName = @GridName AND ScreenResolution = @ScreenResolution; " &
                    "INSERT INTO [GridSettings] (UserID, GridName, ScreenResolution, PageSize) VALUES (@UserID, @GridName, @ScreenResolution, @PageSize)", SQLconn)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.Parameters.AddWithValue("@GridName", GridName)
                SQLcmd.Parameters.AddWithValue("@ScreenResolution", ScreenResolution)
                SQLcmd.Parameters.AddWithValue("@PageSize", If(Grid.AllowPaging, PageSize, 0))
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace
