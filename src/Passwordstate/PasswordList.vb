Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Web

Namespace Passwordstate

    ''' <summary>
    ''' Folders and password lists: their properties and the signed-in user's rights on them.
    ''' Passwords Home is the row with id 0, so it needs no special case here.
    ''' </summary>
    Public Class PasswordList

        ''' <summary>
        ''' The user's permission rows on the folder, direct or through a security group. Ordered
        ''' V, M, A because the caller keeps the last row, which is then the highest right; no row
        ''' means no access.
        ''' </summary>
        Public Shared Function CheckPasswordListFolderPermission(ByVal PasswordListID As String) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT Permissions FROM [PasswordListsACL] WHERE PasswordListID = @PasswordListID AND (UserID = @UserID OR SecurityGroupID IN (SELECT SecurityGroupID FROM [SecurityGroupsMembership] WHERE UserID = @UserID)) ORDER BY Permissions DESC", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordListID", PasswordListID)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' The properties the folder header shows (name, description, site, permission model,
        ''' permalink), one row for each id asked for.
        ''' </summary>
        Public Shared Function QueryPasswordLists(ByVal PasswordListIDs As String()) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("", SQLconn)
                SQLcmd.CommandText = "SELECT PasswordList, PasswordListID, Description, SiteID, ManualFolderPermissions, CustomPermalink FROM [PasswordLists] WHERE PasswordListID IN (" & Common.AddInParameters(SQLcmd, "@PasswordListID", PasswordListIDs) & ")"
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' The Administration area's view of the same folders. QueryPasswordLists applies no
        ''' per-user filter either, so the two give the same rows.
        ''' </summary>
        Public Shared Function QueryPasswordFolders_Admin(ByVal PasswordListIDs As String()) As DataTable
            Return QueryPasswordLists(PasswordListIDs)
        End Function

        ''' <summary>
        ''' The user's right on each folder with the folder's propagation flag and parent, for the
        ''' buttons and the permission-model text. A folder the user has no row on still comes
        ''' back, with "G" (no access), so the buttons never keep the previous folder's right.
        ''' Rights held directly and through groups come back as one row with the highest (A, M,
        ''' V sort in that order), because the page disables the buttons on any row with V.
        ''' </summary>
        Public Shared Function QueryPasswordListAccess(ByVal PasswordListIDs As String()) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("", SQLconn)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.CommandText = "SELECT ISNULL(MIN(PasswordListsACL.Permissions), N'G') AS Permissions, PasswordLists.PropagatePermissions, TreeViewState.ParentListID " &
                    "FROM [PasswordLists] INNER JOIN [TreeViewState] ON TreeViewState.PasswordListID = PasswordLists.PasswordListID " &
                    "LEFT OUTER JOIN [PasswordListsACL] ON PasswordListsACL.PasswordListID = PasswordLists.PasswordListID AND (PasswordListsACL.UserID = @UserID OR PasswordListsACL.SecurityGroupID IN (SELECT SecurityGroupID FROM [SecurityGroupsMembership] WHERE UserID = @UserID)) " &
                    "WHERE PasswordLists.PasswordListID IN (" & Common.AddInParameters(SQLcmd, "@PasswordListID", PasswordListIDs) & ") GROUP BY PasswordLists.PasswordListID, PasswordLists.PropagatePermissions, TreeViewState.ParentListID"
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' True when the parent folder, or any folder above it, propagates its permissions down,
        ''' since that decides which permission model the header describes.
        ''' </summary>
        Public Shared Function CheckIfParentFolderPropagatingPermissions(ByVal ParentListID As String, ByVal Flag As Boolean) As Boolean
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("WITH Ancestors AS (SELECT PasswordListID, ParentListID FROM [TreeViewState] WHERE PasswordListID = @ParentListID " &
                    "UNION ALL SELECT TreeViewState.PasswordListID, TreeViewState.ParentListID FROM [TreeViewState] INNER JOIN Ancestors ON TreeViewState.PasswordListID = Ancestors.ParentListID) " &
                    "SELECT COUNT(*) FROM Ancestors INNER JOIN [PasswordLists] ON PasswordLists.PasswordListID = Ancestors.PasswordListID WHERE PasswordLists.PropagatePermissions = 1", SQLconn)
                SQLcmd.Parameters.AddWithValue("@ParentListID", ParentListID)
                Return CInt(SQLcmd.ExecuteScalar()) > 0
            End Using
        End Function

        ''' <summary>
        ''' The user's saved choice of visible columns for a grid ("S" = the search grid). No row
        ''' leaves the grid's own defaults.
        ''' </summary>
        Public Shared Function QueryHomePageColumns(ByVal GridType As String) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT UserName_Visible, Description_Visible, AccountType_Visible, URL_Visible, Password_Visible, PasswordStrength_Visible, ExpiryDate_Visible, TreePath_Visible FROM [HomePageColumns] WHERE UserID = @UserID AND GridType = @GridType", SQLconn)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.Parameters.AddWithValue("@GridType", GridType)
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

    End Class

End Namespace
