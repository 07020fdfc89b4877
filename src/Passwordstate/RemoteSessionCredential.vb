Imports System.Data.SqlClient
Imports System.Configuration

Namespace Passwordstate

    ''' <summary>
    ''' Credentials used to open remote sessions to hosts through the locally installed launcher.
    ''' </summary>
    Public Class RemoteSessionCredential

        ''' <summary>
        ''' The credential with its host, for the launcher and the audit text: TreePath is the full
        ''' path of the credential's list, and LaunchURL the address the client launcher opens
        ''' (connection type, host, port and PasswordID; never the password).
        ''' </summary>
        Public Shared Function QueryLocalAccountCredentialsForHost(ByVal HostID As String, ByVal BrowserBased As Boolean, ByVal Flag As Boolean, ByVal PasswordID As String, ByVal SQLServerAccount As Boolean) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT Hosts.HostID, Hosts.HostName, Hosts.HostType, Hosts.OperatingSystem, Hosts.RemoteConnectionType, Hosts.RemoteConnectionPortNumber, Hosts.RemoteConnectionParameters, Hosts.HostTitle, " &
                    "PasswordLists.TreePath AS ParentTreePath, PasswordLists.PasswordList, Passwords.UserName, Passwords.PasswordListID, Passwords.PasswordID " &
                    "FROM [Passwords] INNER JOIN [Hosts] ON Hosts.HostID = Passwords.HostID INNER JOIN [PasswordLists] ON PasswordLists.PasswordListID = Passwords.PasswordListID " &
                    "WHERE Passwords.PasswordID = @PasswordID AND Passwords.HostID = @HostID", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                SQLcmd.Parameters.AddWithValue("@HostID", HostID)
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            dt.Columns.Add("TreePath", GetType(String), "IIF(ParentTreePath = '\', '', ParentTreePath) + '\' + PasswordList")
            dt.Columns.Add("LaunchURL", GetType(String), "'rsl://' + RemoteConnectionType + '/' + HostName + ':' + Convert(RemoteConnectionPortNumber, 'System.String') + '?PasswordID=' + Convert(PasswordID, 'System.String')")
            Return dt
        End Function

    End Class

End Namespace
