Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Web

Namespace Passwordstate

    ''' <summary>
    ''' E-mail to users who subscribed to events. Messages are only queued; sending them is the
    ''' mail service's work, not the page's.
    ''' </summary>
    Public Class Email

        ''' <summary>
        ''' Queues one message for each user subscribed to the event on this password list or on
        ''' all lists.
        ''' </summary>
        Public Shared Sub NotifySubscribers(ByVal EventName As String, ByVal PasswordListID As String, ByVal PasswordList As String, ByVal PasswordID As String, ByVal Title As String, ByVal Extra As String)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("INSERT INTO [EmailQueue] (ToAddress, Subject, Body, QueuedDate) SELECT Users.EmailAddress, @Subject, @Body, GETDATE() FROM [EmailSubscriptions] INNER JOIN [Users] ON Users.UserID = EmailSubscriptions.UserID " &
                    "WHERE EmailSubscriptions.EventName = @EventName AND (EmailSubscriptions.PasswordListID IS NULL OR EmailSubscriptions.PasswordListID = @PasswordListID)", SQLconn)
                SQLcmd.Parameters.AddWithValue("@Subject", EventName & ": " & Title)
                SQLcmd.Parameters.AddWithValue("@Body", HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & "): " & EventName & " - '" & Title & "' (PasswordID " & PasswordID & ") in '" & PasswordList & "' at " & DateTime.Now & ".")
                SQLcmd.Parameters.AddWithValue("@EventName", EventName)
                SQLcmd.Parameters.AddWithValue("@PasswordListID", PasswordListID)
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace
