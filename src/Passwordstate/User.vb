Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Web

Namespace Passwordstate

    ''' <summary>
    ''' The signed-in user's own settings.
    ''' </summary>
    Public Class User

        ''' <summary>
        ''' Remembers the folder the user last viewed (0 = Passwords Home), so the next sign-in
        ''' opens on it.
        ''' </summary>
        Public Shared Sub UpdateHPPasswordListID(ByVal PasswordListID As Integer)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("UPDATE [Users] SET HPPasswordListID = @PasswordListID WHERE UserID = @UserID", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordListID", PasswordListID)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace
