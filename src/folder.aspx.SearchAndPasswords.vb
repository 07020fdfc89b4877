Imports System.Web
Imports System.Web.UI
Imports System.Configuration

Partial Class passwords_shared_folder
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState


    Protected Sub AddPasswordViewedEvent(ByVal strPasswordListID As String, ByVal strPasswordList As String, ByVal strPasswordID As String, ByVal strTitle As String, ByVal strDescription As String, ByVal strUserName As String)
        ' Subscribers are notified before the audit entry is written, so an exception from
        ' NotifySubscribers means no audit record is added. The audit text names the current
        ' session user by first name, surname and UserID, followed by the record title and list.
        Dim strAuditMessage As String = ""
        Dim strAdditionalDetails As String = ""

        Passwordstate.Email.NotifySubscribers("Password Viewed", strPasswordListID, strPasswordList, strPasswordID, strTitle, "")

        strAuditMessage = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") viewed the password for '" & strTitle & "' (" & strPasswordList & "). "

        ' Optional parts are added only when non-empty. For example, Title "Web", UserName "bob"
        ' and an empty description give "(Title = Web, UserName = bob)." appended to the audit
        ' message.
        strAdditionalDetails = "(Title = " & strTitle
        If strUserName <> "" Then
            strAdditionalDetails &= ", UserName = " & strUserName
        End If
        If strDescription <> "" Then
            strAdditionalDetails &= ", Description = " & strDescription
        End If
        strAdditionalDetails &= ")."
        strAuditMessage &= strAdditionalDetails

        Passwordstate.Audit.AddAuditing("Password Viewed", strAuditMessage, strPasswordListID, strPasswordID)
    End Sub

    Protected Sub OneTimeAccessButton_Click(sender As Object, e As EventArgs) Handles OneTimeAccessButton.Click
        ' need it in the case where you are using one time access, and they reason why you can't see the password is their one time access record is now gone. (ie: it was just deleted by the 'CheckIfOneTimeAccess' function
        SearchPasswordsGrid.Rebind()
    End Sub

    ''' <summary>
    ''' Returns only asterisks and never any character of the password. The input's length matters
    ''' only when the session's PasswordMaskingLength is 0.
    ''' </summary>
    Protected Function MaskPassword(ByVal strPassword As String) As String
        Dim intLength As Integer
        Dim i As Integer
        Dim strCharacters As String

        intLength = strPassword.Length
        ' The string starts with one asterisk and the loops add length minus one more, so the
        ' result is never empty. An empty password with a masking length of 0 runs no iterations
        ' and still returns "*".
        strCharacters = "*"

        If HttpContext.Current.Session("PasswordMaskingLength") = 0 Then
            ' With no fixed masking length, the mask matches the real length: an 8-character
            ' password loops 0 to 6, adds 7 and returns 8 asterisks.
            For i = 0 To intLength - 2
                strCharacters += "*"
            Next
        Else
            ' A fixed masking length hides the real length: a setting of 12 returns 12 asterisks
            ' whatever the password is.
            For i = 0 To Session("PasswordMaskingLength") - 2
                strCharacters += "*"
            Next
        End If

        Return strCharacters
    End Function

    Protected Sub RadComboBox1_TextChanged(sender As Object, e As EventArgs) Handles RadComboBox1.TextChanged
        ' The term is kept in session so it survives postbacks. Resetting to page 0 before Rebind
        ' keeps the grid from staying on a page past the end of a shorter result set.
        Session("RadFilter_SearchTerm") = RadComboBox1.Text
        EraseButton.Visible = True
        SearchPasswordsGrid.CurrentPageIndex = 0
        SearchPasswordsGrid.Rebind()
    End Sub

    Protected Sub SearchButton_Click(sender As Object, e As System.Web.UI.ImageClickEventArgs) Handles SearchButton.Click
        ' Does the same as the combo box's TextChanged handler, so pressing the button and editing
        ' the text give the same search.
        Session("RadFilter_SearchTerm") = RadComboBox1.Text
        EraseButton.Visible = True
        SearchPasswordsGrid.CurrentPageIndex = 0
        SearchPasswordsGrid.Rebind()
    End Sub

    ''' <summary>
    ''' Builds the grid's filter from the search box text. Each word is tested against five columns
    ''' under an OR group, so a row matches when any word appears in any of those columns.
    ''' </summary>
    Public Sub ApplySearchFilter()
        Dim strSearchText As String = RadComboBox1.Text
        Dim hwords() As String
        Dim i As Integer

        Dim providerSql As Telerik.Web.UI.RadFilterSqlQueryProvider

        ' Splitting on a single space keeps empty entries. "web  admin" with two spaces yields
        ' three words, and the middle one is empty; each word still gets an expression in every
        ' column.
        hwords = strSearchText.Split(" "c)

        ' OR at the root joins every expression from the five loops. For "web admin" that gives 10
        ' Contains tests, two per column.
        RadFilter1.RootGroup.GroupOperation = Telerik.Web.UI.RadFilterGroupOperation.Or

        ' Title
        For i = 1 To hwords.Length
            Dim expression1 As New Telerik.Web.UI.RadFilterContainsFilterExpression("Title")
            RadFilter1.RootGroup.AddExpression(expression1)
            expression1.Value = hwords(i - 1)
        Next

        ' UserName
        For i = 1 To hwords.Length
            Dim expression1 As New Telerik.Web.UI.RadFilterContainsFilterExpression("UserName")
            RadFilter1.RootGroup.AddExpression(expression1)
            expression1.Value = hwords(i - 1)
        Next

        ' Description
        For i = 1 To hwords.Length
            Dim expression1 As New Telerik.Web.UI.RadFilterContainsFilterExpression("Description")
            RadFilter1.RootGroup.AddExpression(expression1)
            expression1.Value = hwords(i - 1)
        Next

        ' Notes
        For i = 1 To hwords.Length
            Dim expression1 As New Telerik.Web.UI.RadFilterContainsFilterExpression("Notes")
            RadFilter1.RootGroup.AddExpression(expression1)
            expression1.Value = hwords(i - 1)
        Next

        ' URL
        For i = 1 To hwords.Length
            Dim expression1 As New Telerik.Web.UI.RadFilterContainsFilterExpression("URL")
            RadFilter1.RootGroup.AddExpression(expression1)
            expression1.Value = hwords(i - 1)
        Next

        providerSql = New Telerik.Web.UI.RadFilterSqlQueryProvider()
        ' The SQL provider turns the expression tree into a WHERE-style string, which the master
        ' table applies as its filter on the next bind.
        providerSql.ProcessGroup(RadFilter1.RootGroup)
        SearchPasswordsGrid.MasterTableView.FilterExpression = providerSql.Result

        ' The root group lives on the RadFilter control and would otherwise keep the expressions
        ' for the next call. Clearing it stops terms from earlier searches from piling up in later
        ' filters.
        RadFilter1.RootGroup.Expressions.Clear()

    End Sub

    ''' <summary>
    ''' Returns the path of one of five strength images, numbered 0 to 4. The policy values arrive
    ''' as strings and are passed to getPasswordStrength in a different order, with weightings and
    ''' preferred length first. A strength outside 0 to 4 matches no case and returns "".
    ''' </summary>
    Protected Function GetPasswordStrengthImage(ByVal strPassword As String, ByVal MinimumLowerCaseCharacters As String, ByVal MinimumNumericCharacters As String, ByVal MinimumSymbolCharacters As String, _
                                           ByVal MinimumUpperCaseCharacters As String, ByVal PreferredPasswordLength As String, ByVal RequiresUpperAndLowerCase As String, _
                                           ByVal CalculationWeightings As String) As String

        Dim intPasswordStrength As Integer = 0
        Dim strPasswordStrengthImagePath As String = ""
        Dim strBadPassword As String = ""

        ' An indicator value of 5 skips the bad-password list altogether, and only the computed
        ' strength is used.
        If Session("BadPasswordStrengthIndicator") <> 5 Then
            strBadPassword = CheckForBadPasswords(strPassword)

            If strBadPassword <> "" Then

                ' On a bad-password match the image shows the administrator's chosen indicator,
                ' not the computed strength. With an indicator of 1, a password that would score 4
                ' still shows pstrength1_l.png.
                intPasswordStrength = Session("BadPasswordStrengthIndicator")

                Select Case intPasswordStrength
                    Case Is = 0
                        strPasswordStrengthImagePath = "/images/pstrength0_l.png"
                    Case Is = 1
                        strPasswordStrengthImagePath = "/images/pstrength1_l.png"
                    Case Is = 2
                        strPasswordStrengthImagePath = "/images/pstrength2_l.png"
                    Case Is = 3
                        strPasswordStrengthImagePath = "/images/pstrength3_l.png"
                    Case Is = 4
                        strPasswordStrengthImagePath = "/images/pstrength4_l.png"
                End Select
            Else
                intPasswordStrength = Passwordstate.Password.getPasswordStrength(strPassword, CalculationWeightings, PreferredPasswordLength, MinimumLowerCaseCharacters, MinimumNumericCharacters, MinimumSymbolCharacters, MinimumUpperCaseCharacters, RequiresUpperAndLowerCase)

                Select Case intPasswordStrength
                    Case Is = 0
                        strPasswordStrengthImagePath = "/images/pstrength0_l.png"
                    Case Is = 1
                        strPasswordStrengthImagePath = "/images/pstrength1_l.png"
                    Case Is = 2
                        strPasswordStrengthImagePath = "/images/pstrength2_l.png"
                    Case Is = 3
                        strPasswordStrengthImagePath = "/images/pstrength3_l.png"
                    Case Is = 4
                        strPasswordStrengthImagePath = "/images/pstrength4_l.png"
                End Select
            End If
        Else
            intPasswordStrength = Passwordstate.Password.getPasswordStrength(strPassword, CalculationWeightings, PreferredPasswordLength, MinimumLowerCaseCharacters, MinimumNumericCharacters, MinimumSymbolCharacters, MinimumUpperCaseCharacters, RequiresUpperAndLowerCase)

            Select Case intPasswordStrength
                Case Is = 0
                    strPasswordStrengthImagePath = "/images/pstrength0_l.png"
                Case Is = 1
                    strPasswordStrengthImagePath = "/images/pstrength1_l.png"
                Case Is = 2
                    strPasswordStrengthImagePath = "/images/pstrength2_l.png"
                Case Is = 3
                    strPasswordStrengthImagePath = "/images/pstrength3_l.png"
                Case Is = 4
                    strPasswordStrengthImagePath = "/images/pstrength4_l.png"
            End Select
        End If

        Return strPasswordStrengthImagePath
    End Function

    Protected Function GetPasswordStrengthText(ByVal strPassword As String, ByVal MinimumLowerCaseCharacters As String, ByVal MinimumNumericCharacters As String, ByVal MinimumSymbolCharacters As String, _
                                           ByVal MinimumUpperCaseCharacters As String, ByVal PreferredPasswordLength As String, ByVal RequiresUpperAndLowerCase As String, _
                                           ByVal CalculationWeightings As String) As String

        Dim intPasswordStrength As Integer = 0
        Dim strPasswordStrengthText As String = ""
        Dim strBadPassword As String = ""

        ' Strength is computed first and labelled. The bad-password check that follows may replace
        ' the label, so the override must stay after this Select.
        intPasswordStrength = Passwordstate.Password.getPasswordStrength(strPassword, CalculationWeightings, PreferredPasswordLength, MinimumLowerCaseCharacters, MinimumNumericCharacters, MinimumSymbolCharacters, MinimumUpperCaseCharacters, RequiresUpperAndLowerCase)

        Select Case intPasswordStrength
            Case Is = 0
                strPasswordStrengthText = "Very Poor"
            Case Is = 1
                strPasswordStrengthText = "Weak"
            Case Is = 2
                strPasswordStrengthText = "Average"
            Case Is = 3
                strPasswordStrengthText = "Strong"
            Case Is = 4
                strPasswordStrengthText = "Excellent"
        End Select

        If Session("BadPasswordStrengthIndicator") <> 5 Then
            strBadPassword = CheckForBadPasswords(strPassword)

            If strBadPassword <> "" Then
                ' The returned string is HTML with bold tags. In substring mode the quoted value
                ' is the matching list entry; in exact mode it is the lowercased password itself.
                strPasswordStrengthText = "<b>Bad Password</b> match against <b>'" & strBadPassword & "'</b> as set by your Security Administrators"
            End If
        End If

        Return strPasswordStrengthText
    End Function

    ''' <summary>
    ''' Same labels as GetPasswordStrengthText, but the policy comes from session values, and a
    ''' bad-password match changes the label to the indicator's level instead of showing a match
    ''' message.
    ''' </summary>
    Protected Function GetPasswordStrengthText2(ByVal strPassword As String) As String
        Dim intPasswordStrength As Integer = 0
        Dim strPasswordStrengthText As String = ""
        Dim strBadPassword As String = ""

        intPasswordStrength = Passwordstate.Password.getPasswordStrength(strPassword, Session("CalculationWeightings"), Session("PreferredPasswordLength"), Session("MinimumLowerCaseCharacters"), Session("MinimumNumericCharacters"), Session("MinimumSymbolCharacters"), Session("MinimumUpperCaseCharacters"), Session("RequiresUpperAndLowerCase"))

        Select Case intPasswordStrength
            Case Is = 0
                strPasswordStrengthText = "Very Poor"
            Case Is = 1
                strPasswordStrengthText = "Weak"
            Case Is = 2
                strPasswordStrengthText = "Average"
            Case Is = 3
                strPasswordStrengthText = "Strong"
            Case Is = 4
                strPasswordStrengthText = "Excellent"
        End Select

        If Session("BadPasswordStrengthIndicator") <> 5 Then
            strBadPassword = CheckForBadPasswords(strPassword)

            If strBadPassword <> "" Then

                ' An indicator outside 0 to 4 matches no case here, so the label computed above
                ' stays in place.
                Select Case Session("BadPasswordStrengthIndicator")
                    Case Is = 0
                        strPasswordStrengthText = "Very Poor"
                    Case Is = 1
                        strPasswordStrengthText = "Weak"
                    Case Is = 2
                        strPasswordStrengthText = "Average"
                    Case Is = 3
                        strPasswordStrengthText = "Strong"
                    Case Is = 4
                        strPasswordStrengthText = "Excellent"
                End Select
            End If
        End If

        Return strPasswordStrengthText
    End Function

    ''' <summary>
    ''' Returns the bad-password entry that matched, or "" when there is none. Every caller treats
    ''' "" as no match.
    ''' </summary>
    Protected Function CheckForBadPasswords(ByVal strPassword As String) As String
        Dim strBadPassword As String = ""
        Dim str As String

        strPassword = LCase(strPassword)   '  Make sure the password we are checking is in lower case, so all checks against this password are also in lower case

        ' When this setting is False the lowercased password must equal a list element exactly.
        ' Otherwise the loop does plain substring matching, not regular expressions.
        If Session("UseRegExMatchingBadPasswords") = False Then
            If badPasswordsArray.IndexOf(strPassword) <> -1 Then
                strBadPassword = strPassword
            End If
        Else
            ' Each entry is lowercased before the Contains test, and the first match in list order
            ' wins. For example, "Winter99" lowercases to "winter99", which contains the entry
            ' "Winter", so "Winter" is returned as stored.
            For Each str In badPasswordsArray
                If strPassword.Contains(LCase(str)) Then
                    strBadPassword = str
                    Exit For
                End If
            Next
        End If

        Return strBadPassword
    End Function

    Protected Sub EraseButton_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles EraseButton.Click
        ' Clears the stored term and the box so the next bind runs without a search term. Unlike a
        ' search, the current page index is kept.
        Session("RadFilter_SearchTerm") = ""
        RadComboBox1.Text = ""
        EraseButton.Visible = False

        SearchPasswordsGrid.Rebind()
    End Sub

    Protected Sub GetValueButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetValueButton.Click
        Dim params As String()
        Dim oneTimePasswordTable As DataTable
        Dim bIsOneTimeAccess As Boolean
        Dim pwList As String
        Dim strJavascriptToExecute As String = ""
        Dim strClearTextPassword As String = ""

        bIsOneTimeAccess = False

        ' The hidden field holds ¿-separated values, and the sixth (index 5) is used as the list
        ' argument of the query. A value with fewer than six parts throws
        ' IndexOutOfRangeException, which is not caught here.
        params = hiddenPasswordField.Value.Split("¿"c)
        pwList = params(5)

        oneTimePasswordTable = Passwordstate.Password.QueryPassword(New String() {pwList, PasswordID.Text})

        ' With no rows, Redirect is called with False, so the response is not ended and the rest
        ' of this handler still runs: TheValue is set to "" and the script is still registered.
        If oneTimePasswordTable.Rows.Count = 0 Then
            HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            ' Each row adds a viewed audit entry and its one-time access check. If several rows
            ' come back, the last row's password and one-time flag are the ones used.
            For Each row As DataRow In oneTimePasswordTable.Rows()
                strClearTextPassword = row("Password").ToString
                AddPasswordViewedEvent(row("PasswordListID").ToString, row("PasswordList").ToString, row("PasswordID").ToString, row("Title").ToString, row("Description").ToString, row("UserName").ToString)
                bIsOneTimeAccess = Passwordstate.Password.CheckIfOneTimeAccess(row("PasswordID").ToString, row("Title").ToString, Session("PasswordListID"), Session("PasswordList"))
            Next
        End If

        ' HtmlEncode keeps characters such as < or & in the password from being read as markup
        ' when the label renders.
        TheValue.Text = System.Web.HttpUtility.HtmlEncode(strClearTextPassword)

        oneTimePasswordTable.Clear()
        oneTimePasswordTable.Dispose()
        oneTimePasswordTable = Nothing

        ' Concatenating the Boolean gives the text "True" or "False", so the client function
        ' receives a quoted string, not a JavaScript boolean.
        strJavascriptToExecute = "showHidePassword('" & bIsOneTimeAccess & "');"

        ' The True argument makes the ScriptManager wrap the code in script tags. The fixed key
        ' means one registration per postback under this name.
        System.Web.UI.ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavaScript", strJavascriptToExecute, True)
    End Sub

    Public Function ReturnFullTreePath(ByVal TreePath As String, ByVal PasswordList As String) As String
        Dim strPath As String = ""

        ' A root path of "\" would otherwise give a double separator. "\" and "Web" return "\Web",
        ' while "\Servers" and "Web" return "\Servers\Web".
        If TreePath = "\" Then
            strPath = "\" & PasswordList
        Else
            strPath = TreePath & "\" & PasswordList
        End If

        Return strPath

    End Function

    ''' <summary>
    ''' Returns a comma-separated list of the non-folder password list IDs under the session's
    ''' current list, including that list, that the session user can reach directly or through a
    ''' security group. For example "12,15," has a trailing comma; the result is "" when nothing
    ''' matches or on error.
    ''' </summary>
    Public Shared Function DetermineAllPasswordListIDValues() As String

        Dim PasswordListID As String = ""
        Dim cmd As Odbc.OdbcCommand
        Dim strSQL As String = ""

        Try
            Using conn As New Odbc.OdbcConnection("Driver=FreeTDS;" & ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                conn.Open()

                ' The recursive CTE starts at the given list and repeatedly adds rows whose
                ' ParentListID is a list already found, so it walks the whole subtree.
                ' MAXRECURSION 0 lifts SQL Server's default limit of 100 levels.
                strSQL = ";WITH cteTreeViewState(PasswordListID, ParentListID) AS " & _
                             "( " & _
                             "SELECT PasswordListID, ParentListID " & _
                             "FROM [TreeViewState] " & _
                             "WHERE (TreeViewState.PasswordListID = ?) " & _
                             "UNION ALL " & _
                             "SELECT n.PasswordListID, n.ParentListID " & _
                             "FROM [TreeViewState] AS n " & _
                             "INNER JOIN cteTreeViewState AS a " & _
                             "ON n.ParentListID = a.PasswordListID " & _
                             ") " & _
                             "SELECT DISTINCT cteTreeViewState.PasswordListID " & _
                             "FROM [cteTreeViewState]" & _
                             "LEFT OUTER JOIN [PasswordLists] " & _
                             "ON cteTreeViewState.PasswordListID = PasswordLists.PasswordListID " & _
                             "INNER JOIN PasswordListsACL ON PasswordListsACL.PasswordListID = PasswordLists.PasswordListID " & _
                             "LEFT OUTER JOIN SecurityGroupsMembership ON PasswordListsACL.SecurityGroupID = SecurityGroupsMembership.SecurityGroupID " & _
                             "LEFT OUTER JOIN SecurityGroups ON SecurityGroups.SecurityGroupID = SecurityGroupsMembership.SecurityGroupID " & _
                             "WHERE (PasswordLists.Folder = 0) AND ((PasswordListsACL.UserID = ?) OR (SecurityGroupsMembership.UserID = ?)) " & _
                             "OPTION (MAXRECURSION 0);"

                cmd = New Odbc.OdbcCommand(strSQL, conn)
                ' A timeout of 0 lets the command wait indefinitely for deep trees.
                cmd.CommandTimeout = 0

                ' ODBC binds ? markers by position, not by name, so the duplicate "@UserID" name
                ' does no harm. These three adds must keep the order list ID, user ID, user ID to
                ' match the markers.
                cmd.Parameters.AddWithValue("@PasswordListID", HttpContext.Current.Session("PasswordListID"))
                cmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))
                cmd.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID"))

                Dim Reader As Odbc.OdbcDataReader = cmd.ExecuteReader()

                If Reader.HasRows Then
                    While Reader.Read()
                        ' DISTINCT in the query keeps IDs unique even when the user has access
                        ' both directly and through a group.
                        PasswordListID += Reader("PasswordListID") & ","
                    End While
                End If
                Reader.Dispose()
                cmd.Dispose()
                conn.Dispose()
            End Using

        Catch ex As Exception
            ' Errors are stored in session and logged but not rethrown. The caller gets whatever
            ' IDs were gathered before the failure, often "".
            HttpContext.Current.Session("ErrorCode") = ex.Message
            HttpContext.Current.Session("stacktrace") = ex.StackTrace
            Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace, "Error")
        End Try

        Return PasswordListID

    End Function

End Class
