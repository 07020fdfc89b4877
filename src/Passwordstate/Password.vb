Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Linq
Imports System.Web

Namespace Passwordstate

    ''' <summary>
    ''' Password records: search, reveal, check-out and check-in, the row actions of the search
    ''' grid, and the strength measure.
    ''' </summary>
    Public Class Password

        ''' <summary>
        ''' The search grid's rows. Only the lists passed in (the readable lists under the folder)
        ''' are searched, and not the recycle bin; a record matches when any word of the text
        ''' occurs in its title, user name, description, notes or URL. Each row carries the user's
        ''' highest right on its list and the list's settings and strength policy, which decide how
        ''' the row is shown.
        ''' </summary>
        Public Shared Function SearchAllPasswords(ByVal SearchText As String, ByVal PasswordListIDs As String) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("", SQLconn)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))

                Dim ListParameters As String = Common.AddInParameters(SQLcmd, "@PasswordListID", PasswordListIDs.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries))
                If ListParameters = "" Then ListParameters = "NULL"

                Dim WordConditions As New List(Of String)
                For Each Word As String In SearchText.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim WordParameter As String = "@Word" & WordConditions.Count
                    WordConditions.Add("Passwords.Title LIKE " & WordParameter & " OR Passwords.UserName LIKE " & WordParameter & " OR Passwords.Description LIKE " & WordParameter & " OR Passwords.Notes LIKE " & WordParameter & " OR Passwords.URL LIKE " & WordParameter)
                    SQLcmd.Parameters.AddWithValue(WordParameter, "%" & Word & "%")
                Next
                If WordConditions.Count = 0 Then WordConditions.Add("1 = 0")

                SQLcmd.CommandText = "SELECT Passwords.PasswordID, Passwords.PasswordListID, PasswordLists.PasswordList, Passwords.Title, Passwords.Description, " &
                    "(SELECT MIN(Permissions) FROM [PasswordListsACL] WHERE PasswordListsACL.PasswordListID = Passwords.PasswordListID AND (PasswordListsACL.UserID = @UserID OR PasswordListsACL.SecurityGroupID IN (SELECT SecurityGroupID FROM [SecurityGroupsMembership] WHERE UserID = @UserID))) AS Permissions, " &
                    "(SELECT MIN(FavoritePasswordID) FROM [FavoritePasswords] WHERE FavoritePasswords.PasswordID = Passwords.PasswordID AND FavoritePasswords.UserID = @UserID) AS FavoritePasswordID, " &
                    "(SELECT MIN(PasswordACLID) FROM [PasswordsACL] WHERE PasswordsACL.PasswordID = Passwords.PasswordID) AS PasswordACLID, " &
                    "(SELECT MIN(DocumentID) FROM [Documents] WHERE Documents.PasswordID = Passwords.PasswordID) AS DocumentID, " &
                    "Passwords.LinkID, PasswordLists.PrivatePasswordList, Passwords.UserName, PasswordLists.ProvideAccessReason, Passwords.PasswordResetEnabled, Passwords.ScriptID, " &
                    "AccountTypes.AccountType, Passwords.CheckInAt, PasswordLists.RequiresCheckOut, Passwords.CheckOutUserID, CheckOutUsers.FirstName AS CheckOutFirstName, CheckOutUsers.Surname AS CheckOutSurname, " &
                    "PasswordLists.ChangeOnCheckin, PasswordLists.PropagatePermissions, Passwords.Notes, PasswordLists.HidePasswords, Passwords.HostID, PasswordLists.PasswordResetEnabled AS PasswordListResetEnabled, " &
                    "Passwords.Password, PasswordLists.SessionRecording, PasswordLists.TreePath, PasswordLists.ImageFileName AS PL_ImageFileName, AccountTypes.ImageFileName, Passwords.URL, Passwords.ExpiryDate, " &
                    "PasswordStrengthPolicies.MinimumLowerCaseCharacters, PasswordStrengthPolicies.MinimumNumericCharacters, PasswordStrengthPolicies.MinimumSymbolCharacters, PasswordStrengthPolicies.MinimumUpperCaseCharacters, " &
                    "PasswordStrengthPolicies.PreferredPasswordLength, PasswordStrengthPolicies.RequiresUpperAndLowerCase, PasswordStrengthPolicies.CalculationWeightings " &
                    "FROM [Passwords] INNER JOIN [PasswordLists] ON PasswordLists.PasswordListID = Passwords.PasswordListID " &
                    "INNER JOIN [PasswordStrengthPolicies] ON PasswordStrengthPolicies.PasswordStrengthPolicyID = PasswordLists.PasswordStrengthPolicyID " &
                    "LEFT OUTER JOIN [AccountTypes] ON AccountTypes.AccountTypeID = Passwords.AccountTypeID " &
                    "LEFT OUTER JOIN [Users] AS CheckOutUsers ON CheckOutUsers.UserID = Passwords.CheckOutUserID " &
                    "WHERE Passwords.Deleted = 0 AND Passwords.PasswordListID IN (" & ListParameters & ") AND (" & String.Join(" OR ", WordConditions) & ") ORDER BY Passwords.Title"
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            ' The holder's name shows in the checked-out tooltip.
            dt.Columns.Add("CheckOutUserName", GetType(String), "CheckOutFirstName + ' ' + CheckOutSurname")
            Return dt
        End Function

        ''' <summary>
        ''' Scores a password 0 (very poor) to 4 (excellent) against a policy. The weightings are
        ''' "Length;Lower;Upper;Numeric;Symbol" percentages; each part scores its weight times the
        ''' share of its target met (the preferred length, or the minimum count, at least 1). A
        ''' policy that requires both cases caps a password missing one at 1.
        ''' </summary>
        Public Shared Function getPasswordStrength(ByVal Password As String, ByVal CalculationWeightings As String, ByVal PreferredPasswordLength As String, ByVal MinimumLowerCaseCharacters As String, ByVal MinimumNumericCharacters As String, ByVal MinimumSymbolCharacters As String, ByVal MinimumUpperCaseCharacters As String, ByVal RequiresUpperAndLowerCase As String) As Integer
            If Password = "" Then Return 0
            If CalculationWeightings = "" OrElse CalculationWeightings.Split(";"c).Length < 5 Then CalculationWeightings = "40;15;15;15;15"
            Dim Weights As String() = CalculationWeightings.Split(";"c)
            Dim LowerCount As Integer = Password.Count(Function(c) Char.IsLower(c))
            Dim UpperCount As Integer = Password.Count(Function(c) Char.IsUpper(c))
            Dim Counts As Integer() = {Password.Length, LowerCount, UpperCount, Password.Count(Function(c) Char.IsDigit(c)), Password.Count(Function(c) Not Char.IsLetterOrDigit(c))}
            Dim Targets As Double() = {Val(PreferredPasswordLength), Val(MinimumLowerCaseCharacters), Val(MinimumUpperCaseCharacters), Val(MinimumNumericCharacters), Val(MinimumSymbolCharacters)}
            Dim Score As Double = 0
            For i As Integer = 0 To 4
                Score += Val(Weights(i)) * Math.Min(1, Counts(i) / Math.Max(1, Targets(i)))
            Next
            Dim Strength As Integer = CInt(Math.Min(4, Math.Floor(Score / 20)))
            If (RequiresUpperAndLowerCase = "True" Or RequiresUpperAndLowerCase = "1") And (LowerCount = 0 Or UpperCount = 0) Then Strength = Math.Min(1, Strength)
            Return Strength
        End Function

        ''' <summary>
        ''' The one record whose value the user asked to see, keyed on its PasswordID (Keys(1)).
        ''' Keys(0) is not used: in the provide-reason layout it holds the user name, not the list.
        ''' </summary>
        Public Shared Function QueryPassword(ByVal Keys As String()) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT Passwords.Password, Passwords.PasswordListID, PasswordLists.PasswordList, Passwords.PasswordID, Passwords.Title, Passwords.Description, Passwords.UserName " &
                    "FROM [Passwords] INNER JOIN [PasswordLists] ON PasswordLists.PasswordListID = Passwords.PasswordListID WHERE Passwords.PasswordID = @PasswordID AND Passwords.Deleted = 0", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordID", Keys(1))
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' A one-time grant lets the user see the passwords of a list once: seeing or copying one
        ''' uses it up. Deletes the user's one-time rows on the password's list and returns True
        ''' when there was one, so the list drops out of the user's search at once.
        ''' </summary>
        Public Shared Function CheckIfOneTimeAccess(ByVal PasswordID As String, ByVal Title As String, ByVal PasswordListID As String, ByVal PasswordList As String) As Boolean
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("DELETE FROM [PasswordListsACL] WHERE OneTimeAccess = 1 AND UserID = @UserID AND PasswordListID IN (SELECT PasswordListID FROM [Passwords] WHERE PasswordID = @PasswordID)", SQLconn)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                Return SQLcmd.ExecuteNonQuery() > 0
            End Using
        End Function

        ''' <summary>
        ''' Before the launcher uses a credential that must be checked out, the page needs to know
        ''' who holds it ("" when free), its list's check-out duration and its link. They go into
        ''' Session, with the prefix "SQL" for SQL Server accounts, where the page reads them.
        ''' </summary>
        Public Shared Sub QueryPasswordCheckOutSettings(ByVal PasswordID As String, ByVal SQLServerAccount As Boolean)
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("SELECT Passwords.CheckOutUserID, PasswordLists.CheckInHour, PasswordLists.CheckInMin, Passwords.LinkID FROM [Passwords] INNER JOIN [PasswordLists] ON PasswordLists.PasswordListID = Passwords.PasswordListID WHERE Passwords.PasswordID = @PasswordID", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Dim Prefix As String = If(SQLServerAccount, "SQL", "")
            For Each dr As DataRow In dt.Rows
                HttpContext.Current.Session(Prefix & "CheckOutUserID") = dr("CheckOutUserID").ToString
                HttpContext.Current.Session(Prefix & "CheckInHour") = dr("CheckInHour")
                HttpContext.Current.Session(Prefix & "CheckInMin") = dr("CheckInMin")
                HttpContext.Current.Session(Prefix & "LinkID") = dr("LinkID").ToString
            Next
        End Sub

        ''' <summary>
        ''' Checks the password, and every copy linked to it, out to the user until the list's
        ''' check-out duration has passed.
        ''' </summary>
        Public Shared Sub CheckOutPassword(ByVal PasswordID As String, ByVal PasswordListID As String, ByVal CheckInHour As String, ByVal CheckInMin As String, ByVal LinkID As String)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("UPDATE [Passwords] SET CheckOutUserID = @UserID, CheckInAt = DATEADD(minute, @Minutes, GETDATE()) WHERE Deleted = 0 AND (PasswordID = @PasswordID OR LinkID = @LinkID)", SQLconn)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.Parameters.AddWithValue("@Minutes", CInt(CheckInHour) * 60 + CInt(CheckInMin))
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                SQLcmd.Parameters.AddWithValue("@LinkID", If(LinkID = "", DBNull.Value, CObj(LinkID)))
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' Hands the password, and every copy linked to it, back. A list that changes passwords
        ''' on check-in gets the record expired now, so the reset process changes it.
        ''' </summary>
        Public Shared Sub CheckInPassword(ByVal PasswordID As String, ByVal PasswordListID As String, ByVal LinkID As String, ByVal ChangeOnCheckIn As String)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("UPDATE [Passwords] SET CheckOutUserID = NULL, CheckInAt = NULL" & If(ChangeOnCheckIn = "True", ", ExpiryDate = GETDATE()", "") & " WHERE Deleted = 0 AND (PasswordID = @PasswordID OR LinkID = @LinkID)", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                SQLcmd.Parameters.AddWithValue("@LinkID", If(LinkID = "", DBNull.Value, CObj(LinkID)))
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' Deleting only moves the record to the recycle bin, noting who and when, so it can be
        ''' restored.
        ''' </summary>
        Public Shared Sub MovePasswordRecycleBin(ByVal PasswordID As String, ByVal Title As String, ByVal PasswordList As String, ByVal PasswordListID As String, ByVal UserName As String, ByVal Description As String)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("UPDATE [Passwords] SET Deleted = 1, DeletedBy = @UserID, DeletedDate = GETDATE() WHERE PasswordID = @PasswordID AND Deleted = 0", SQLconn)
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' Marks the password as one of the user's favourites, or, when the row already carries
        ''' the user's favourite id, removes that mark.
        ''' </summary>
        Public Shared Sub ToggleFavoriteStatus(ByVal PasswordID As String, ByVal FavoritePasswordID As String)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("DELETE FROM [FavoritePasswords] WHERE FavoritePasswordID = @FavoritePasswordID AND UserID = @UserID", SQLconn)
                If FavoritePasswordID = "" Then SQLcmd.CommandText = "INSERT INTO [FavoritePasswords] (UserID, PasswordID) VALUES (@UserID, @PasswordID)"
                SQLcmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                SQLcmd.Parameters.AddWithValue("@FavoritePasswordID", FavoritePasswordID)
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' Takes the password out of its link group. A group left with a single member is no
        ''' longer a link, so that member is unlinked too.
        ''' </summary>
        Public Shared Sub UnlinkPassword(ByVal PasswordID As String, ByVal LinkID As String)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("UPDATE [Passwords] SET LinkID = NULL WHERE PasswordID = @PasswordID; " &
                    "UPDATE [Passwords] SET LinkID = NULL WHERE LinkID = @LinkID AND (SELECT COUNT(*) FROM [Passwords] WHERE LinkID = @LinkID) = 1", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                SQLcmd.Parameters.AddWithValue("@LinkID", LinkID)
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' Makes the password due now, so the reset process changes it and the grid shows it as
        ''' expiring.
        ''' </summary>
        Public Shared Sub ExpirePasswordNow(ByVal PasswordID As String, ByVal PasswordListID As String, ByVal Flag As String)
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                SQLconn.Open()
                Dim SQLcmd As New SqlCommand("UPDATE [Passwords] SET ExpiryDate = GETDATE() WHERE PasswordID = @PasswordID", SQLconn)
                SQLcmd.Parameters.AddWithValue("@PasswordID", PasswordID)
                SQLcmd.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace
