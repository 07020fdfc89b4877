<%@ Register Src="~/passwords/dialog_password_notes.ascx" TagPrefix="uc3" TagName="Password_Notes_Dialog" %>
<%@ Register Src="~/passwords/dialog_folder_notes.ascx" TagPrefix="uc3" TagName="Folder_Notes_Dialog" %>
<%@ Register Src="~/dialogs/user_dialog_entry.ascx" TagPrefix="uc3" TagName="User_Entry" %>
<%@ Register Src="~/dialogs/role_dialog_entry_folder.ascx" TagPrefix="uc3" TagName="Role_Entry" %>
<%@ Page Title="" Language="vb" AutoEventWireup="false" MasterPageFile="~/templates/passwords.master" CodeFile="folder.aspx.vb" Inherits="passwords_shared_folder" %>

<asp:Content ID="Content1" ContentPlaceHolderID="head" runat="server">
    <telerik:RadCodeBlock runat="server" ID="RadCodeBlock5">

    </telerik:RadCodeBlock>
    <%--    For Animation--%>
    <telerik:RadStyleSheetManager runat="server" ID="StyleSheetManager1">
    </telerik:RadStyleSheetManager>

    <style>input::-webkit-outer-spin-button, input::-webkit-inner-spin-button, textarea::-webkit-outer-spin-button, textarea::-webkit-inner-spin-button { -webkit-appearance: none; margin: 0; }</style>

    <style>#AddDocumentWindow_C { overflow:hidden; }</style>

    <style>.rcbOptions { text-transform: lowercase!important; }</style>


    <script src="/vendor/jquery/dist/jquery.js"></script>

    <script type="text/javascript">

        function CopyUrlIntoClipboard(name, siteURL, directory) {

            // Using the Full File Path for MS Office doesn't work well.  Too many prompts and warnings to deal with.  Let's try anyway, but fall back to not doing anything if everthing fails.
            //
            // Only bother getting the full URL if it is an Office File.
            //
            var newUrl = "";

            var ext = name.split('.').pop().toLowerCase();

            if (ext === 'docx' || ext === 'doc' || ext === 'xls' || ext === 'xlsx') {

                // Break the Directory into Pieces.
                //
                var parts = directory.split('/');

                // Build the Full URL for Office Editing.
                //
                newUrl = siteURL + parts[1] + '/' + parts[2] + '/document.aspx?name=' + name + '&show=false';

            }

            // Put the URL for an HTML document download in the clipboard.  The security in Firefox and Chrome prevents an easy way to download any arbitrary local file path without user intervention.
            //
            window.prompt("Copy the File Path below:", siteURL + directory.replace('?', '/download.aspx?name=' + name + '&'), newUrl);

            return;
        }

        // Used to Set the ImageUrl of Items based on whether there is or aren't Notes.
        //
        function setImageUrl(notes, tempId) {

            // ParentId == -1
            // TempId   == -2

            var ddl = $find('<%=GridActionsComboBox.ClientID%>');
            var items = ddl.get_items();
            var len = items.get_count();

            for (var i = 0; i < len; i++) {
                // You need to check that you aren't setting the value for an item that has no value
                var item = items.getItem(i);
                var value = item.get_value();

                if (tempId > 0) {

                    // Update the Name of Items based on whether there is or aren't Notes.
                    //
                    if (i === 0) {
                        if (notes) {
                            item.set_imageUrl('/images/fail-16.png');
                            item.set_text('Hide Notes');
                            item.get_element().style.fontStyle = 'normal';
                        }
                        else {
                            item.set_imageUrl('/images/notes-16.png');
                            item.set_text('Show Notes');
                            item.get_element().style.fontStyle = 'normal';

                        }
                    }
                }
            }
        }

        // Used to Control the Display of Items in the Filter out "Notes" to leave only "Documents"
        //
        function FilterFolderItemsDocuments(item) {
            if (item) {

                // ParentID == -1
                // TempID == -2

                var itemValue = item.getDataKeyValue("TypeOfItem");

                if (itemValue == -2) {
                    return true;
                }
                else {
                    return true;
                }
            }
        }

        // Used to Control the Display of Items in the Filter out Notes leaving only "Missing Docuemnts"
        //
        function FilterFolderItemsMissingDocuments(item) {
            if (item) {

                // ParentID==-1
                // TempID==-2

                var itemValue = item.getDataKeyValue("TypeOfItem");

                if (itemValue == -3) {
                    return false;
                }
                else {
                    return true;
                }
            }
        }

        //
        // ----- used to reset the Folder

        // Is used to Reload the Grid Layout.
        //
        function ResetFolderGridLayout() {
            window.setTimeout(function () {
                $find('<%=RadGrid1.ClientID%>').get_masterTableView().rebind()
            }, 0);
        }

        // Called once Notes have been changed for any Row on the Grid.
        //
        function DocumentsNotesReload() {
            $find("<%= DocumentsPanel.ClientID %>").ajaxRequest("DocumentsNotesReload");
            return true;
        }

        // ----- Used When the Folder is Changed using the DropDownList

        // Just need to "track" the incoming ClientID of the Folder being Selected.
        //
        function FolderIndexChanging(id) {
        }

        // Is used to Reload the Grid Layout using a Selected Layout.
        //
        function ChangeFolderGridLayoutAjax() {
            setTimeout(function () {

                $find("<%= DocumentsPanel.ClientID %>").ajaxRequest("Reload");
                return true;
            }, 0);
        }

        // ----- For Working with the Grid Actions ComboBox
        //
        function GridActionsIndexChanging(sender, args) {
            GridActionsIndexChanged(sender, args);
        }

        // Allows the Ability to Save the Grid Layout.  Has to be independent as is not kicked off within same page cycle.
        //
        function GridActionsIndexChanged(sender, args) {

            var val = args._item.get_value();

            if (val == "Save") {
                // Save the Grid Layout.
                //
                SaveFolderLayout();
                return 0;
            }

            // Set the "GridActions" Display Back to the Beginning.
            //
            var combo = $find("<%= GridActionsComboBox.ClientID %>");
            combo.set_text("Grid Layout Actions...");
            combo.trackChanges();
            combo.set_emptyMessage("Grid Layout Actions...");
            combo.set_selectedIndex(null);
            combo.commitChanges();

            // Set the Page Size to Enable Paging.
            //
            SetFolderPageSize(val);

        }

        // Sets the Page Size of the Grid.
        //
        function SetFolderPageSize(val) {

            // Set the Page Size.
            //
            var grid = $find('<%=RadGrid1.ClientID%>');
            var MasterTable = grid.get_masterTableView();

            MasterTable.set_pageSize(val);

            return 0;
        }

        // ----- Used to Define What the "Combo Display" for the Various Layouts Will Look Like.
        //
        function FolderSelectedIndexChanged(sender, args) {

            if (typeof sender.get_items().getItem(args._index) !== 'undefined' && sender.get_items().getItem(args._index) !== null) {

                // Internal Value for the Entry is:                     args._item._properties._data.value
                // Internal Value for Whether it is Default or Não is:  args._item._properties._data.attributes['hasDefault']

                var val = args._item._properties._data.value;

                if (val == "0") {
                    Var_UserDefaultFolder = "0"
                }
                else {
                    Var_UserDefaultFolder = args._item._properties._data.value;
                }

                var isDefault = args._item._properties._data.attributes['hasDefault'];

                if (isDefault == "True") {
                    // This is The Master layout.
                    sender.get_inputDomElement().style.fontStyle = 'italic';
                    sender.trackChanges();
                    sender.set_emptyMessage("(no personal view selected)");
                    sender.commitChanges();
                }
                else if (val == "0") {
                    sender.trackChanges();
                    sender.set_emptyMessage("user default folder");
                    sender.commitChanges();
                }
                else {
                    // Highly Customized Layout.
                    sender.get_inputDomElement().style.fontStyle = 'normal';
                    sender.trackChanges();
                    sender.set_emptyMessage("personal viewing folder");
                    sender.commitChanges();
                }
            }
        }

    </script>


    <!-- Menu Items for Filtering Folder Grid -->

    <telerik:RadScriptBlock runat="server">

        <script type="text/javascript">

            // Called Immediately after the Dialog Saves the Users Entery.  Rebinds the Grid with the new info.
            //
            function UsersGridRefreshHideFilters() {
                setTimeout(function () {
                    $find('<%=RadGridUsers.ClientID%>').get_masterTableView().rebind()

                    window.radopen('', "OpenEditUserDialog1");

                }, 500);
                return true;
            }

            // Called Immediately after the Dialog Saves the Role's Entery.  Rebinds the Grid with the new info.
            //
            function RolesGridRefreshHideFilters() {
                setTimeout(function () {
                    $find('<%=RadGridRoles_Folder.ClientID%>').get_masterTableView().rebind()
                    window.radopen('', "OpenEditRoleDialogFolder1");
                }, 500);
                return true;
            }

        </script>

    </telerik:RadScriptBlock>

</asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="ContentBody" runat="server">

    <%--Three Dialogs for Rolling Mouse Over Column Values on RadGrid1--%>

    <!--    Password Notes    -->
    <uc3:Password_Notes_Dialog runat="server" ID="Password_Notes_Dialog" />

    <!--   Folder Notes  -->
    <uc3:Folder_Notes_Dialog runat="server" ID="Folder_Notes_Dialog" />

    <!--  Role Entry Dialog  -->
    <uc3:Role_Entry runat="server" ID="Role_Entry" />

    <div class="row">
        <div class="col-lg-12">

            <div id="Documents_Div" runat="server" style="word-break: break-all;">

                <div class="col-lg-12">

                    <asp:Image ID="Image2" ImageUrl="~/icons/document.png" CssClass="imgTileIcon" runat="server" />

                    <div style="float: right; display: inline;">

                        <span style="margin-right: 25px;"><a href="#top">(jump to top)</a></span>

                    </div>

                    <h4>Documents:</h4>

                    <div style="margin-bottom: 5px;">
                        Note - Documents in Folders are Limited to 1 MB in Size.
                    </div>

                </div>

                <div style="clear: both;"></div>

                <telerik:RadAjaxPanel ID="DocumentsPanel" runat="server">

                    <telerik:RadGrid ID="RadGrid1" runat="server" AllowPaging="True" AllowSorting="True" Skin="Metro" AutoGenerateColumns="False" AllowColumnResize="True"
                        PageSize="10" ShowStatusBar="True" EnableLinqExpressions="false">

                        <MasterTableView DataKeyNames="DocumentID, DocumentName, PasswordListID" ClientDataKeyNames="DocumentID, DocumentName, PasswordListID" PagerStyle-Mode="NextPrev">
                            <Columns>

                                <telerik:GridTemplateColumn DataField="DocumentPath" ShowFilterIcon="true" UniqueName="DocumentName" SortExpression="DocumentName" HeaderText="Document Name" DataType="System.String">
                                    <ItemTemplate>
                                        <asp:Label ID="LabelDocumentName" runat="server" Text=""></asp:Label>
                                    </ItemTemplate>
                                    <ItemStyle HorizontalAlign="Left" VerticalAlign="top" />
                                </telerik:GridTemplateColumn>

                                <telerik:GridTemplateColumn DataField="DocumentID" UniqueName="TemplateDocumentID" ReadOnly="True" SortExpression="DocumentID" HeaderText="TemplateDocumentID" DataType="System.String" ShowFilterIcon="true">
                                    <ItemTemplate>
                                        <asp:Label ID="DocumentID" runat="server" Text=""></asp:Label>
                                    </ItemTemplate>
                                    <ItemStyle HorizontalAlign="Center" CssClass="hidden" />
                                    <HeaderStyle CssClass="hidden" />
                                </telerik:GridTemplateColumn>

                                <telerik:GridTemplateColumn DataField="Notes" ShowFilterIcon="true" UniqueName="Notes" HeaderText="Notes" DataType="System.String">
                                    <ItemTemplate>
                                        <asp:LinkButton ID="NotesButton" CausesValidation="False" CommandName="Notes" runat="server"></asp:LinkButton>
                                    </ItemTemplate>
                                    <ItemStyle HorizontalAlign="Center" VerticalAlign="top" />
                                </telerik:GridTemplateColumn>

                                <telerik:GridTemplateColumn DataField="DocumentPath" UniqueName="DocumentPath" SortExpression="DocumentPath" HeaderText="Folder" DataType="System.String" ShowFilterIcon="true" AutoPostBackOnFilter="true" CurrentFilterFunction="StartsWith">
                                    <ItemTemplate>
                                        <asp:Label ID="Label22" runat="server" Text='<%# GetFolderNameFromValueOld(System.Web.HttpUtility.HtmlEncode(CType(Container.DataItem, System.Data.DataRowView).Item("PasswordListID").ToString()), System.Web.HttpUtility.HtmlEncode(CType(Container.DataItem, System.Data.DataRowView).Item("DocumentPath").ToString()))%>'></asp:Label>
                                    </ItemTemplate>
                                    <ItemStyle HorizontalAlign="Left" VerticalAlign="top" />
                                </telerik:GridTemplateColumn>

                                <telerik:GridDateTimeColumn DataField="ModifiedWhen" UniqueName="ModifiedWhen" DataFormatString="{0:g}" SortExpression="ModifiedWhen" HeaderText="Modified When" HeaderButtonType="TextButton" ShowFilterIcon="true" FilterControlWidth="50px">
                                </telerik:GridDateTimeColumn>

                                <telerik:GridTemplateColumn DataField="ModifiedBy" UniqueName="ModifiedBy" SortExpression="ModifiedBy" HeaderText="Modified By" DataType="System.String" AutoPostBackOnFilter="true" CurrentFilterFunction="Contains">
                                    <ItemTemplate>
                                        <%# System.Web.HttpUtility.HtmlEncode(Eval("ModifiedBy").ToString()) %>
                                    </ItemTemplate>
                                </telerik:GridTemplateColumn>

                                <telerik:GridTemplateColumn DataField="FileSize" UniqueName="FileSize" SortExpression="FileSize" HeaderText="File Size" DataType="System.String" AutoPostBackOnFilter="true" CurrentFilterFunction="Contains">
                                    <ItemTemplate>
                                        <%# IIf(System.Web.HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "FileSize").ToString()) = "", "&nbsp;", System.Web.HttpUtility.HtmlEncode(Me.Eval("FileSize").ToString())) %>
                                    </ItemTemplate>
                                </telerik:GridTemplateColumn>

                            </Columns>
                        </MasterTableView>

                        <GroupingSettings CaseSensitive="false" />

                        <ClientSettings AllowColumnsReorder="True" ReorderColumnsOnClient="False" ColumnsReorderMethod="Reorder" EnableRowHoverStyle="True">
                            <Selecting AllowRowSelect="False" />
                            <Resizing AllowResizeToFit="True" AllowColumnResize="True" AllowRowResize="False"
                                ResizeGridOnColumnResize="False" ClipCellContentOnResize="False" EnableRealTimeResize="False" />
                        </ClientSettings>

                        <%-- Fix for Use with Grid That Has Horizontal Scrollbars. --%>
                        <%-- See http://www.telerik.com/help/aspnet-ajax/grid-clientside-filtermenu-position.html --%>
                        <FilterMenu Skin="Metro" EnableTheming="true">
                            <CollapseAnimation Type="OutQuint" Duration="200"></CollapseAnimation>
                        </FilterMenu>

                    </telerik:RadGrid>

                </telerik:RadAjaxPanel>

                <div style="margin-top: 8px; margin-bottom: 10px;">
                    <asp:LinkButton ID="AddButton" CssClass="stLink" CausesValidation="false" OnClientClick="AddNewDocument(); return false;" runat="server">Add Document</asp:LinkButton>&nbsp;|&nbsp;
                    <asp:LinkButton ID="ToggleIDsButton" CssClass="stLink" CausesValidation="false" runat="server" ToolTip="Show/Hide the TemplateID values for each of the Templates">Toggle ID Column Visibility</asp:LinkButton>&nbsp;|&nbsp;
                    <div id="GridActions" runat="server" style="display:inline;">
                        <telerik:RadComboBox ID="GridActionsComboBox" Skin="Metro" Width="160px" OnClientSelectedIndexChanging="GridActionsIndexChanging" AutoPostBack="True" runat="server">
                            <Items>
                                <telerik:RadComboBoxItem Text="Grid Layout Actions..." Font-Italic="true" />
                                <telerik:RadComboBoxItem Text="Save Grid Layout" Value="Save" ImageUrl="/images/black-save-16.png"></telerik:RadComboBoxItem>
                                <telerik:RadComboBoxItem Text="Reset to 10 Records" Value="10" ImageUrl="/images/black-bars-10-16.png"></telerik:RadComboBoxItem>
                                <telerik:RadComboBoxItem Text="Reset to 20 Records" Value="20" ImageUrl="/images/black-bars-20-16.png"></telerik:RadComboBoxItem>
                                <telerik:RadComboBoxItem Text="Reset to 30 Records" Value="30" ImageUrl="/images/black-bars-30-16.png"></telerik:RadComboBoxItem>
                                <telerik:RadComboBoxItem Text="Reset to 40 Records" Value="40" ImageUrl="/images/black-bars-40-16.png"></telerik:RadComboBoxItem>
                                <telerik:RadComboBoxItem Text="Reset to 50 Records" Value="50" ImageUrl="/images/black-bars-50-16.png"></telerik:RadComboBoxItem>
                                <telerik:RadComboBoxItem Text="Reset to All Records" Value="0" ImageUrl="/images/black-bars-all-16.png"></telerik:RadComboBoxItem>
                            </Items>
                        </telerik:RadComboBox>
                    </div>
                </div>
            </div>

        </div>
    </div>

</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentEndJS" runat="server">

    <!-- ----- Template for New Record Window Dialog ------ -->

    <telerik:RadWindow runat="server" Font-Names="Calibri" ID="AddDocumentWindow" Modal="true" DestroyOnClose="true" OnClientBeforeClose="UnloadUploadedFilesAddDocument" ShowContentDuringLoad="false" VisibleStatusbar="True">
        <ContentTemplate>

            <asp:UpdatePanel runat="server">
                <ContentTemplate>
                    <div class="modal-body">

                        <fieldset>

                            <%-- 1st Row, Output List Title... --%>

                            <div class="form-group">

                                <%-- 2nd row, Document Location --%>

                                <div class="form-group">

                                    <label for="AddDocumentLocation" class="control-label required-field"><span style="font-weight: bold;">Document Location:</span></label>

                                    <telerik:RadComboBox ID="AddDocumentLocation" runat="server" EmptyMessage="Select ... " AutoPostBack="False" ItemsPerRequest="10"
                                        Skin="Metro" EnableItemCaching="true" EnableScreenBoundaryDetection="true" EnableTextSelection="True" Filter="Contains">
                                        <ExpandAnimation Type="None" />
                                        <CollapseAnimation Type="None" />
                                    </telerik:RadComboBox>

                                    <script type="text/javascript">

                                        // fix problems when using FireFox with the RadComboBox
                                        if (navigator.userAgent.indexOf('Firefox') > 0) {
                                            Sys.Extended.UI.ComboBoxBehavior.prototype._handleReturnKey = function (event, item) {
                                                var select = false;
                                                switch (event.keyCode) {
                                                    case Sys.UI.Key.enter:
                                                        if (this.get_dropDownVisibility()) {
                                                            if (item) {
                                                                event.preventDefault();
                                                            }
                                                            select = true;
                                                        }
                                                        else {
                                                            event.preventDefault();
                                                        }
                                                        break;
                                                    case Sys.UI.Key.space:
                                                        if (this.get_dropDownVisibility()) {
                                                            event.preventDefault();
                                                            select = true;
                                                        }
                                                        break;
                                                }
                                                return select;
                                            }
                                        }
                                    </script>

                                    <span style="display: inline-block; margin-top: 10px;"></span>
                                </div>


                                <%-- 3rd Row, Document Title/Name --%>

                                <div class="form-group">

                                    <label for="AddDocumentFileName" class="control-label required-field"><span style="font-weight: bold;">Document Name:</span></label>

                                    <telerik:RadTextBox ID="AddDocumentFileName" runat="server" Skin="Metro" MaxLength="500" Width="100%" EmptyMessage="Enter Document Name (required)..."></telerik:RadTextBox>

                                    <span style="display: inline-block; margin-top: 10px;"></span>
                                </div>


                                <%-- 4th row, Direct to the File Upload Box --%>

                                <div class="form-group">

                                    <label for="AddDocumentFileUpload" class="control-label required-field"><span style="font-weight: bold;">Upload File:</span></label>

                                    <telerik:RadAsyncUpload ID="AddDocumentFileUpload" Width="500px" AllowedFileExtensions="*" runat="server" OnClientValidationFailed="AddNewOutputListRowFailValidation" Skin="Metro" OnFileUploaded="RadAsyncUploadAddDocument_FileUploaded">
                                        <Localization Select="Select File" MaxFileInputsCount="Select Max 1 File..." Remove="Remove" Cancel="Cancel" />
                                    </telerik:RadAsyncUpload>

                                    <div class="pull-right" style="margin-top: 5px;">
                                        <telerik:RadProgressArea ID="ProgressArea4" runat="server" Skin="Metro">
                                            <Localization Uploaded="Total Progress" />
                                        </telerik:RadProgressArea>
                                    </div>

                                    <span style="display: inline-block; margin-top: 10px;"></span>
                                </div>


                                <%-- 5th row, Document Description/Notes --%>

                                <div class="form-group">

                                    <label for="AddDocumentNotes" class="control-label required-field"><span style="font-weight: bold;">Notes:</span></label>

                                    <telerik:RadEditor ID="AddDocumentNotes" CssClass="stDefault" runat="server" EmptyMessage="Enter Document Description/Notes (required)..."
                                         EditModes="All" Skin="Metro" EnableContextMenus="true" ToolsWidth="100%" Height="100%" AutoResizeContent="false" OnClientLoad="AddinTargetBlank">
                                    </telerik:RadEditor>

                                </div>

                                <span style="display: inline-block; margin-top: 10px;"></span>

                            </div>

                        </fieldset>

                        <div class="modal-footer">

                            <div class="form-group">
                                <asp:Button ID="AddDocumentButton" CssClass="btn btn-primary" Style="margin-right: 5px;" OnClientClick="AddNewDocumentButtonClicked(); return false;" runat="server" Text="Add Document" />

                                <asp:Button ID="CancelAddDocumentButton" CssClass="btn btn-default" OnClientClick="CancelAddDocument(); return false;" runat="server" Text="Cancel Add Document" />
                            </div>

                        </div>

                    </div>

                </ContentTemplate>
            </asp:UpdatePanel>

        </ContentTemplate>


    </telerik:RadWindow>

    <style>input::-webkit-outer-spin-button, input::-webkit-inner-spin-button, textarea::-webkit-outer-spin-button, textarea::-webkit-inner-spin-button { -webkit-appearance: none; margin: 0; }</style>

    <style>#AddNewDocumentWindow_C { overflow:hidden; }</style>

</asp:Content>
