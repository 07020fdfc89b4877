Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Globalization
Imports System.Web

Namespace Passwordstate

    ''' <summary>
    ''' Helpers every screen shares: the session check, the head styling, the debug log and the
    ''' date and file-name helpers the grids bind.
    ''' </summary>
    Public Class Common

        ''' <summary>
        ''' Runs first on a first request. A session without a UserID has timed out (sign-in fills
        ''' it), so the user goes to the time-out page and nothing below runs; otherwise the
        ''' request counts as activity.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(ByVal PagePath As String)
            If HttpContext.Current.Session("UserID") Is Nothing Then
                HttpContext.Current.Response.Redirect("/error/sessiontimeout.aspx", True)
            End If
            HttpContext.Current.Session("LastActiveSessionTime") = DateTime.Now
        End Sub

        ''' <summary>
        ''' The menus highlight with the BaseColor class, whose colour is a system setting, so the
        ''' rule is written into the head of each page.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("SELECT BaseColor FROM [SystemSettings]", SQLconn)
                Return "<style type=""text/css"">.BaseColor { background-color: " & SQLcmd.ExecuteScalar().ToString & " !important; color: #ffffff !important; }</style>"
            End Using
        End Function

        ''' <summary>
        ''' The page's Catch blocks record what went wrong here, with who and where, since the
        ''' user only sees the page carry on.
        ''' </summary>
        Public Shared Sub AddDebugInfoData(ByVal Title As String, ByVal Details As String, ByVal Category As String)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("INSERT INTO [DebugInfo] (LogDate, Title, Details, Category, UserID, PageURL) VALUES (GETDATE(), @Title, @Details, @Category, @UserID, @PageURL)", SQLconn)
                SQLcmd.Parameters.AddWithValue("@Title", Title)
                SQLcmd.Parameters.AddWithValue("@Details", Details)
                SQLcmd.Parameters.AddWithValue("@Category", Category)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.Parameters.AddWithValue("@PageURL", HttpContext.Current.Request.Url.AbsolutePath)
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' Reads back an expiry date the grid wrote with the user's short date pattern, so it is
        ''' parsed with that culture (the system culture when the user has none). Text that is no
        ''' date fails in CDate, whose "'Date' is not valid" message the page sends to its date
        ''' error page.
        ''' </summary>
        Public Shared Function ConvertDate(ByVal Value As String, ByVal CultureName As String) As Date
            If CultureName = "" Then CultureName = HttpContext.Current.Session("CultureInfo").ToString
            Dim Result As Date
            If Date.TryParse(Value, New CultureInfo(CultureName, False), DateTimeStyles.None, Result) Then Return Result
            Return CDate(Value)
        End Function

        ''' <summary>
        ''' The clock expiry dates are compared with; the same local clock the database's
        ''' GETDATE() stamps them with.
        ''' </summary>
        Public Shared Function GetCurrentDateTime() As Date
            Return DateTime.Now
        End Function

        ''' <summary>
        ''' Files a browser would render as markup go through the sanitizer before download, so
        ''' script in an uploaded document cannot run on this site.
        ''' </summary>
        Public Shared Function CheckIfHTMLTypeFile(ByVal FileName As String) As Boolean
            Dim HTMLExtensions As String() = {".htm", ".html", ".xhtml", ".shtml", ".mht", ".mhtml", ".svg", ".xml"}
            Return Array.IndexOf(HTMLExtensions, System.IO.Path.GetExtension(FileName).ToLower) >= 0
        End Function

        ''' <summary>
        ''' The documents grid shows an icon for each file's type, named after its extension; a type
        ''' the site has no icon for, or a name without an extension, gets the plain file icon.
        ''' </summary>
        Public Shared Function ReturnFileTypeImage(ByVal FileName As String) As String
            Dim Extension As String = System.IO.Path.GetExtension(FileName).TrimStart("."c).ToLower
            Dim Image As String = "/images/filetypes/" & Extension & "-16.png"
            If Extension = "" OrElse Not System.IO.File.Exists(HttpContext.Current.Server.MapPath(Image)) Then Image = "/images/filetypes/file-16.png"
            Return Image
        End Function

        ''' <summary>
        ''' Adds one parameter for each value and returns their names for an IN (...) list, so the
        ''' ids the page passes stay parameters however many there are.
        ''' </summary>
        Friend Shared Function AddInParameters(ByVal SQLcmd As SqlCommand, ByVal Name As String, ByVal Values As String()) As String
            Dim Names As New List(Of String)
            For Each Value As String In Values
                Names.Add(Name & Names.Count)
                SQLcmd.Parameters.AddWithValue(Names(Names.Count - 1), Value)
            Next
            Return String.Join(", ", Names)
        End Function

    End Class

End Namespace
