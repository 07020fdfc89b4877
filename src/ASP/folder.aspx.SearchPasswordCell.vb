#Region "Imports"
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.Web.UI
#End Region

Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

#Region "Masking Passwords"

#Region "Masked Password Template - View Button"
    ''' <summary>
    ''' Fills the single bound slot of the literal that forms the View link's text, so the link
    ''' shows MaskPassword applied to the Password column. It runs during the grid row's DataBind,
    ''' the only time Me.Eval has a current data item to read.
    ''' </summary>
    Public Sub __DataBind__control170(sender As Object, e As System.EventArgs)
        Dim container As GridItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' The cast throws InvalidCastException if this literal is bound outside a grid item, so
        ' the template has to stay inside a grid column.
        container = CType(literal.BindingContainer, GridItem)
        ' CStr throws InvalidCastException on a DBNull Password. The ToString calls in
        ' __DataBinding__control169 turn DBNull into an empty string instead.
        literal.SetDataBoundString(0, System.Convert.ToString(MaskPassword(CStr(Me.Eval("Password"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the View/Hide link for rows that need no access reason. Its text comes from the
    ''' masked-password literal built by __BuildControl__control170, and its hiddenValues attribute
    ''' comes from __DataBinding__control169.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control169() As LinkButton
        Dim button As New LinkButton()
        ' The stylesheet skin is applied before the properties are set, so the explicit ID,
        ' CssClass and ToolTip below override anything the theme supplies.
        button.ApplyStyleSheetSkin(Me)
        button.ID = "MaskedPasswordButton"
        button.CssClass = "wordwrap"
        button.ToolTip = "Click to Show or Hide Password"
        ' The trailing "return false;" cancels the LinkButton's postback. A click only runs the
        ' client-side show/hide function, passing it the element id and its current inner HTML.
        button.OnClientClick = "initiateShowHidePassword(this.id, this.innerHTML); return false;"
        CType(button, IAttributeAccessor).SetAttribute("Style", "margin-right: 13px; float: left; text-decoration: none; color: #777777; padding-right: 3px;")
        Dim literal As DataBoundLiteralControl = __BuildControl__control170()
        Dim parser As IParserAccessor = button
        ' Adding the literal as a parsed child makes it the link's inner content, which is what
        ' this.innerHTML hands to the client function on click.
        parser.AddParsedSubObject(literal)
        ' Because the handler is attached here, hiddenValues is recomputed every time the row is
        ' data-bound.
        AddHandler button.DataBinding, AddressOf __DataBinding__control169
        Me.__PageInspector_SetTraceData(New Object() {button, Nothing, 57297, 729, False})
        Return button
    End Function

    ''' <summary>
    ''' Writes a hiddenValues attribute of eight fields joined by "¿" for client script to split:
    ''' PasswordID, Title, an empty third field, the masked password, PasswordList, PasswordListID,
    ''' UserName and Description.
    ''' </summary>
    Public Sub __DataBinding__control169(sender As Object, e As System.EventArgs)
        Dim container As GridItem
        Dim MaskedPasswordButton As LinkButton = CType(sender, LinkButton)
        container = CType(MaskedPasswordButton.BindingContainer, GridItem)

        ' Text fields are HTML-encoded before joining. With PasswordID 42 and Title A&B, the value
        ' starts "42¿A&amp;B¿¿". The two IDs go in unencoded. Here the fifth field is
        ' PasswordList, while in __DataBinding__control175 it is the strength text, so client
        ' parsing must match each layout.
        CType(MaskedPasswordButton, IAttributeAccessor).SetAttribute("hiddenValues", System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}¿{4}¿{5}¿{6}¿{7}", Me.Eval("PasswordID"), HttpUtility.HtmlEncode(Me.Eval("Title").ToString()), "", MaskPassword(Me.Eval("Password").ToString()), HttpUtility.HtmlEncode(Me.Eval("PasswordList").ToString()), Me.Eval("PasswordListID"), HttpUtility.HtmlEncode(Me.Eval("UserName").ToString()), HttpUtility.HtmlEncode(Me.Eval("Description").ToString())), System.Globalization.CultureInfo.CurrentCulture))
    End Sub
#End Region

#Region "Masked Password Template - Copy Icon"
    ''' <summary>
    ''' Builds the copy-to-clipboard opening tag. A literal with three static and two bound strings
    ''' renders static0, bound0, static1, bound1, static2. That gives &lt;div class="multiple"
    ''' id="BOUND0" clipValue="" commandargument="BOUND1" title="Copy password to clipboard"&gt;,
    ''' with the div left open in this literal's text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control171() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.SetStaticString(0, vbCrLf & Space(84) & "<div class=""multiple"" id=""")
        literal.SetStaticString(1, """ clipValue="""" commandargument=""")
        literal.SetStaticString(2, """ title=""Copy password to clipboard"">")
        AddHandler literal.DataBinding, AddressOf __DataBind__control171
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 58026, 591, False})
        Return literal
    End Function

    ''' <summary>
    ''' Fills both bound slots of the copy tag during row binding. The slot order must follow the
    ''' static strings set in __BuildControl__control171.
    ''' </summary>
    Public Sub __DataBind__control171(sender As Object, e As System.EventArgs)
        Dim container As GridItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, GridItem)

        ' Slot 0, the div's id, receives the XOREncryption result of the Password column under the
        ' fixed key argument. CStr again throws on DBNull.
        literal.SetDataBoundString(0, System.Convert.ToString(Passwordstate.Crypto.XOREncryption("9119", CStr(Me.Eval("Password"))), System.Globalization.CultureInfo.CurrentCulture))
        ' Slot 1 fills commandargument with eight "¿"-separated fields: the word Password, Title,
        ' Description, PasswordID, PasswordList, PasswordListID, the GetPasswordStrengthText2
        ' result and UserName. Title, Description, PasswordList and UserName are HTML-encoded; the
        ' IDs and the strength text are not.
        literal.SetDataBoundString(1, System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}¿{4}¿{5}¿{6}¿{7}", "Password", HttpUtility.HtmlEncode(Me.Eval("Title").ToString()), HttpUtility.HtmlEncode(Me.Eval("Description").ToString()), Me.Eval("PasswordID"), HttpUtility.HtmlEncode(Me.Eval("PasswordList").ToString()), Me.Eval("PasswordListID"), GetPasswordStrengthText2(Me.Eval("Password").ToString()), HttpUtility.HtmlEncode(Me.Eval("UserName").ToString())), System.Globalization.CultureInfo.CurrentCulture))
    End Sub
#End Region

#Region "ProvideAccessReason = False Template"
    ''' <summary>
    ''' Builds the container used when ProvideAccessReason is not "True". Its children render in the
    ''' order added below: leading text, the View link, then the open copy tag.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control167() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        div.ID = "ProvideAccessReasonFalseDiv"
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
        Dim leadingLiteral As LiteralControl = __BuildControl__control168()
        Dim button As LinkButton
        Dim copyLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(leadingLiteral)
        button = __BuildControl__control169()
        parser.AddParsedSubObject(button)
        copyLiteral = __BuildControl__control171()
        parser.AddParsedSubObject(copyLiteral)
        ' Visibility is decided per row by __DataBinding__control167, so this div reflects its row
        ' only after the row has been data-bound.
        AddHandler div.DataBinding, AddressOf __DataBinding__control167
        Me.__PageInspector_SetTraceData(New Object() {div, Nothing, 57059, 1601, False})
        Return div
    End Function

    ''' <summary>
    ''' Pairs with __DataBinding__control173, which applies the same test with the results swapped,
    ''' so exactly one of the two containers is visible for each row.
    ''' </summary>
    Public Sub __DataBinding__control167(sender As Object, e As System.EventArgs)
        Dim container As GridItem
        Dim ProvideAccessReasonFalseDiv As HtmlGenericControl = CType(sender, HtmlGenericControl)
        container = CType(ProvideAccessReasonFalseDiv.BindingContainer, GridItem)

        ' IIf yields the string "False" or "True", and CBool parses it. ProvideAccessReason "True"
        ' gives "False" and hides this div. "False", an empty string or any other value gives
        ' "True" and shows it.
        ProvideAccessReasonFalseDiv.Visible = CBool(IIf(Me.Eval("ProvideAccessReason") = "True", "False", "True"))
    End Sub

    ''' <summary>
    ''' Raw text rendered between the two alternative containers in PasswordsCanBeViewed. Because it
    ''' is plain text, its closing div tag is emitted whatever the visibility of the divs around it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control172() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(80) & "</div>" & vbCrLf & Space(80))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 58660, 170, True})
        Return literal
    End Function
#End Region

#Region "ProvideAccessReason = True Template"
    ''' <summary>
    ''' Whitespace-only text that leads the ProvideAccessReasonTrueDiv container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control174() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(84))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 58981, 86, True})
        Return literal
    End Function

    ''' <summary>
    ''' Same masked-text literal as __BuildControl__control170, bound by __DataBind__control176. It
    ''' serves as MaskedPasswordButton2's inner content.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control176() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(1, 1)
        AddHandler literal.DataBinding, AddressOf __DataBind__control176
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 59754, 35, False})
        Return literal
    End Function

    ''' <summary>
    ''' Same computation as __DataBind__control170: the link text is MaskPassword of the Password
    ''' column, and CStr throws on DBNull.
    ''' </summary>
    Public Sub __DataBind__control176(sender As Object, e As System.EventArgs)
        Dim container As GridItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, GridItem)
        literal.SetDataBoundString(0, System.Convert.ToString(MaskPassword(CStr(Me.Eval("Password"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the View link for rows that require an access reason. It matches MaskedPasswordButton
    ''' in look, but its click calls ProvideAccessReason with the action 'View' instead of the
    ''' show/hide function.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control175() As LinkButton
        Dim button As New LinkButton()
        button.ApplyStyleSheetSkin(Me)
        button.ID = "MaskedPasswordButton2"
        button.CssClass = "wordwrap"
        button.ToolTip = "Click to Show or Hide Password"
        ' this.id is the link's rendered client id, not the raw server ID MaskedPasswordButton2.
        ' "return false;" again blocks the postback.
        button.OnClientClick = "ProvideAccessReason(this.id, 'View'); return false;"
        CType(button, IAttributeAccessor).SetAttribute("Style", "margin-right: 13px; float: left; text-decoration: none; color: #777777; padding-right: 3px;")
        Dim literal As DataBoundLiteralControl = __BuildControl__control176()
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(literal)
        AddHandler button.DataBinding, AddressOf __DataBinding__control175
        Me.__PageInspector_SetTraceData(New Object() {button, Nothing, 59067, 739, False})
        Return button
    End Function

    ''' <summary>
    ''' hiddenValues holds eight "¿" fields: PasswordID, Title, an empty field, the masked password,
    ''' the strength text, UserName, Description and PasswordListID. Unlike
    ''' __DataBinding__control169, it has no PasswordList field, and PasswordListID comes last and
    ''' HTML-encoded.
    ''' </summary>
    Public Sub __DataBinding__control175(sender As Object, e As System.EventArgs)
        Dim container As GridItem
        Dim MaskedPasswordButton2 As LinkButton = CType(sender, LinkButton)
        container = CType(MaskedPasswordButton2.BindingContainer, GridItem)

        CType(MaskedPasswordButton2, IAttributeAccessor).SetAttribute("hiddenValues", System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}¿{4}¿{5}¿{6}¿{7}", Me.Eval("PasswordID"), HttpUtility.HtmlEncode(Me.Eval("Title").ToString()), "", MaskPassword(CStr(Me.Eval("Password"))), GetPasswordStrengthText2(Me.Eval("Password").ToString()), HttpUtility.HtmlEncode(Me.Eval("UserName").ToString()), HttpUtility.HtmlEncode(Me.Eval("Description").ToString()), HttpUtility.HtmlEncode(Me.Eval("PasswordListID").ToString())), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Opens the copy tag for access-reason rows. It renders &lt;div class="multiple2" id="BOUND0"
    ''' hiddenvalues="BOUND1" title=... onclick="ProvideAccessReason(this.id, 'Copy'); return
    ''' false;"&gt;, so a click passes the div's id to the client function.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control177() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.SetStaticString(0, vbCrLf & Space(84) & "<div class=""multiple2"" id=""")
        literal.SetStaticString(1, """ hiddenvalues=""")
        literal.SetStaticString(2, """ title=""Copy password to clipboard"" onclick=""ProvideAccessReason(this.id, 'Copy'); return false;"">")
        AddHandler literal.DataBinding, AddressOf __DataBind__control177
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 59806, 473, False})
        Return literal
    End Function

    Public Sub __DataBind__control177(sender As Object, e As System.EventArgs)
        Dim container As GridItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, GridItem)

        ' Slot 0 is the HTML-encoded PasswordID. PasswordID 42 gives id="42", and that is what
        ' this.id hands to ProvideAccessReason for a Copy.
        literal.SetDataBoundString(0, System.Convert.ToString(HttpUtility.HtmlEncode(Me.Eval("PasswordID")), System.Globalization.CultureInfo.CurrentCulture))
        ' Six "¿" fields: the word Password, Title, Description, PasswordID, UserName and
        ' PasswordListID. No password value, masked or otherwise, goes into this tag.
        literal.SetDataBoundString(1, System.Convert.ToString(String.Format("{0}¿{1}¿{2}¿{3}¿{4}¿{5}", "Password", HttpUtility.HtmlEncode(Me.Eval("Title").ToString()), HttpUtility.HtmlEncode(Me.Eval("Description").ToString()), Me.Eval("PasswordID"), HttpUtility.HtmlEncode(Me.Eval("UserName").ToString()), HttpUtility.HtmlEncode(Me.Eval("PasswordListID").ToString())), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the container shown only when ProvideAccessReason equals "True". It holds leading
    ''' whitespace, MaskedPasswordButton2 and the multiple2 copy tag, in that order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control173() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        div.ID = "ProvideAccessReasonTrueDiv"
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
        Dim leadingLiteral As LiteralControl = __BuildControl__control174()
        Dim button As LinkButton
        Dim copyLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(leadingLiteral)
        button = __BuildControl__control175()
        parser.AddParsedSubObject(button)
        copyLiteral = __BuildControl__control177()
        parser.AddParsedSubObject(copyLiteral)
        AddHandler div.DataBinding, AddressOf __DataBinding__control173
        Me.__PageInspector_SetTraceData(New Object() {div, Nothing, 58830, 1554, False})
        Return div
    End Function

    Public Sub __DataBinding__control173(sender As Object, e As System.EventArgs)
        Dim container As GridItem
        Dim ProvideAccessReasonTrueDiv As HtmlGenericControl = CType(sender, HtmlGenericControl)
        container = CType(ProvideAccessReasonTrueDiv.BindingContainer, GridItem)

        ' Mirror of __DataBinding__control167: "True" shows this div, and any other value hides
        ' it.
        ProvideAccessReasonTrueDiv.Visible = CBool(IIf(Me.Eval("ProvideAccessReason") = "True", "True", "False"))
    End Sub

    ''' <summary>
    ''' Trailing indentation after ProvideAccessReasonTrueDiv. Unlike __BuildControl__control172, it
    ''' carries no closing tag.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control178() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(80))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 60384, 82, True})
        Return literal
    End Function
#End Region

#Region "Passwords Can Be Viewed"
    ''' <summary>
    ''' Assembles PasswordsCanBeViewed from five children in render order: leading literal, the
    ''' no-reason container, the closing-tag literal, the reason container and trailing whitespace.
    ''' The per-row choice is made in the two inner DataBinding handlers; this outer div attaches
    ''' none and keeps its default visibility.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control165() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        ' Only the top-level controls of this template set TemplateControl to the page; the nested
        ' controls built by the called methods leave it unset.
        div.TemplateControl = Me
        div.ID = "PasswordsCanBeViewed"
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
        Dim leadingLiteral As LiteralControl = __BuildControl__control166()
        Dim falseDiv As HtmlGenericControl
        Dim middleLiteral As LiteralControl
        Dim trueDiv As HtmlGenericControl
        Dim trailingLiteral As LiteralControl
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(leadingLiteral)
        falseDiv = __BuildControl__control167()
        parser.AddParsedSubObject(falseDiv)
        middleLiteral = __BuildControl__control172()
        parser.AddParsedSubObject(middleLiteral)
        trueDiv = __BuildControl__control173()
        parser.AddParsedSubObject(trueDiv)
        trailingLiteral = __BuildControl__control178()
        parser.AddParsedSubObject(trailingLiteral)
        Me.__PageInspector_SetTraceData(New Object() {div, Nothing, 56806, 3666, False})
        Return div
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control179() As LiteralControl
        ' Plain text holding two closing div tags and indentation. They pair with whatever open
        ' tags precede them in the rendered output.
        Dim literal As New LiteralControl(vbCrLf & Space(76) & "</div>" & vbCrLf & Space(72) & "</div>" & vbCrLf & Space(72))
        literal.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 60472, 238, True})
        Return literal
    End Function
#End Region

#Region "Blank Password - Don't Show Mask Icon"
    ''' <summary>
    ''' Text for PasswordToBeHidden: whitespace, one bound value, then whitespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control181() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.SetStaticString(0, vbCrLf & Space(80))
        literal.SetStaticString(1, vbCrLf & Space(76))
        AddHandler literal.DataBinding, AddressOf __DataBind__control181
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 60791, 225, False})
        Return literal
    End Function

    Public Sub __DataBind__control181(sender As Object, e As System.EventArgs)
        Dim container As GridItem
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(literal.BindingContainer, GridItem)

        ' If the Password column HTML-encodes to an empty string, the slot renders "&nbsp;";
        ' otherwise it renders the masked password. IIf evaluates both branches, so MaskPassword
        ' and CStr still run for an empty password, and CStr throws on DBNull before the test
        ' result is used.
        literal.SetDataBoundString(0, System.Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(container.DataItem, "Password").ToString()) = "", "&nbsp;", MaskPassword(CStr(Me.Eval("Password")))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Mask icon placed after the text. The root-relative ImageUrl resolves from the site root
    ''' whatever folder the page is in, and the zero border width suppresses an image border.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control182() As WebControls.Image
        Dim maskImage As New WebControls.Image()
        maskImage.ApplyStyleSheetSkin(Me)
        maskImage.ID = "MaskImage"
        maskImage.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        maskImage.ImageUrl = "/images/black-mask-16.png"
        CType(maskImage, IAttributeAccessor).SetAttribute("Style", "vertical-align: text-top;")
        CType(maskImage, IAttributeAccessor).SetAttribute("title", "This password is intentially masked and hidden from all users.")
        Me.__PageInspector_SetTraceData(New Object() {maskImage, Nothing, 61094, 213, False})
        Return maskImage
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control183() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(72))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 61307, 74, True})
        Return literal
    End Function

    ''' <summary>
    ''' Starts with Visible = False and attaches no DataBinding handler, so none of these methods
    ''' shows it. A hidden server control renders no markup at all, children included.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control180() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        div.TemplateControl = Me
        div.ID = "PasswordToBeHidden"
        div.Visible = False
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
        Dim passwordLiteral As DataBoundLiteralControl = __BuildControl__control181()
        Dim maskImage As WebControls.Image
        Dim trailingLiteral As LiteralControl
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(passwordLiteral)
        maskImage = __BuildControl__control182()
        parser.AddParsedSubObject(maskImage)
        trailingLiteral = __BuildControl__control183()
        parser.AddParsedSubObject(trailingLiteral)
        Me.__PageInspector_SetTraceData(New Object() {div, Nothing, 60710, 677, False})
        Return div
    End Function

    ''' <summary>
    ''' Trailing whitespace placed after PasswordToBeHidden.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control184() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & vbCrLf & Space(73))
        literal.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 61387, 77, True})
        Return literal
    End Function
#End Region

#Region "Password Checked Out"
    ''' <summary>
    ''' The "&amp;nbsp;" entities reach the browser unchanged because LiteralControl text is
    ''' rendered without encoding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control186() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(76) & "Checked Out&nbsp;&nbsp;")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 61508, 101, True})
        Return literal
    End Function

    ''' <summary>
    ''' An ImageButton renders as an input of type image and submits the form when clicked. No
    ''' OnClientClick is set here to cancel that.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control187() As ImageButton
        Dim checkedOutImage As New ImageButton()
        checkedOutImage.ApplyStyleSheetSkin(Me)
        checkedOutImage.ID = "CheckedOutImage"
        checkedOutImage.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        checkedOutImage.ImageUrl = "/images/white-info-16.png"
        CType(checkedOutImage, IAttributeAccessor).SetAttribute("Style", "vertical-align: text-top;")
        Me.__PageInspector_SetTraceData(New Object() {checkedOutImage, Nothing, 61609, 160, False})
        Return checkedOutImage
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control188() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(76))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 61769, 78, True})
        Return literal
    End Function

    ''' <summary>
    ''' The tooltip finds its target through the server ID "CheckedOutImage", which must match the
    ''' ImageButton's ID in the same naming container. Renaming either one breaks the link between
    ''' them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control189() As RadToolTip
        Dim tip As New RadToolTip()
        tip.ApplyStyleSheetSkin(Me)
        tip.ID = "CheckedOutToolTip"
        tip.TargetControlID = "CheckedOutImage"
        tip.CssClass = "NotesRadToolTip"
        tip.RelativeTo = ToolTipRelativeDisplay.Element
        tip.Position = ToolTipPosition.BottomCenter
        tip.Skin = "Silk"
        ' LeaveToolTip keeps the tooltip open while the pointer moves from the image onto the
        ' tooltip, and closes it once the pointer leaves the tooltip.
        tip.HideEvent = ToolTipHideEvent.LeaveToolTip
        Me.__PageInspector_SetTraceData(New Object() {tip, Nothing, 61847, 222, False})
        Return tip
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control190() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(72))
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 62069, 74, True})
        Return literal
    End Function

    ''' <summary>
    ''' Children render as label text, the info ImageButton, whitespace, its tooltip and trailing
    ''' whitespace. The tooltip is added after its target, and neither this div's visibility nor its
    ''' content is data-bound here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control185() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        div.TemplateControl = Me
        div.ID = "PasswordCheckedOut"
        Dim leadingLiteral As LiteralControl = __BuildControl__control186()
        Dim checkedOutImage As ImageButton
        Dim middleLiteral As LiteralControl
        Dim tip As RadToolTip
        Dim trailingLiteral As LiteralControl
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(leadingLiteral)
        checkedOutImage = __BuildControl__control187()
        parser.AddParsedSubObject(checkedOutImage)
        middleLiteral = __BuildControl__control188()
        parser.AddParsedSubObject(middleLiteral)
        tip = __BuildControl__control189()
        parser.AddParsedSubObject(tip)
        trailingLiteral = __BuildControl__control190()
        parser.AddParsedSubObject(trailingLiteral)
        Me.__PageInspector_SetTraceData(New Object() {div, Nothing, 61464, 685, False})
        Return div
    End Function

    ''' <summary>
    ''' Whitespace-only text rendered after the PasswordCheckedOut div.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control191() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf & Space(44) & vbCrLf & Space(72))
        literal.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 62149, 120, True})
        Return literal
    End Function
#End Region

#End Region

End Class
End Namespace
