Imports System.Data.SqlClient
Imports System.Configuration

Namespace Passwordstate

    ''' <summary>
    ''' Features granted to users, directly or through their security groups.
    ''' </summary>
    Public Class FeaturePermission

        ''' <summary>
        ''' True when the feature is granted to the user or to one of the user's groups; the page
        ''' uses it to warn that remote sessions are recorded.
        ''' </summary>
        Public Shared Function QueryFeaturesAccess(ByVal FeatureName As String, ByVal UserID As String) As Boolean
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("SELECT COUNT(*) FROM [FeaturePermissions] WHERE FeatureName = @FeatureName AND (UserID = @UserID OR SecurityGroupID IN (SELECT SecurityGroupID FROM [SecurityGroupsMembership] WHERE UserID = @UserID))", SQLconn)
                SQLcmd.Parameters.AddWithValue("@FeatureName", FeatureName)
                SQLcmd.Parameters.AddWithValue("@UserID", UserID)
                Return CInt(SQLcmd.ExecuteScalar()) > 0
            End Using
        End Function

    End Class

End Namespace
