Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    ''' <summary>
    ''' Builds a whitespace-only literal, a CRLF followed by indentation spaces, so the rendered
    ''' HTML keeps its line layout. With Just My Code enabled, the DebuggerNonUserCode attribute on
    ''' this builder and every builder below makes a debugger step over the method rather than into
    ''' it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control73() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            ")
        ' Sets this page as the literal's TemplateControl. Among the literals here, only this one
        ' and those built by control83 and control87 assign the property; the rest leave it unset.
        ctrl.TemplateControl = Me
        ' Hands the finished control, with Nothing, two integers and a Boolean, to
        ' __PageInspector_SetTraceData. In each Function here this call comes after every property
        ' assignment, just before the return.
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31400, 46, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Returns the markup that opens the search header: the homePageTitle and HomePageHeader divs,
    ''' a borderless table, its row and a first cell styled position: relative. The absolute offsets
    ''' on LoadingAnimation, SearchButton and EraseButton are measured from that relative cell, so
    ''' removing it would anchor those icons to a farther positioned ancestor.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control74() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ' Each doubled quote is the VB escape for one quote character, so the HTML attribute
        ' values come out quoted. The string ends inside the open cell, leaving it ready for the
        ' search controls built next.
        ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                <div class=""homePageTitle"">" & vbCrLf & "                                                    <div class=""HomePageHeader"">" & vbCrLf & "                                                        <table style=""border: 0px; padding-top: 1px;"">" & vbCrLf & "                                                            <tr>" & vbCrLf & "                                                                <td style=""vertical-align: top; position: relative;"">" & vbCrLf & "                                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 31539, 518, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Builds the search box. The field RadComboBox1 is declared and assigned as a Telerik
    ''' RadTextBox, so code using it gets text-box members, not combo-box ones.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlRadComboBox1() As Global.Telerik.Web.UI.RadTextBox

        Dim ctrl As Global.Telerik.Web.UI.RadTextBox
        ctrl = New Global.Telerik.Web.UI.RadTextBox()
        ' Keeping the instance in a page field gives the rest of the page direct access to it.
        ' LoadingAnimation, SearchButton, EraseButton and Img1 are stored the same way, while the
        ' literals and menu items here are not kept in fields.
        Me.RadComboBox1 = ctrl
        ' ApplyStyleSheetSkin applies the page's stylesheet-theme skin for this control type
        ' first. The explicit assignments below then override any skin value for the same
        ' property; calling it after them would let the skin win instead.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadComboBox1"
        ' Unit is built from a Double with UnitType.Pixel, so 260.0R renders as a 260-pixel width.
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(260.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' Filter goes through IAttributeAccessor, which stores it as a plain name and value in the
        ' control's attribute collection instead of assigning a typed property. Contains is passed
        ' as that literal string.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Filter", "Contains")
        ctrl.Skin = "Metro"
        ' AutoPostBack makes a change of the box's value submit the form to the server.
        ' OnValueChanged names the client-side function showHideLoadingAnimation, which the
        ' browser runs when the value changes.
        ctrl.AutoPostBack = True
        ctrl.ClientEvents.OnValueChanged = "showHideLoadingAnimation"
        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(24.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' 0S is a Short zero, the type TabIndex takes. Zero is the default and imposes no explicit
        ' tab position.
        ctrl.TabIndex = 0S
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32057, 219, False})
        Return ctrl

    End Function

    ''' <summary>
    ''' Whitespace literal between the search box and the loading image. The icons that follow are
    ''' absolutely positioned and out of the normal flow, so this indentation does not shift them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control75() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32276, 70, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Builds the loading image. ClientIDMode.Static makes its HTML id exactly LoadingAnimation,
    ''' with no naming-container prefix, so client script can find it by that fixed id; changing
    ''' either the ID or the mode would break such lookups.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLoadingAnimation() As Global.System.Web.UI.WebControls.Image

        Dim ctrl As Global.System.Web.UI.WebControls.Image
        ctrl = New Global.System.Web.UI.WebControls.Image()
        Me.LoadingAnimation = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LoadingAnimation"
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.None
        ' A BorderStyle of None together with a zero-pixel BorderWidth keeps any border from
        ' rendering around the image.
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ClientIDMode = Global.System.Web.UI.ClientIDMode.Static
        ctrl.ImageUrl = "~/images/loading.gif"
        ' Placed 3px from the right and 5px from the top of the relative cell opened by control74.
        ' SearchButton uses identical offsets, so the two images share the same spot and overlap
        ' whenever both are displayed.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "position: absolute; right: 3px; top: 5px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32346, 189, False})
        Return ctrl

    End Function

    ''' <summary>
    ''' Indentation literal between the loading image and the search button, holding only a CRLF and
    ''' spaces.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control76() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32535, 70, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Builds the search button as an ImageButton, which submits the form when clicked and posts
    ''' back the click coordinates. Its client id is static for the same reason as
    ''' LoadingAnimation's.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlSearchButton() As Global.System.Web.UI.WebControls.ImageButton

        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton
        ctrl = New Global.System.Web.UI.WebControls.ImageButton()
        Me.SearchButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SearchButton"
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.None
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ClientIDMode = Global.System.Web.UI.ClientIDMode.Static
        ctrl.ImageUrl = "~/images/black-search-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "position: absolute; right: 3px; top: 5px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32605, 199, False})
        Return ctrl

    End Function

    ''' <summary>
    ''' A leading space, then a CRLF and indentation, separating SearchButton from EraseButton.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control77() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = New Global.System.Web.UI.LiteralControl(" " & vbCrLf & "                                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32804, 71, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Builds the clear button. Its offset of right 23px, against 3px for SearchButton, leaves 20px
    ''' between their right edges: room for a 16px icon and a 4px gap. The two therefore sit side by
    ''' side rather than stacked, assuming the icon is 16px wide as Img1 is sized.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlEraseButton() As Global.System.Web.UI.WebControls.ImageButton

        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton
        ctrl = New Global.System.Web.UI.WebControls.ImageButton()
        Me.EraseButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "EraseButton"
        ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.None
        ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.ClientIDMode = Global.System.Web.UI.ClientIDMode.Static
        ctrl.ImageUrl = "~/images/black-clean-16.png"
        ' ToolTip renders as the title attribute, the hover text explaining what the icon does.
        ctrl.ToolTip = "Click to clear the search textbox"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "position: absolute; right: 23px; top: 5px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32875, 242, False})
        Return ctrl

    End Function

    ''' <summary>
    ''' Closes the search cell and opens the title cell, which is aligned to the bottom and holds
    ''' the heading text padded with non-breaking spaces on both sides. The cell is left open so
    ''' Img1 is placed right after the text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control78() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = New Global.System.Web.UI.LiteralControl(" " & vbCrLf & "                                                                </td>" & vbCrLf & "                                                                <td class=""homePageTitle"" style=""vertical-align: bottom;"">&nbsp;Search Passwords In Folder&nbsp;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 33117, 234, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Builds the help icon. Its path is written as a raw src attribute instead of going through
    ''' ImageUrl, and it begins with a slash rather than a tilde, so no application-relative
    ''' resolution is applied to it by this code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlImg1() As Global.System.Web.UI.WebControls.ImageButton

        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton
        ctrl = New Global.System.Web.UI.WebControls.ImageButton()
        Me.Img1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Img1"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("src", "/images/black-information-16.png")
        ' OnClientClick runs openSearchHelp in the browser and then returns false, which cancels
        ' the default form submit, so clicking this ImageButton does not post back. Dropping the
        ' return false would add a server round trip after the help opens.
        ctrl.OnClientClick = "openSearchHelp(); return false;"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("alt", "")
        ' The inline style fixes the icon at 16 by 16 pixels with no border, and the negative 2px
        ' bottom margin lowers it slightly to line up with the heading text.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 16px; height: 16px; border-style: none; margin-bottom: -2px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 33351, 214, False})
        Return ctrl

    End Function

    ''' <summary>
    ''' Closes, in reverse order, the title cell, row, table and the two header divs opened by
    ''' control74, then adds a blank line. It must stay paired with that opening literal, or the
    ''' page's HTML nesting breaks.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control79() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                </td>" & vbCrLf & "                                                            </tr>" & vbCrLf & "                                                        </table>                                                        " & vbCrLf & "                                                    </div>                                                     " & vbCrLf & "                                                 </div>" & vbCrLf & vbCrLf & "                                                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 33565, 482, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Whitespace-only literal; like the other indentation literals it adds no visible content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control80() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 34104, 54, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Builds the literal for the no-results case, a div saying nothing was found or that search
    ''' criteria are needed. Its TemplateControl is set to this page, as in control73.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control83() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                <div>No records found or you must enter some search criteria.</div>" & vbCrLf & "                                                            ")
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 35085, 195, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Fills the container it receives with the no-results message. Every System.Web.UI.Control
    ''' implements IParserAccessor, so the cast succeeds for any non-null argument, and
    ''' AddParsedSubObject hands the literal to that container as a parsed child. A new literal is
    ''' built on each call, so each container gets its own instance instead of sharing one between
    ''' parents.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control82(ByVal __ctrl As Global.System.Web.UI.Control)

        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        Dim __ctrl1 As Global.System.Web.UI.LiteralControl

        __ctrl1 = Me.__BuildControl__control83()
        __parser.AddParsedSubObject(__ctrl1)

    End Sub

    ''' <summary>
    ''' Indentation literal whose TemplateControl is set to this page, like control73 and control83.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control87() As Global.System.Web.UI.LiteralControl

        Dim ctrl As Global.System.Web.UI.LiteralControl
        ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                        ")
        ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 35734, 74, True})
        Return ctrl

    End Function

    ''' <summary>
    ''' Builds the first child of the actions menu. ApplyStyleSheetSkin runs first so the settings
    ''' below override skin values. FocusedCssClass BaseColor is the class applied while the item
    ''' has focus, and the inline cursor style shows a pointer over it; the items that follow repeat
    ''' this pattern with their own text and icon.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control92() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Check-In Password"
        ctrl.ImageUrl = "~/images/black-checkin-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 36962, 142, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control93() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Copy or Email Password Permalink"
        ctrl.ImageUrl = "~/images/black-permalink-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 37194, 159, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control94() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Copy or Move to Different Password List"
        ctrl.ImageUrl = "~/images/black-copy-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 37443, 161, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control95() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Delete"
        ctrl.ImageUrl = "~/images/black-delete-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 37694, 130, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control96() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Remote Session Launcher with these Credentials"
        ctrl.ImageUrl = "~/images/black-launcher-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 37914, 172, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control97() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Expire Password Now"
        ctrl.ImageUrl = "~/images/black-calendar-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 38176, 145, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control98() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Send Self Destruct Message"
        ctrl.ImageUrl = "~/images/black-self-destruct-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 38411, 157, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control99() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Toggle Favorite Status"
        ctrl.ImageUrl = "~/images/black-favorite-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 38658, 148, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control100() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ' The ampersand is part of the display text.
        ctrl.Text = "View & Compare History of Changes"
        ctrl.ImageUrl = "~/images/black-history-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 38896, 158, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control101() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "View Documents"
        ctrl.ImageUrl = "~/images/black-view-document-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 39144, 145, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control102() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "View Individual Password Permissions"
        ctrl.ImageUrl = "~/images/black-user-accounts-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 39379, 167, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control103() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "View Linked Passwords"
        ctrl.ImageUrl = "~/images/black-link-16.png"
        ' Starts with Visible set to False, so it is not rendered until code sets Visible to True.
        ' It still holds its slot in the collection, so when shown it appears between View
        ' Individual Password Permissions and View Password Reset Dependencies.
        ctrl.Visible = False
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 39636, 159, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control104() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "View Password Reset Dependencies"
        ctrl.ImageUrl = "~/images/black-upgrade-16.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 39885, 157, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control105() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Unlink & Delete Password"
        ctrl.ImageUrl = "~/images/black-unlink-16.png"
        ' Hidden from the start like control103. It uses the same black-unlink-16.png icon as
        ' control106, so the two unlink items differ only in their text.
        ctrl.Visible = False
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 40132, 164, False})
        Return ctrl

    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control106() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.FocusedCssClass = "BaseColor"
        ctrl.Text = "Unlink Password"
        ctrl.ImageUrl = "~/images/black-unlink-16.png"
        ' This is the third child that starts hidden, which leaves 12 of the 15 children rendered
        ' at first.
        ctrl.Visible = False
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 40386, 155, False})
        Return ctrl

    End Function

    ''' <summary>
    ''' Adds the 15 child items in a fixed order, and that order is the order of the dropdown.
    ''' Reordering these pairs reorders the menu, and removing a pair removes that action. The three
    ''' hidden items are still added, so they keep their positions for when they are shown.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control91(ByVal __ctrl As Global.Telerik.Web.UI.RadMenuItemCollection)

        Dim __ctrl1 As Global.Telerik.Web.UI.RadMenuItem

        __ctrl1 = Me.__BuildControl__control92()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control93()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control94()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control95()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control96()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control97()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control98()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control99()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control100()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control101()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control102()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control103()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control104()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control105()
        __ctrl.Add(__ctrl1)
        __ctrl1 = Me.__BuildControl__control106()
        __ctrl.Add(__ctrl1)

    End Sub

    ''' <summary>
    ''' Builds the single top-level menu entry, an icon-only item with no Text. PostBack False means
    ''' a click only opens its dropdown and does not post the page back. GroupSettings OffsetY 2 and
    ''' OffsetX 1 shift the dropdown 2px down and 1px right from its default position.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control90() As Global.Telerik.Web.UI.RadMenuItem

        Dim ctrl As Global.Telerik.Web.UI.RadMenuItem
        ctrl = New Global.Telerik.Web.UI.RadMenuItem()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.GroupSettings.OffsetY = 2
        ctrl.GroupSettings.OffsetX = 1
        ctrl.PostBack = False
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 18px; margin-top: -2px; cursor: pointer;")
        ' The three image URLs cover the normal, hovered and expanded states, so the icon changes
        ' as the pointer moves over the item and when it opens.
        ctrl.ImageUrl = "~/images/action3.png"
        ctrl.HoveredImageUrl = "~/images/action3_hover.png"
        ctrl.ExpandedImageUrl = "~/images/action3_expanded.png"
        ' Value RootMenu gives other code a fixed key for recognising this item, since it carries
        ' no Text.
        ctrl.Value = "RootMenu"
        ' The children are attached before the trace call and the return, so the returned item
        ' already holds its full dropdown.
        Me.__BuildControl__control91(ctrl.Items)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 36489, 4250, False})
        Return ctrl

    End Function

    ''' <summary>
    ''' Adds the root item to the collection it is given, so that menu has exactly one top-level
    ''' entry, whose 15 children come from control91.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control89(ByVal __ctrl As Global.Telerik.Web.UI.RadMenuItemCollection)

        Dim __ctrl1 As Global.Telerik.Web.UI.RadMenuItem

        __ctrl1 = Me.__BuildControl__control90()
        __ctrl.Add(__ctrl1)

    End Sub

End Class
End Namespace
