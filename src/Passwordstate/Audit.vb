Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Web

Namespace Passwordstate

    ''' <summary>
    ''' The audit trail: who did what to which password, and when.
    ''' </summary>
    Public Class Audit

        ''' <summary>
        ''' Records one event of the signed-in user against a password list and password (0 where
        ''' there is no password, as for documents).
        ''' </summary>
        Public Shared Sub AddAuditing(ByVal ActivityName As String, ByVal Description As String, ByVal PasswordListID As String, ByVal PasswordID As String)
            AddHostAuditing(ActivityName, Description, PasswordListID, PasswordID, Nothing)
        End Sub

        ''' <summary>
        ''' Records an event that also names the host a remote session went to.
        ''' </summary>
        Public Shared Sub AddHostAuditing(ByVal ActivityName As String, ByVal Description As String, ByVal PasswordListID As String, ByVal PasswordID As String, ByVal HostID As String)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("INSERT INTO [Auditing] (AuditDate, UserID, ActivityName, Description, PasswordListID, PasswordID, HostID) VALUES (GETDATE(), @UserID, @ActivityName, @Description, @PasswordListID, @PasswordID, @HostID)", SQLconn)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.Parameters.AddWithValue("@ActivityName", ActivityName)
                SQLcmd.Parameters.AddWithValue("@Description", Description)
                SQLcmd.Parameters.AddWithValue("@PasswordListID", PasswordListID)
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                SQLcmd.Parameters.AddWithValue("@HostID", If(CObj(HostID), DBNull.Value))
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace
