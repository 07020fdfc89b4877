' For each data row of the search-results grid, reads the row's key fields and fills in that row's
' context menu and inline cells. It joins a set of identifiers into one delimited value and puts
' it on every menu item. It then enables, disables, hides, colours or adds a tooltip to menu items
' and cells. These choices depend on the row's permission letter, settings held in the ASP.NET
' session, checkout state, account type and whether the row has a password at all. The checks are
' independent If blocks that run in sequence, so a later block wins over an earlier one for the
' same item. For example, impersonation or passive mode disables items that a permission case had
' just enabled. The session is only read, except in the Catch block, which stores the error text
' and stack trace there before logging.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.Web.UI
Imports System.IO
Imports System.Text
Imports System.Globalization

Partial Class passwords_shared_folder
    Inherits Page

    ''' <summary>
    ''' Runs once per grid item during data binding. The grid also raises this event for header,
    ''' footer and other non-data items, and the TypeOf test skips those. All row setup is inside
    ''' one Try block and nothing is rethrown. A failure partway through leaves that row's menu only
    ''' partly adjusted, while binding carries on with the remaining rows.
    ''' </summary>
    Protected Sub SearchPasswordsGrid_ItemDataBound(sender As Object, e As Telerik.Web.UI.GridItemEventArgs) Handles SearchPasswordsGrid.ItemDataBound

        Try

            If TypeOf e.Item Is Telerik.Web.UI.GridDataItem Then

                ' Each row has its own copy of the menu from the item template. Every menu item
                ' below is found by its visible text, so each string passed to FindItemByText must
                ' match the menu markup exactly. A lookup that finds nothing makes the property
                ' assignment fail and sends the row into the Catch block.
                Dim menu As RadMenu = DirectCast(e.Item.FindControl("SearchPasswordsRadMenu"), RadMenu)

                ' Kept as the string "True" or "False", not a Boolean, because it is concatenated
                ' straight into menuItemValue.
                Dim isAD As String = "False"
                Dim typeOfAccount As String
                Dim passwordID As String
                Dim passwordListID As String
                Dim title As String
                Dim permissions As String
                Dim passwordACLID As String
                Dim documentID As String
                Dim passwordlist As String
                Dim notes As String
                Dim favoritePasswordID As String
                Dim linkID As String
                Dim password As String
                Dim provideReason As String
                Dim privatePasswordList As String
                Dim hostID As String
                Dim checkOutUserID As String
                Dim checkOutUserName As String
                Dim changeOnCheckIn As String
                Dim requiresCheckOut As String
                Dim checkInAt As String
                Dim passwordHiddenForAdmin As String
                Dim propagatePermissions As String
                Dim passwordListResetEnabled As String
                Dim passwordResetEnabled As String
                Dim sessionRecording As String
                Dim userName As String
                Dim description As String
                Dim scriptID As String

                Dim menuItemValue As String

                ' Each field is read from the table view's DataKeyValues for this row's index, so
                ' every name used here must be declared as a data key on the grid. ToString turns
                ' a DBNull into an empty string and a Boolean into "True" or "False". This is why
                ' the tests later in the method compare against "", "True" and "False" rather than
                ' against typed values.
                passwordID = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("PasswordID").ToString()
                passwordListID = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("PasswordListID").ToString
                passwordlist = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("PasswordList").ToString
                title = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("Title").ToString
                permissions = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("Permissions").ToString
                passwordACLID = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("PasswordACLID").ToString
                documentID = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("DocumentID").ToString
                favoritePasswordID = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("FavoritePasswordID").ToString
                linkID = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("LinkID").ToString
                privatePasswordList = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("PrivatePasswordList").ToString
                userName = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("UserName").ToString
                description = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("Description").ToString
                passwordResetEnabled = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("PasswordResetEnabled").ToString
                scriptID = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("ScriptID").ToString
                typeOfAccount = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("AccountType").ToString()
                checkInAt = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("CheckInAt").ToString
                requiresCheckOut = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("RequiresCheckOut").ToString
                checkOutUserID = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("CheckOutUserID").ToString
                checkOutUserName = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("CheckOutUserName").ToString
                changeOnCheckIn = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("ChangeOnCheckin").ToString
                propagatePermissions = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("PropagatePermissions").ToString
                notes = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("Notes").ToString
                passwordHiddenForAdmin = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("HidePasswords").ToString
                hostID = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("HostID").ToString
                passwordListResetEnabled = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("PasswordListResetEnabled").ToString
                ' The password is not one of the data keys, so it is read from the bound data
                ' object instead. That object is only available while the item is being data
                ' bound.
                password = DataBinder.Eval(e.Item.DataItem, "Password").ToString
                provideReason = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("ProvideAccessReason").ToString
                sessionRecording = CType(e.Item, GridDataItem).OwnerTableView.DataKeyValues(e.Item.ItemIndex)("SessionRecording").ToString

                ' This test ignores case, while the account-type comparisons further down match
                ' the exact text.
                If typeOfAccount.ToLower() = "active directory" Then isAD = "True"

                ' Turns off the dependencies item for rows that are not set up for resets. The
                ' item still gets its Value below, so that this step and the Value assignment do
                ' not depend on each other.
                If passwordResetEnabled = "False" Then
                    menu.FindItemByText("View Password Reset Dependencies").Enabled = False
                    menu.FindItemByText("View Password Reset Dependencies").ToolTip = "This record has not been configured to allow Password Resets."
                End If

                ' Joins 16 fields with the "¿" separator in a fixed order: PasswordID at position
                ' 0, the permission letter at position 6, the AD flag at position 10 and
                ' RequiresCheckOut at position 15. Anything that splits this value on "¿" depends
                ' on these positions, so a new field must go at the end to keep the existing
                ' indexes valid.
                menuItemValue = passwordID + "¿" + title + "¿" + passwordlist + "¿" + passwordListID + "¿" + favoritePasswordID + "¿" + linkID + "¿" + permissions + "¿" + userName + "¿" + description + "¿" + scriptID + "¿" + isAD + "¿" + changeOnCheckIn + "¿" + privatePasswordList + "¿" + hostID + "¿" + typeOfAccount + "¿" + requiresCheckOut

                ' Every item gets the same row value. The item that is clicked tells which action
                ' was chosen, and the value tells which record it applies to.
                menu.FindItemByText("View Individual Password Permissions").Value = menuItemValue
                menu.FindItemByText("View & Compare History of Changes").Value = menuItemValue
                menu.FindItemByText("View Documents").Value = menuItemValue
                menu.FindItemByText("Toggle Favorite Status").Value = menuItemValue
                menu.FindItemByText("Copy or Move to Different Password List").Value = menuItemValue
                menu.FindItemByText("View Password Reset Dependencies").Value = menuItemValue
                menu.FindItemByText("View Linked Passwords").Value = menuItemValue
                menu.FindItemByText("Unlink Password").Value = menuItemValue
                menu.FindItemByText("Unlink & Delete Password").Value = menuItemValue
                menu.FindItemByText("Copy or Email Password Permalink").Value = menuItemValue
                menu.FindItemByText("Expire Password Now").Value = menuItemValue
                menu.FindItemByText("Delete").Value = menuItemValue
                menu.FindItemByText("Send Self Destruct Message").Value = menuItemValue
                menu.FindItemByText("Check-In Password").Value = menuItemValue
                menu.FindItemByText("Remote Session Launcher with these Credentials").Value = menuItemValue

                ' The row's permission letter decides the starting state. "V" turns off the
                ' management items, "M" turns them on and then applies the Modify system setting,
                ' and "A" turns on the admin items. Any other letter leaves the menu as the markup
                ' defines it.
                Select Case permissions

                    Case "V"

                        menu.FindItemByText("View Individual Password Permissions").Enabled = False
                        menu.FindItemByText("View Individual Password Permissions").ToolTip = "You do not have the required permissions to access this feature."

                        menu.FindItemByText("Copy or Move to Different Password List").Enabled = False
                        menu.FindItemByText("Copy or Move to Different Password List").ToolTip = "You do not have the required permissions to access this feature."

                        menu.FindItemByText("Unlink Password").Enabled = False
                        menu.FindItemByText("Unlink Password").ToolTip = "You do not have the required permissions to access this feature."

                        menu.FindItemByText("Unlink & Delete Password").Enabled = False
                        menu.FindItemByText("Unlink & Delete Password").ToolTip = "You do not have the required permissions to access this feature."

                        menu.FindItemByText("Delete").Enabled = False
                        menu.FindItemByText("Delete").ToolTip = "You do not have the required permissions to access this feature."


                        ' Even view-only users keep Expire Now unless this session setting is the
                        ' string "False".
                        If Session("ExpireNowViewAccess") = "False" Then
                            menu.FindItemByText("Expire Password Now").Enabled = False
                            menu.FindItemByText("Expire Password Now").ToolTip = "You do not have the required permissions to access this feature."
                        End If

                    Case "M"

                        menu.FindItemByText("View Individual Password Permissions").Enabled = False
                        menu.FindItemByText("View Individual Password Permissions").ToolTip = "You do not have the required permissions to access this feature."

                        ' Enabled explicitly so that, on this path, the state does not depend on
                        ' the markup default. Later blocks such as impersonation, hidden passwords
                        ' or passive mode can still turn it off again.
                        menu.FindItemByText("Copy or Move to Different Password List").Enabled = True

                        menu.FindItemByText("Delete").Enabled = True
                        ' The Modify setting is a colon-separated string, and only positions 1 and
                        ' 2 are read. Position 1 controls the two unlink items and position 2
                        ' controls Delete. For example, a value whose parts end in ":False:True"
                        ' disables both unlink items but leaves Delete enabled.
                        Dim sysModifyPermsSetting() As String = Session("ModifyPermissions").Split(New Char() {":"c})

                        If sysModifyPermsSetting(1) = "False" Then
                            menu.FindItemByText("Unlink Password").Enabled = False
                            menu.FindItemByText("Unlink Password").ToolTip = "You do not have the required permissions to access this feature. The System Setting for Modify rights does not allow editing of records."
                            menu.FindItemByText("Unlink & Delete Password").Enabled = False
                            menu.FindItemByText("Unlink & Delete Password").ToolTip = "You do not have the required permissions to access this feature. The System Setting for Modify rights does not allow editing of records."
                        End If

                        If sysModifyPermsSetting(2) = "False" Then
                            menu.FindItemByText("Delete").Enabled = False
                            menu.FindItemByText("Delete").ToolTip = "You do not have the required permissions to access this feature. The System Setting for Modify rights does not allow deleting of records."
                        End If

                    Case "A"
                        ' Administrators get the three items that view-only and modify users may
                        ' lose. The later blocks can still disable them.
                        menu.FindItemByText("View Individual Password Permissions").Enabled = True
                        menu.FindItemByText("Copy or Move to Different Password List").Enabled = True
                        menu.FindItemByText("Delete").Enabled = True

                End Select

                ' irrespective of what permissions an individual has, if they have only view permissions, we need to honor the system settings which can disable/enable features based on permissions
                If permissions = "V" Then
                    ' EnableCompareScreen is one code shared by all three permission letters. "V"
                    ' keeps the compare item for 1, 6, 11 and 16, "M" for 5, 6, 15 and 16, and "A"
                    ' for 10, 11, 15 and 16. So 16 keeps it for everyone, and a value outside a
                    ' letter's list, such as 2, turns it off for that letter.
                    If Session("EnableCompareScreen").ToString() = "1" Or Session("EnableCompareScreen").ToString() = "6" Or Session("EnableCompareScreen").ToString() = "11" Or Session("EnableCompareScreen").ToString() = "16" Then
                        ' Do Nothing
                    Else
                        menu.FindItemByText("View & Compare History of Changes").Enabled = False
                        menu.FindItemByText("View & Compare History of Changes").ToolTip = "A System Setting, in conjuction with your permissions, has disabled this menu item for your account."
                    End If
                End If

                If permissions = "M" Then
                    ' For example, a value of "6" keeps the item for "M" here and also for "V"
                    ' above, while "A" loses it in the next block.
                    If Session("EnableCompareScreen").ToString() = "5" Or Session("EnableCompareScreen").ToString() = "6" Or Session("EnableCompareScreen").ToString() = "15" Or Session("EnableCompareScreen").ToString() = "16" Then
                        ' Do Nothing
                    Else
                        menu.FindItemByText("View & Compare History of Changes").Enabled = False
                        menu.FindItemByText("View & Compare History of Changes").ToolTip = "A System Setting, in conjuction with your permissions, has disabled this menu item for your account."
                    End If
                End If

                If permissions = "A" Then
                    ' Codes 15 and 16 also keep the item for "M", so every code that keeps it for
                    ' "A" except 10 and 11 also keeps it for "M".
                    If Session("EnableCompareScreen").ToString() = "10" Or Session("EnableCompareScreen").ToString() = "11" Or Session("EnableCompareScreen").ToString() = "15" Or Session("EnableCompareScreen").ToString() = "16" Then
                        ' Do Nothing
                    Else
                        menu.FindItemByText("View & Compare History of Changes").Enabled = False
                        menu.FindItemByText("View & Compare History of Changes").ToolTip = "A System Setting, in conjuction with your permissions, has disabled this menu item for your account."
                    End If
                End If

                ' When passwords are hidden from non-administrators, the visible-password cell is
                ' swapped for the masked one. The two items that would reveal or copy the value
                ' elsewhere are also disabled. Rows with "A" skip this block.
                If permissions <> "A" AndAlso passwordHiddenForAdmin = "True" Then

                    Dim tdPasswordsCanBeViewed As Control = e.Item.FindControl("PasswordsCanBeViewed")
                    If tdPasswordsCanBeViewed IsNot Nothing Then tdPasswordsCanBeViewed.Visible = False
                    Dim tdPasswordToBeHidden As Control = e.Item.FindControl("PasswordToBeHidden")
                    If tdPasswordToBeHidden IsNot Nothing Then tdPasswordToBeHidden.Visible = True

                    menu.FindItemByText("Copy or Move to Different Password List").Enabled = False
                    menu.FindItemByText("Copy or Move to Different Password List").ToolTip = "This feature is not available as your Administrator has hidden the value of Passwords from you."

                    menu.FindItemByText("Send Self Destruct Message").Enabled = False
                    menu.FindItemByText("Send Self Destruct Message").ToolTip = "This feature is not available as your Administrator has hidden the value of Passwords from you."
                End If

                ' A code of "0" disables comparing for every user, including rows whose permission
                ' letter is none of "V", "M" or "A", which the three blocks above do not cover.
                If Session("EnableCompareScreen").ToString() = "0" Then
                    menu.FindItemByText("View & Compare History of Changes").Enabled = False
                    menu.FindItemByText("View & Compare History of Changes").ToolTip = "A System Setting, in conjuction with your permissions, has disabled this menu item for your account."
                End If

                ' These three items are only made visible, never hidden, here. On rows with an
                ' empty LinkID, which includes a null one, they keep whatever visibility the menu
                ' markup gives them.
                If linkID <> "" Then
                    menu.FindItemByText("View Linked Passwords").Visible = True
                    menu.FindItemByText("Unlink Password").Visible = True
                    menu.FindItemByText("Unlink & Delete Password").Visible = True
                End If

                ' Private lists lose the permalink feature.
                If privatePasswordList = "True" Then
                    menu.FindItemByText("Copy or Email Password Permalink").Enabled = False
                    menu.FindItemByText("Copy or Email Password Permalink").ToolTip = "You cannot use the Permalink functionality for Private Password Lists"
                End If

                ' The string "False" hides the item completely, which is different from the
                ' tooltip-and-disable approach used for per-row restrictions.
                If Session("ShowSelfDestructPassword") = "False" Then
                    menu.FindItemByText("Send Self Destruct Message").Visible = False
                End If

                ' The string is converted to a Boolean here, so "True" also disables the
                ' permissions view, which overrides the "A" case enabling it earlier.
                If privatePasswordList Then
                    menu.FindItemByText("Copy or Email Password Permalink").Enabled = False
                    menu.FindItemByText("Copy or Email Password Permalink").ToolTip = "You cannot use the Permalink functionality for Private Password Lists"
                    menu.FindItemByText("View Individual Password Permissions").Enabled = False
                    menu.FindItemByText("View Individual Password Permissions").ToolTip = "You cannot set permissions on Private Password Lists"
                End If

                ' Always set Menu Item Check-In Password to Hidden to start with, we override this if needbe below
                menu.FindItemByText("Check-In Password").Visible = False

                ' Only show ExpiryDate in red if the expriy date is within one month.
                If TypeOf (e.Item) Is GridDataItem Then
                    ' The cell is looked up by the ExpiryDate column's unique name. Its Text holds
                    ' the value as rendered, which is why the conversion below parses it using the
                    ' user's culture.
                    Dim dataItem As GridDataItem = DirectCast(e.Item, GridDataItem)

                    ' An empty bound cell holds "&nbsp;" rather than "", so this is the test for
                    ' no expiry date.
                    If dataItem("ExpiryDate").Text <> "&nbsp;" Then
                        ' Turns the date red when it is on or before one calendar month from now.
                        ' An expiry 20 days ahead, or one already past, turns red, while one 40
                        ' days ahead does not. A string that cannot be parsed as a date raises an
                        ' exception, which the Catch block handles.
                        If Passwordstate.Common.ConvertDate(dataItem("ExpiryDate").Text, Session("UserCultureInfo").ToString()) <= DateAdd("m", 1, Passwordstate.Common.GetCurrentDateTime) Then
                            dataItem("ExpiryDate").ForeColor = Drawing.Color.Red
                        End If
                    End If

                    If notes <> "" Then
                        ' The notes are shown as tooltip HTML, so they first go through
                        ' HtmlSanitizer, which removes markup it does not allow. An empty Notes
                        ' value leaves the template's tooltip text unchanged.
                        Dim toolTip As RadToolTip = DirectCast(e.Item.FindControl("RadToolTip1"), RadToolTip)
                        Dim sanitizer As New Ganss.XSS.HtmlSanitizer()
                        toolTip.Text = sanitizer.Sanitize(notes, "", Nothing)
                    End If

                    ' ok, so now we setup checking in/out functionality and force a credential to be Checked-Out
                    If requiresCheckOut = "False" And checkInAt = "" Then

                        ' This branch covers rows that do not require checkout and have no pending
                        ' check-in time. Both checkout markers are hidden here.
                        Dim tdPasswordCheckedOut As Control = e.Item.FindControl("PasswordCheckedOut")
                        If tdPasswordCheckedOut IsNot Nothing Then tdPasswordCheckedOut.Visible = False

                        Dim tdPasswordRequiresCheckOut As Control = e.Item.FindControl("PasswordRequiresCheckOut")
                        If tdPasswordRequiresCheckOut IsNot Nothing Then tdPasswordRequiresCheckOut.Visible = False

                        ' An impersonating session does not see the reason prompts or the
                        ' hidden-password cell. It gets the masked administrator area instead.
                        If Session("ImpersonatingUser") = "True" Then

                            Dim ProvideAccessReasonFalseDiv As Control = e.Item.FindControl("ProvideAccessReasonFalseDiv")
                            If ProvideAccessReasonFalseDiv IsNot Nothing Then ProvideAccessReasonFalseDiv.Visible = False

                            Dim ProvideAccessReasonTrueDiv As Control = e.Item.FindControl("ProvideAccessReasonTrueDiv")
                            If ProvideAccessReasonTrueDiv IsNot Nothing Then ProvideAccessReasonTrueDiv.Visible = False

                            Dim tdPasswordHidden As Control = e.Item.FindControl("PasswordHidden")
                            If tdPasswordHidden IsNot Nothing Then tdPasswordHidden.Visible = False

                            Dim div As Control = e.Item.FindControl("MaskedPasswordAdminAreaDiv")
                            If div IsNot Nothing Then div.Visible = True

                        End If

                    Else

                        ' This branch covers rows that require checkout or that have a check-in
                        ' time. The reason prompts and the hidden-password cell are always removed
                        ' here, whichever of the inner cases follows.
                        Dim ProvideAccessReasonFalseDiv As Control = e.Item.FindControl("ProvideAccessReasonFalseDiv")
                        If ProvideAccessReasonFalseDiv IsNot Nothing Then ProvideAccessReasonFalseDiv.Visible = False

                        Dim ProvideAccessReasonTrueDiv As Control = e.Item.FindControl("ProvideAccessReasonTrueDiv")
                        If ProvideAccessReasonTrueDiv IsNot Nothing Then ProvideAccessReasonTrueDiv.Visible = False

                        Dim tdPasswordHidden As Control = e.Item.FindControl("PasswordHidden")
                        If tdPasswordHidden IsNot Nothing Then tdPasswordHidden.Visible = False

                        ' so in this section, what we're saying is, if this credential requires checkout, force it to be checked out so the password cannot be seen
                        If checkInAt <> "" And checkOutUserID <> "" Then

                            ' if the Check-Out User ID, is this user logged in, then let them see it
                            If checkOutUserID = Session("UserID") Then
                                ' Earlier in the method Check-In was hidden, so the only way it
                                ' becomes visible is when the checkout belongs to the current
                                ' session's UserID.
                                menu.FindItemByText("Check-In Password").Visible = True
                            End If

                            ' Shades the password cell grey with white text to mark that the
                            ' credential is checked out.
                            dataItem("Password").BackColor = System.Drawing.ColorTranslator.FromHtml("#737171")
                            dataItem("Password").ForeColor = Drawing.Color.White

                            ' The tooltip text is HTML, so the user ID and name are HTML-encoded
                            ' before they are added, while the fixed labels keep their markup.
                            Dim checkedOutToolTip As RadToolTip = DirectCast(dataItem.FindControl("CheckedOutToolTip"), RadToolTip)
                            Dim tooltipText As New StringBuilder
                            Dim userCheckedInDate As New StringBuilder
                            tooltipText.Append("<strong>Checked Out To</strong><br>")
                            tooltipText.Append("UserID: " + HttpUtility.HtmlEncode(checkOutUserID) + "<br>")
                            tooltipText.Append("User Name: " + HttpUtility.HtmlEncode(checkOutUserName) + "<br>")
                            ' Uses the user's own culture if the session has one, and otherwise
                            ' the session's general CultureInfo.
                            If Session("UserCultureInfo").ToString() <> "" Then
                                Dim DTFI As DateTimeFormatInfo = New CultureInfo(Session("UserCultureInfo").ToString, False).DateTimeFormat
                                ' The format string is built from the culture's short date and
                                ' long time patterns. For en-US this gives "{0:M/d/yyyy h:mm:ss
                                ' tt}". CType parses checkInAt under the thread's culture, and a
                                ' string it cannot convert to Date fails in a way the Catch block
                                ' recognises.
                                userCheckedInDate.Append(String.Format("{0:" + DTFI.ShortDatePattern + " " + DTFI.LongTimePattern + "}", CType(checkInAt, DateTime)))
                            Else
                                Dim DTFI As DateTimeFormatInfo = New CultureInfo(Session("CultureInfo").ToString, False).DateTimeFormat
                                userCheckedInDate.Append(String.Format("{0:" + DTFI.ShortDatePattern + " " + DTFI.LongTimePattern + "}", CType(checkInAt, DateTime)))
                            End If
                            tooltipText.Append("Auto Check-In Time: " + userCheckedInDate.ToString + "<br>")

                            checkedOutToolTip.Text = tooltipText.ToString

                            ' do not show the Change Password Hidden and Requires Checkout Text
                            Dim tdPasswordHiddenControl As Control = e.Item.FindControl("PasswordHidden")
                            If tdPasswordHiddenControl IsNot Nothing Then tdPasswordHiddenControl.Visible = False

                            Dim tdPasswordRequiresCheckOut As Control = e.Item.FindControl("PasswordRequiresCheckOut")
                            If tdPasswordRequiresCheckOut IsNot Nothing Then tdPasswordRequiresCheckOut.Visible = False

                        Else

                            ' The row requires checkout but is not currently checked out, so only
                            ' the checked-out marker is hidden. The "requires checkout" cell stays
                            ' visible.
                            Dim tdPasswordCheckedOut As Control = e.Item.FindControl("PasswordCheckedOut")
                            If tdPasswordCheckedOut IsNot Nothing Then tdPasswordCheckedOut.Visible = False
                        End If

                    End If
                End If

                'If a Password is already checked out, stop the user from checking out another one
                If requiresCheckOut = "True" AndAlso checkOutUserID <> "" AndAlso checkOutUserID <> Session("UserID") Then

                    ' A credential checked out by someone else cannot be used to launch a session.
                    ' The holder of the checkout, and rows with no checkout, are not affected by
                    ' this.
                    menu.FindItemByText("Remote Session Launcher with these Credentials").Enabled = False
                    menu.FindItemByText("Remote Session Launcher with these Credentials").ToolTip = "The selected Credential is checked out to another user, and you cannot authenticate with it until it's checked back in."

                End If

                ' Works out whether the default launcher is used. When both launcher types are
                ' enabled, the stored DefaultRSL decides. When only the browser type is enabled,
                ' the result is True. Otherwise it is False.
                Dim defaultRsl As Boolean = False
                If Session("BrowserRSL") = True And Session("ClientRSL") = True Then
                    defaultRsl = CType(Session("DefaultRSL"), Boolean)
                ElseIf Session("BrowserRSL") = True Then
                    defaultRsl = True
                Else
                    defaultRsl = False
                End If

                ' Any non-"0" SiteID forces defaultRsl to True, whatever the launcher settings
                ' above decided.
                If Session("SiteID") <> "0" Then
                    defaultRsl = True
                End If

                ' These account types never show the launcher item, whatever the launcher settings
                ' are.
                If typeOfAccount = "MariaDB" Or typeOfAccount = "MySQL Server" Or typeOfAccount = "Oracle DB Server" Or typeOfAccount = "PostgreSQL" Or typeOfAccount = "Active Directory" Then
                    menu.FindItemByText("Remote Session Launcher with these Credentials").Visible = False
                End If

                If defaultRsl Then
                    ' These two account types are hidden only when defaultRsl is True. When it is
                    ' False they stay in the menu unless a later rule hides them.
                    If typeOfAccount = "Teamviewer" Or typeOfAccount = "MS SQL Server" Then
                        menu.FindItemByText("Remote Session Launcher with these Credentials").Visible = False
                    End If
                End If

                ' The record is a URL link, so we don't include these options
                If password = "" Then

                    ' An empty password marks a link-only record, so every password, checkout and
                    ' masking cell is removed. This runs after the checkout section, so it also
                    ' overrides anything that section made visible.
                    Dim tdPasswordsCanBeViewed As Control = e.Item.FindControl("PasswordsCanBeViewed")
                    If tdPasswordsCanBeViewed IsNot Nothing Then tdPasswordsCanBeViewed.Visible = False

                    Dim tdPasswordToBeHidden As Control = e.Item.FindControl("PasswordToBeHidden")
                    If tdPasswordToBeHidden IsNot Nothing Then tdPasswordToBeHidden.Visible = False

                    Dim tdPasswordRequiresCheckOut As Control = e.Item.FindControl("PasswordRequiresCheckOut")
                    If tdPasswordRequiresCheckOut IsNot Nothing Then tdPasswordRequiresCheckOut.Visible = False

                    Dim tdPasswordCheckedOut As Control = e.Item.FindControl("PasswordCheckedOut")
                    If tdPasswordCheckedOut IsNot Nothing Then tdPasswordCheckedOut.Visible = False

                End If

                ' Check-Out functionaltiy does not really allow for this at present
                If requiresCheckOut = "True" Then
                    ' Any row that requires checkout loses the self-destruct item, even when it is
                    ' not currently checked out.
                    menu.FindItemByText("Send Self Destruct Message").Enabled = False
                    menu.FindItemByText("Send Self Destruct Message").ToolTip = "You cannot send Self Destruct Messages for passwords which have the Check Out option enabled."
                End If

                ' The launcher also needs reset to be enabled on the list and the row to have a
                ' HostID. Without either, the item is hidden.
                If passwordListResetEnabled = "False" Then
                    menu.FindItemByText("Remote Session Launcher with these Credentials").Visible = False
                Else
                    If hostID = "" Then
                        menu.FindItemByText("Remote Session Launcher with these Credentials").Visible = False
                    End If
                End If

                ' These are hidden if matching passwords are turned off, or if neither the browser
                ' nor the client launcher is enabled.
                If Session("RSLMatchingPasswords") = "False" Or (Session("BrowserRSL") = "False" And Session("ClientRSL") = "False") Then
                    menu.FindItemByText("Remote Session Launcher with these Credentials").Visible = False
                End If

                ' If User Account is being Impersonated, only allow View functionality
                If Session("ImpersonatingUser") = "True" Then

                    ' This runs after the permission cases, so an impersonating session loses
                    ' these actions even with "M" or "A" rights. Items are disabled with a tooltip
                    ' rather than hidden.
                    menu.FindItemByText("View & Compare History of Changes").Enabled = False
                    menu.FindItemByText("View & Compare History of Changes").ToolTip = "You cannot use this feature when impersonating a user."

                    menu.FindItemByText("Toggle Favorite Status").Enabled = False
                    menu.FindItemByText("Toggle Favorite Status").ToolTip = "You cannot use this feature when impersonating a user."

                    menu.FindItemByText("Copy or Move to Different Password List").Enabled = False
                    menu.FindItemByText("Copy or Move to Different Password List").ToolTip = "You cannot use this feature when impersonating a user."

                    menu.FindItemByText("Delete").Enabled = False
                    menu.FindItemByText("Delete").ToolTip = "You cannot use this feature when impersonating a user."

                    menu.FindItemByText("Expire Password Now").Enabled = False
                    menu.FindItemByText("Expire Password Now").ToolTip = "You cannot use this feature when impersonating a user."

                    menu.FindItemByText("Unlink Password").Enabled = False
                    menu.FindItemByText("Unlink Password").ToolTip = "You cannot use this feature when impersonating a user."

                    menu.FindItemByText("Unlink & Delete Password").Enabled = False
                    menu.FindItemByText("Unlink & Delete Password").ToolTip = "You cannot use this feature when impersonating a user."

                    menu.FindItemByText("Remote Session Launcher with these Credentials").Enabled = False
                    menu.FindItemByText("Remote Session Launcher with these Credentials").ToolTip = "You cannot use this feature when impersonating a user."

                End If

                ' Each row checks the documents setting separately and disables that one item.
                If Session("AllowDocuments") = False Then
                    menu.FindItemByText("View Documents").Enabled = False
                    menu.FindItemByText("View Documents").ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"
                End If

                ' Expiring now depends on resets. This also overrides the view-only allowance
                ' granted through ExpireNowViewAccess above.
                If passwordResetEnabled = "False" Then
                    menu.FindItemByText("Expire Password Now").Enabled = False
                    menu.FindItemByText("Expire Password Now").ToolTip = "This feature is only used for records which are enabled for Password Resets."
                End If

                ' When Passive Mode is turned on, we have some features that cannot be used
                If Session("PassiveNode") = True Then

                    ' On a passive node the items that change data are disabled without any
                    ' tooltip. Viewing, the permissions view and launching are not changed by this
                    ' block.
                    menu.FindItemByText("Check-In Password").Enabled = False
                    menu.FindItemByText("Toggle Favorite Status").Enabled = False
                    menu.FindItemByText("Copy or Move to Different Password List").Enabled = False
                    menu.FindItemByText("Unlink Password").Enabled = False
                    menu.FindItemByText("Unlink & Delete Password").Enabled = False
                    menu.FindItemByText("Delete").Enabled = False
                    menu.FindItemByText("Expire Password Now").Enabled = False

                End If

                ' So if you are accessing a password list assigned to a Remote Site you are logged into, then disable some menu items
                If HttpContext.Current.Session("UserAccountSiteID") <> "0" Then
                    ' A session whose account belongs to a non-"0" site loses copy/move,
                    ' self-destruct and permalink. This setting is read through HttpContext rather
                    ' than the page's Session property, but both refer to the same session.
                    menu.FindItemByText("Copy or Move to Different Password List").Enabled = False
                    menu.FindItemByText("Copy or Move to Different Password List").ToolTip = "This feature is not available for Remote Site login accounts."
                    menu.FindItemByText("Send Self Destruct Message").Enabled = False
                    menu.FindItemByText("Send Self Destruct Message").ToolTip = "This feature is not available for Remote Site login accounts."
                    menu.FindItemByText("Copy or Email Password Permalink").Enabled = False
                    menu.FindItemByText("Copy or Email Password Permalink").ToolTip = "This feature is not available for Remote Site login accounts."
                End If

                ' This hides the permalink item entirely, which comes on top of any disabling done
                ' earlier.
                If Session("ShowEmailPermalinks") = "False" Then
                    menu.FindItemByText("Copy or Email Password Permalink").Visible = False
                End If

                ' Requiring a reason blocks launching from the grid. Because of the ElseIf, these
                ' rows never receive the recording warning style, even when recording is on.
                If provideReason = "True" Then

                    menu.FindItemByText("Remote Session Launcher with these Credentials").Enabled = False
                    menu.FindItemByText("Remote Session Launcher with these Credentials").ToolTip = "As this Password List has the option 'Provide a Reason selected, you must open the password record and launch the session from there."

                ElseIf menu.FindItemByText("Remote Session Launcher with these Credentials").Visible = True AndAlso
                        ((sessionRecording = "True" Or Session("RecordSessions") = "True") And
                        defaultRsl And
                        Session("SessionRecordingWarning") = "True") Then

                    ' The warning is only applied when the item is still visible, the row or the
                    ' global setting records sessions, defaultRsl is True and the warning setting
                    ' is on. In that case the tooltip, text colour and icon all change.
                    menu.FindItemByText("Remote Session Launcher with these Credentials").ToolTip = "This Remote Session will be recorded."
                    menu.FindItemByText("Remote Session Launcher with these Credentials").ForeColor = Drawing.Color.Red
                    menu.FindItemByText("Remote Session Launcher with these Credentials").ImageUrl = "/images/red-launcher-16.png"

                End If

            End If

        Catch ex As Exception

            ' VB's string-to-Date conversion failure has a message containing "'Date' is not
            ' valid". Such failures, from the check-in time above for instance, send the whole
            ' response to the date error page instead of being logged.
            If ex.Message.Contains("'Date' is not valid") Then
                Response.Redirect("/error/dateerror.aspx")
            Else
                ' Any other error is saved to the session as its message and stack trace and
                ' written through the shared debug logger. The page keeps rendering with this row
                ' only partly set up.
                System.Web.HttpContext.Current.Session("ErrorCode") = ex.Message
                System.Web.HttpContext.Current.Session("stacktrace") = ex.StackTrace
                Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " + ex.Message + ", StackTrace = " + ex.StackTrace, "Error")
            End If

        End Try

    End Sub

End Class
