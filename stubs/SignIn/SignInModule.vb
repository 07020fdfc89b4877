' Stand-in for the product's sign-in, which is not part of this project. It checks no password:
' while the Session holds no UserID, it signs in the user the web.config appSetting "SignInUser"
' names, by copying that user's Users row and the single SystemSettings row into the Session
' (column name = Session key), and opens the page on the user's last viewed folder.
' Registered in web.config as <add name="SignIn" type="SignInModule, SignIn" />.

Imports System.Configuration
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web

Public Class SignInModule
    Implements IHttpModule

    Public Sub Init(ByVal context As HttpApplication) Implements IHttpModule.Init
        AddHandler context.PostAcquireRequestState, AddressOf SignIn
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub

    ''' <summary>
    ''' Runs once the Session is available; requests without a Session (static files) and
    ''' sessions already signed in are left alone. The folder's name comes along with the row,
    ''' because the page titles itself from Session("PasswordList") before it reads the folder.
    ''' </summary>
    Private Sub SignIn(ByVal sender As Object, ByVal e As EventArgs)
        Dim Session As SessionState.HttpSessionState = CType(sender, HttpApplication).Context.Session
        If Session Is Nothing OrElse Session("UserID") IsNot Nothing Then Return

        Dim dt As New DataTable
        Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            Dim SQLcmd As New SqlCommand("SELECT Users.*, SystemSettings.*, PasswordLists.PasswordList FROM [Users] CROSS JOIN [SystemSettings] " &
                "LEFT OUTER JOIN [PasswordLists] ON PasswordLists.PasswordListID = Users.HPPasswordListID WHERE Users.UserID = @UserID", SQLconn)
            SQLcmd.Parameters.AddWithValue("@UserID", ConfigurationManager.AppSettings("SignInUser"))
            Dim SQLda As New SqlDataAdapter(SQLcmd)
            SQLda.Fill(dt)
        End Using

        For Each dr As DataRow In dt.Rows
            For Each Column As DataColumn In dt.Columns
                Session(Column.ColumnName) = dr(Column)
            Next
            Session("PasswordListID") = dr("HPPasswordListID").ToString
        Next
    End Sub

End Class
