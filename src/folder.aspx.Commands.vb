Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI
Imports System.Data.SqlClient

Partial Class passwords_shared_folder
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs for every row of the external links grid; header, footer and pager items skip the body.
    ''' Each row's menu value is "LinkID¿Description". RadMenu2_ItemClick splits it on the same
    ''' character and reads element 0 as the link id.
    ''' </summary>
    Protected Sub RadGrid2_ItemDataBound(sender As Object, e As Telerik.Web.UI.GridItemEventArgs) Handles RadGrid2.ItemDataBound
        Try
            If TypeOf e.Item Is GridDataItem Then

                Dim dataItem As GridDataItem = e.Item
                Dim RadMenu2 As RadMenu = DirectCast(e.Item.FindControl("RadMenu2"), RadMenu)
                Dim LinkID As String = dataItem.OwnerTableView.DataKeyValues(dataItem.ItemIndex)("LinkID").ToString()
                Dim Description As String = dataItem.OwnerTableView.DataKeyValues(dataItem.ItemIndex)("Description").ToString()


                Dim Value As String = LinkID & "¿" & Description
                RadMenu2.FindItemByText("Edit Properties").Value = Value
                RadMenu2.FindItemByText("Delete").Value = Value


                ' PopulateFields sets FolderPermissions from QueryPasswordListAccess. Only "V" is
                ' checked here, so "M" and "A" users keep both items enabled.
                If Session("FolderPermissions") = "V" Then
                    RadMenu2.FindItemByText("Edit Properties").Enabled = False
                    RadMenu2.FindItemByText("Delete").Enabled = False
                    RadMenu2.FindItemByText("Edit Properties").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."
                    RadMenu2.FindItemByText("Delete").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."
                End If

                ' PassiveNode disables the same two items but leaves their tooltips as they were.
                If Session("PassiveNode") = True Then
                    RadMenu2.FindItemByText("Edit Properties").Enabled = False
                    RadMenu2.FindItemByText("Delete").Enabled = False
                End If

            End If
        Catch ex As Exception
            ' A message about an invalid 'Date' goes to the date error page. Any other exception
            ' is stored in Session and the debug log, and the grid carries on binding the
            ' remaining rows.
            If ex.Message.Contains("'Date' is not valid") Then
                Response.Redirect("/error/dateerror.aspx")
            Else
                HttpContext.Current.Session("ErrorCode") = ex.Message
                HttpContext.Current.Session("stacktrace") = ex.StackTrace
                Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " & ex.Message & ", StackTrace = " & ex.StackTrace, "Error")
            End If
        End Try
    End Sub

    Protected Sub EditPropertiesButton_Click(sender As Object, e As EventArgs) Handles EditPropertiesButton.Click
        ' The incoming ScreenWidth query value is passed straight through to the edit page.
        Response.Redirect("editfolder.aspx?ScreenWidth=" & Request.QueryString("ScreenWidth"))
    End Sub

    Protected Sub ViewPermissionsButton_Click(sender As Object, e As EventArgs) Handles ViewPermissionsButton.Click
        Response.Redirect("/passwords/shared/viewfolderpermissions.aspx")
    End Sub

    Protected Sub RadGrid1_ItemCommand(source As Object, e As Telerik.Web.UI.GridCommandEventArgs) Handles RadGrid1.ItemCommand
        ' The command only stores the document id and its kind in Session and registers the client
        ' openInNewTab call for after this postback. DownloadDocument later reads DocumentID back
        ' from Session.
        If e.CommandName = "OpenDocument" Then
            Session("DocumentID") = e.CommandArgument
            Session("DocumentType") = "Folder"

            Dim window As String = "openInNewTab();"
            ScriptManager.RegisterStartupScript(Me, [GetType](), "CloseWindow", window, True)
        End If

    End Sub

    ''' <summary>
    ''' Sends one folder document as a file attachment. The document is the one chosen earlier
    ''' through Session("DocumentID"), set by RadGrid1_ItemCommand or by the RadMenu1 "Download
    ''' Document" item.
    ''' </summary>
    Public Sub DownloadDocument()

        Dim dt As New DataTable
        Dim DocumentID As String = Session("DocumentID")
        dt = Passwordstate.Document.QueryPasswordListDocument(DocumentID)

        ' When no row matches, this records which page and method failed, for the error page to
        ' show. Redirect with False leaves the response running instead of ending it here.
        If dt.Rows.Count = 0 Then
            System.Web.HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            For Each dr As DataRow In dt.Rows

                ' The audit entry is written before any bytes go out, so the download is logged
                ' even if writing the file then fails.
                Passwordstate.Audit.AddAuditing("Document Viewed", HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") downloaded the document '" & dr("DocumentName") & "' from the Folder '" & Session("PasswordList") & "'.", Session("PasswordListID"), 0)
                Response.Clear()
                Response.Buffer = True
                ' The file name is wrapped in double quotes so a name containing spaces stays
                ' whole in the header.
                Response.AddHeader("Content-Disposition", "attachment; filename=" + """" + dr("DocumentName") + """")

                Dim isHTMLFile As Boolean = False
                Dim documentBytes As Byte()
                ' A file the check treats as HTML passes through HtmlSanitizer before encoding, so
                ' its stored markup is cleaned before it is sent. Any other file is encoded from
                ' the stored text as it is. Both paths use the system default encoding, so
                ' DocumentContent is held as text, not raw bytes.
                isHTMLFile = Passwordstate.Common.CheckIfHTMLTypeFile(dr("DocumentName").ToString())
                If isHTMLFile = True Then
                    Dim sanitizer As Ganss.XSS.HtmlSanitizer = New Ganss.XSS.HtmlSanitizer()
                    documentBytes = System.Text.Encoding.Default.GetBytes(sanitizer.Sanitize(dr("DocumentContent")))
                Else
                    documentBytes = System.Text.Encoding.Default.GetBytes(dr("DocumentContent"))
                End If
                ' An empty document comes back as an empty attachment: Mono's BinaryWrite throws on no bytes.
                If documentBytes.Length > 0 Then Response.BinaryWrite(documentBytes)
                Response.End()
                Response.Flush()

            Next
        End If

        dt.Clear()
        dt.Dispose()
        dt = Nothing

    End Sub

    Protected Sub CloneButton_Click(sender As Object, e As EventArgs) Handles CloneButton.Click
        Response.Redirect("clonefolder.aspx")
    End Sub


    ''' <summary>
    ''' PreRender runs after binding, so every nested view item already exists here. An empty detail
    ''' label means there is nothing to expand, so the parent row's expand cell is emptied and shows
    ''' no expand control.
    ''' </summary>
    Protected Sub RadGrid1_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadGrid1.PreRender

        Dim masterTable As GridTableView = RadGrid1.MasterTableView

        Dim items() As GridItem = masterTable.GetItems(GridItemType.NestedView)
        For Each nestedViewItem As GridNestedViewItem In items
            Dim lbl As Label = DirectCast(nestedViewItem.FindControl("Label1"), Label)
            If lbl.Text = "" Then
                Dim parentItem As GridDataItem = nestedViewItem.ParentItem
                Dim cell As TableCell = parentItem("ExpandColumn")
                cell.Controls.Clear()
            End If
        Next


        ' The DocumentID column follows the ShowPasswordListIDs flag on every render. That is why
        ' ToggleIDsButton only has to flip the flag and rebind.
        If Session("ShowPasswordListIDs") = True Then
            RadGrid1.MasterTableView.GetColumn("DocumentID").Visible = True
        Else
            RadGrid1.MasterTableView.GetColumn("DocumentID").Visible = False
        End If

    End Sub


    ''' <summary>
    ''' The flag is kept in Session, so the choice lasts across postbacks. Both branches rebind so
    ''' that PreRender applies the new state.
    ''' </summary>
    Protected Sub ToggleIDsButton_Click(sender As Object, e As EventArgs) Handles ToggleIDsButton.Click

        If Session("ShowPasswordListIDs") = True Then
            Session("ShowPasswordListIDs") = False
            RadGrid1.Rebind()
        Else
            Session("ShowPasswordListIDs") = True
            RadGrid1.Rebind()
        End If

    End Sub

    ''' <summary>
    ''' "0" turns paging off and shows all rows on one page. "Save" keeps the current page size and
    ''' saves it. Any other value is taken as a page size: for "25", paging is turned on, PageSize
    ''' becomes 25, and 25 is saved under "PasswordFolderDocuments" with the screen resolution. A
    ''' non-numeric value other than "Save" fails in CInt.
    ''' </summary>
    Protected Sub GridActionsComboBox_SelectedIndexChanged(sender As Object, e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles GridActionsComboBox.SelectedIndexChanged

        Dim selectedValue As String = GridActionsComboBox.SelectedValue

        If selectedValue = "0" Then
            RadGrid1.AllowPaging = False
        ElseIf selectedValue = "Save" Then
            selectedValue = RadGrid1.PageSize
        Else
            RadGrid1.AllowPaging = True
            RadGrid1.PageSize = CInt(selectedValue)
        End If

        Passwordstate.GridSetting.SaveGridSettings("PasswordFolderDocuments", Session("ScreenResolution"), RadGrid1, CInt(selectedValue))
        RadGrid1.CurrentPageIndex = 0
        RadGrid1.Rebind()
        ' Putting the prompt text back as the selection means that choosing the same action again
        ' still counts as a change.
        GridActionsComboBox.SelectedValue = "Grid Layout Actions..."

        Dim script As String = "displayPopupMessage('Grid Settings Successfully Saved.');"
        ScriptManager.RegisterStartupScript(Me, [GetType](), "runJavaScript", script, True)

    End Sub

    ''' <summary>
    ''' Same scheme as GridActionsComboBox, applied to the external links grid and saved under
    ''' "FolderExternalLinks".
    ''' </summary>
    Protected Sub GridActionsComboBox2_SelectedIndexChanged(sender As Object, e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles GridActionsComboBox2.SelectedIndexChanged

        Dim selectedValue As String = GridActionsComboBox2.SelectedValue

        If selectedValue = "0" Then
            RadGrid2.AllowPaging = False
        ElseIf selectedValue = "Save" Then
            selectedValue = RadGrid2.PageSize
        Else
            RadGrid2.AllowPaging = True
            RadGrid2.PageSize = CInt(selectedValue)
        End If

        Passwordstate.GridSetting.SaveGridSettings("FolderExternalLinks", Session("ScreenResolution"), RadGrid2, CInt(selectedValue))
        RadGrid2.CurrentPageIndex = 0
        RadGrid2.Rebind()
        GridActionsComboBox2.SelectedValue = "Grid Layout Actions..."

        Dim script2 As String = "displayPopupMessage('Grid Settings Successfully Saved.');"
        ScriptManager.RegisterStartupScript(Me, [GetType](), "runJavaScript", script2, True)

    End Sub

    ''' <summary>
    ''' Each command argument is one string split on "¿", but the field order depends on the
    ''' command. EditPassword expects PasswordID, PasswordListID, PasswordList, Title.
    ''' ViewDocuments, LinkedPasswords and ViewPermissions expect PasswordID, PasswordListID, Title,
    ''' PasswordList, then LinkID and Permission where they are used. An argument with too few
    ''' fields throws IndexOutOfRangeException.
    ''' </summary>
    Protected Sub SearchPasswordsGrid_ItemCommand(source As Object, e As Telerik.Web.UI.GridCommandEventArgs) Handles SearchPasswordsGrid.ItemCommand

        If e.CommandName = "EditPassword" Then

            Dim Arguments As String = e.CommandArgument.ToString
            Dim CommandArguments As String()

            Dim PasswordID As String
            Dim PasswordListID As String
            Dim PasswordList As String
            Dim Title As String

            CommandArguments = Arguments.Split("¿"c)
            PasswordID = CommandArguments(0)
            PasswordListID = CommandArguments(1)
            PasswordList = CommandArguments(2)
            Title = CommandArguments(3)

            ' The folder being viewed is saved as PasswordFolderID before PasswordListID is
            ' overwritten with the password's own list. RadAjaxManager1_AjaxRequest copies it back
            ' on the next AJAX request.
            Session("PasswordFolderID") = Session("PasswordListID")
            Session("PasswordList") = PasswordList
            Session("PasswordListID") = PasswordListID
            Session("PasswordID") = PasswordID

            Dim url As String = "/passwords/shared/editpassword.aspx?NavFrom=PasswordsHome"

            Dim script = "OpenAddEditPasswordWindow('" & url & "');"
            ScriptManager.RegisterStartupScript(Me, [GetType](), "OpenWindow", script, True)

        End If


        If e.CommandName = "ViewDocuments" Then

            Dim Arguments As String = e.CommandArgument.ToString
            Dim CommandArguments As String()

            CommandArguments = Arguments.Split("¿"c)
            Session("PasswordID") = CommandArguments(0)
            Session("PasswordListID") = CommandArguments(1)
            Session("Title") = CommandArguments(2)
            Session("PasswordList") = CommandArguments(3)
            Session("LinkID") = CommandArguments(4)
            ' The Permission value comes from the grid row's argument and reaches the documents
            ' page through Session.
            Session("Permission") = CommandArguments(5)

            ' Unlike the other commands, this one leaves the folder page entirely, and it does not
            ' save PasswordListID to PasswordFolderID first.
            Response.Redirect("/passwords/documents/passworddocuments.aspx?NavFrom=PasswordsHome")

        End If

        If e.CommandName = "LinkedPasswords" Then

            Dim Arguments As String = e.CommandArgument.ToString
            Dim CommandArguments As String()

            CommandArguments = Arguments.Split("¿"c)
            Session("PasswordID") = CommandArguments(0)
            Session("PasswordListID") = CommandArguments(1)
            Session("Title") = CommandArguments(2)
            Session("PasswordList") = CommandArguments(3)
            Session("LinkID") = CommandArguments(4)

            Dim script = "top.openMyRadWindow('/passwords/shared/viewlinkedpasswords.aspx?NavFrom=PasswordsHome', 850, 420);"
            ScriptManager.RegisterStartupScript(Me, [GetType](), "OpenWindow", script, True)

        End If

        If e.CommandName = "ViewPermissions" Then

            Dim Arguments As String = e.CommandArgument.ToString
            Dim CommandArguments As String()

            CommandArguments = Arguments.Split("¿"c)
            Session("PasswordID") = CommandArguments(0)
            Session("PasswordListID") = CommandArguments(1)
            Session("Title") = CommandArguments(2)
            Session("PasswordList") = CommandArguments(3)

            Dim script = "top.openMyRadWindow('/passwords/shared/viewindividualpermissions.aspx?NavFrom=PasswordsHome', 850, 420);"
            ScriptManager.RegisterStartupScript(Me, [GetType](), "OpenWindow", script, True)

        End If

        ' Only element 1, the password's list id, is used. It becomes the new current list and is
        ' passed, encoded by Crypto.XOREncryption, as SortSeed to the password list page along
        ' with RefreshTree=True.
        If e.CommandName = "NavViaTreePath" Then

            Dim Arguments As String = e.CommandArgument.ToString
            Dim CommandArguments As String()
            CommandArguments = Arguments.Split("¿"c)

            Session("PasswordListID") = CommandArguments(1)
            Dim QuerystringValue As String = Passwordstate.Crypto.XOREncryption("9119", Session("PasswordListID"))
            Response.Redirect("/passwords/shared/viewpasswords.aspx?RefreshTree=True&NavFrom=&SortSeed=" & QuerystringValue)

        End If

    End Sub


End Class
