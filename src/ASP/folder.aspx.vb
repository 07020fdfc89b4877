' Builds the server control tree for a shared-folder page and writes its head markup, with a thin
' reflection layer that reports each control and render step to an optional tracing helper. The
' constructor reads the page's embedded string resource once per application domain. The build
' functions then create the head's links, script literals, title and two RadCodeBlock controls,
' plus the body's opening literals, script manager and filter, and store the named ones in
' inherited fields. Each RadCodeBlock renders through a delegate that copies consecutive slices of
' that string resource to the writer, with client IDs and session values spliced in between. Every
' tracing call goes through a cached MethodInfo and does nothing when the helper cannot be loaded.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    ''' <summary>
    ''' Shared by all instances and set by the first constructor, so the string resource and file
    ''' dependencies are loaded once per application domain rather than once per request.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Resolved once, when the class is first used, and left as Nothing when the tracing assembly
    ''' or method is absent, which turns every SetTraceData call into a no-op.
    ''' </summary>
    Private Shared __PageInspector_SetTraceDataMethod As System.Reflection.MethodInfo = __PageInspector_LoadHelper("SetTraceData")
    Private Shared __PageInspector_BeginRenderTracingMethod As System.Reflection.MethodInfo = __PageInspector_LoadHelper("BeginRenderTracing")
    ''' <summary>
    ''' Begin and End are looked up by name in the same way as SetTraceData, and each resolves to
    ''' Nothing on its own if its method is not found.
    ''' </summary>
    Private Shared __PageInspector_EndRenderTracingMethod As System.Reflection.MethodInfo = __PageInspector_LoadHelper("EndRenderTracing")

    <DebuggerNonUserCode()>
    Public Sub New()
        ' The base constructor runs first, so base page state exists before the virtual path and
        ' the shared fields below are set.
        MyBase.New()
        ' Sets the page's app-relative path, from which its template source directory, and so the
        ' resolution of tilde URLs, is derived.
        Me.AppRelativeVirtualPath = "~/passwords/shared/folder.aspx"
        If Not __initialized Then
            ' ReadStringResource returns the resource holding the static markup that
            ' WriteUTF8ResourceString later slices by offset and size, so it must be loaded before
            ' any render delegate runs.
            __stringResource = Me.ReadStringResource()
            Dim dependencies As String() = New String() {"~/passwords/shared/folder.aspx", "~/passwords/shared/folder.aspx.vb"}
            ' Records both the markup file and the code-behind file as the page's file
            ' dependencies.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Runs on every construction, outside the once-only block. The value is in seconds, so the
        ' limit is 30,000,000 seconds.
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False means handlers such as Page_Load are not bound by their names, so every page
    ''' event handler has to be wired explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As LiteralControl
        ' Opens the document with two blank lines, the doctype and the opening html tag with the
        ' XHTML namespace, and has to come before the head.
        Dim literal As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        ' The argument array goes unchanged to the tracing helper. Its five elements must match
        ' that helper's parameter count, because Invoke throws on a count mismatch.
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 226, 68, True})
        Return literal
    End Function

    Private Shared Function __PageInspector_LoadHelper(ByVal helperName As String) As System.Reflection.MethodInfo
        ' Passing False for throwOnError makes GetType return Nothing instead of throwing when the
        ' assembly is not deployed, and the second False keeps the type name match case-sensitive.
        Dim helperType As Type = Type.GetType("Microsoft.WebTools.BrowserLink.Runtime.WebForms.TraceHelpers, Microsoft.WebTools.BrowserLink.Tracing, Version=16.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
        If helperType IsNot Nothing Then
            ' GetMethod looks up a public method by its exact name and returns Nothing if there is
            ' none, which leaves the matching wrapper inert.
            Return helperType.GetMethod(helperName)
        Else
            Return Nothing
        End If
    End Function

    Private Sub __PageInspector_SetTraceData(ByVal ParamArray parameters As Object())
        ' Invoke with Nothing as the target calls the helper as a shared method, and ParamArray
        ' lets callers pass a prebuilt Object array that becomes the argument list as it is.
        If __PageInspector_SetTraceDataMethod IsNot Nothing Then
            __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    Private Sub __PageInspector_BeginRenderTracing(ByVal ParamArray parameters As Object())
        ' Called before each render step; the render delegates issue it and EndRenderTracing in
        ' strict pairs around every write.
        If __PageInspector_BeginRenderTracingMethod IsNot Nothing Then
            __PageInspector_BeginRenderTracingMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    ''' <summary>
    ''' Mono's System.Web has the ValidateRequestMode enum but not the Control property that
    ''' FrameworkInitialize sets; site/web.config turns request validation off for the site instead.
    ''' </summary>
    Private Shadows Property ValidateRequestMode As ValidateRequestMode

    Private Sub __PageInspector_EndRenderTracing(ByVal ParamArray parameters As Object())
        ' Takes only the writer and closes whichever step the most recent Begin opened.
        If __PageInspector_EndRenderTracingMethod IsNot Nothing Then
            __PageInspector_EndRenderTracingMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlLink
        Dim link As HtmlLink = New HtmlLink()
        ' A tilde Href is resolved to a client URL when the link renders, so the stylesheet path
        ' is correct at any page depth.
        link.Href = "~/App_Themes/stylesheet-8000.css"
        ' IAttributeAccessor writes rel and type as plain attributes, because HtmlLink has no
        ' typed property for them.
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Me.__PageInspector_SetTraceData(New Object() {link, Nothing, 334, 81, False})
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim link As HtmlLink = New HtmlLink()
        ' This second stylesheet is added after the first, so its rules win wherever both set the
        ' same property with equal specificity.
        link.Href = "~/App_Themes/Menu.Metro.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Me.__PageInspector_SetTraceData(New Object() {link, Nothing, 421, 76, False})
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As LiteralControl
        ' The script tags are emitted as raw text in this order. jQuery is listed first, so later
        ' scripts that use it find it loaded, since browsers run such tags in document order.
        Dim literal As LiteralControl = New LiteralControl(vbCrLf &
            "    <script type=""text/javascript"" src=""/App_JScript/jquery-3.4.1.min.js""></script>" & vbCrLf &
            "    <script type=""text/javascript"" src=""/App_JScript/xss.js""></script>" & vbCrLf &
            "    <script type=""text/javascript"" src=""/App_JScript/cs_library-8806.min.js""></script>" & vbCrLf &
            "    <script type=""text/javascript"" src=""/App_JScript/clipboard.min.js""></script>" & vbCrLf &
            "    ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 497, 333, True})
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlTitle
        ' Holds no text of its own; the head renders it, and Page.Title can fill it at run time.
        Dim title As HtmlTitle = New HtmlTitle()
        Me.__PageInspector_SetTraceData(New Object() {title, Nothing, 830, 15, False})
        Return title
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllitHead() As Literal
        Dim literal As Literal = New Literal()
        ' Storing the instance in the inherited litHead field lets page code reach it. A Literal
        ' renders its Text as is by default and renders nothing when Text is empty.
        Me.litHead = literal
        literal.ID = "litHead"
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 847, 43, False})
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As Telerik.Web.UI.RadCodeBlock
        Dim codeBlock As Telerik.Web.UI.RadCodeBlock = New Telerik.Web.UI.RadCodeBlock()
        ' SetRenderMethodDelegate replaces child rendering with __Render__control7, so the block's
        ' output comes only from that delegate.
        codeBlock.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control7))
        Me.__PageInspector_SetTraceData(New Object() {codeBlock, Nothing, 892, 980, False})
        Return codeBlock
    End Function

    Private Sub __Render__control7(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 929, 349, True})
        ' WriteUTF8ResourceString copies the given number of bytes from the given offset of the
        ' string resource, and True marks the slice as ASCII only. The slices here are 0+349 and
        ' 349+440, which end at 789, exactly where the first slice of RadCodeBlock1 begins.
        Me.WriteUTF8ResourceString(__w, 0, 349, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 1278, 131, False})
        ' Writes the URL of RadGrid's Metro action sprite, served as an embedded web resource,
        ' between the two static slices.
        __w.Write(Telerik.Web.SkinRegistrar.GetWebResourceUrl(Me.Page, GetType(Telerik.Web.UI.RadGrid), "Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png"))
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 1409, 440, True})
        Me.WriteUTF8ResourceString(__w, 349, 440, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As LiteralControl
        ' Page styles are emitted as raw text after the skin code block, and their place in the
        ' head decides which of two equal-specificity rules applies.
        Dim literal As LiteralControl = New LiteralControl(vbCrLf &
            "<style type=""text/css"">" & vbCrLf &
            "  " & vbCrLf &
            "    #message{" & vbCrLf &
            "        text-align: center; margin:0px; margin-top: 165px;" & vbCrLf &
            "   " & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "    /* Show the Raddock elements*/" & vbCrLf &
            "    .rdDisabled .rdTop .rdLeft," & vbCrLf &
            "    .rdDisabled .rdTop .rdCenter," & vbCrLf &
            "    .rdDisabled .rdTop .rdRight" & vbCrLf &
            "    {" & vbCrLf &
            "        background: #2d3e50 !important;" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "     /* Hide the Raddock elements*/" & vbCrLf &
            "    .rdDisabled .rdMiddle .rdLeft," & vbCrLf &
            "    .rdDisabled .rdMiddle .rdRight," & vbCrLf &
            "    .rdDisabled .rdBottom .rdLeft," & vbCrLf &
            "    .rdDisabled .rdBottom .rdCenter," & vbCrLf &
            "    .rdDisabled .rdBottom .rdRight," & vbCrLf &
            "    .rdDisabled .rdTop .rdLeft," & vbCrLf &
            "    .rdDisabled .rdTop .rdCenter," & vbCrLf &
            "    .rdDisabled .rdTop .rdRight" & vbCrLf &
            "    {" & vbCrLf &
            "        background-image: none !important;" & vbCrLf &
            "        background: transparent !important;" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "    .rdContent,.raddock, .raddockzone, .rdSideBorders" & vbCrLf &
            "    {" & vbCrLf &
            "        overflow:visible !important;" & vbCrLf &
            "    }   " & vbCrLf &
            vbCrLf &
            "      #searchSubmit1{  " & vbCrLf &
            "       margin-top: 2px;" & vbCrLf &
            "       position: absolute;" & vbCrLf &
            vbTab & "   margin-left: -21px !important;" & vbCrLf &
            "   }  " & vbCrLf &
            vbCrLf &
            "   /* Following css is to center the empty chart message*/" & vbCrLf &
            "    .custom-overlay {" & vbCrLf &
            "        width: 100%;" & vbCrLf &
            "        height: 100%;" & vbCrLf &
            "        position: relative;" & vbCrLf &
            "        top: -414px;" & vbCrLf &
            "        left: 0;" & vbCrLf &
            "        opacity: .2;" & vbCrLf &
            "        filter: alpha(opacity=60); " & vbCrLf &
            "        font-size: 28px;" & vbCrLf &
            "    }" & vbCrLf &
            "</style>" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 1872, 1276, True})
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
        Dim codeBlock As Telerik.Web.UI.RadCodeBlock = New Telerik.Web.UI.RadCodeBlock()
        ' Assigned to the inherited RadCodeBlock1 field and given a fixed ID, unlike the anonymous
        ' block built for the skin sprite.
        Me.RadCodeBlock1 = codeBlock
        codeBlock.ID = "RadCodeBlock1"
        codeBlock.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderRadCodeBlock1))
        Me.__PageInspector_SetTraceData(New Object() {codeBlock, Nothing, 3148, 21026, False})
        Return codeBlock
    End Function

    ''' <summary>
    ''' Builds the head script by alternating static resource slices with client IDs and session
    ''' values. The slices are consecutive (789+2380=3169, 3169+3490=6659, and so on up to
    ''' 16546+4584), so changing one slice's size shifts every later offset.
    ''' </summary>
    Private Sub __RenderRadCodeBlock1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 3204, 2379, True})
        Me.WriteUTF8ResourceString(__w, 789, 2380, False)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 5583, 23, False})
        ' ClientID is read at render time, after the control tree and its naming containers exist,
        ' so the script receives the final rendered id.
        __w.Write(Permalink.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 5606, 3489, True})
        Me.WriteUTF8ResourceString(__w, 3169, 3490, False)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 9095, 31, False})
        ' The same ajax manager id is written three times, each time between a different pair of
        ' script slices.
        __w.Write(RadAjaxManager1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 9126, 1064, True})
        Me.WriteUTF8ResourceString(__w, 6659, 1064, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 10190, 31, False})
        __w.Write(RadAjaxManager1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 10221, 280, True})
        Me.WriteUTF8ResourceString(__w, 7723, 280, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 10501, 31, False})
        __w.Write(RadAjaxManager1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 10532, 417, True})
        Me.WriteUTF8ResourceString(__w, 8003, 417, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 10949, 28, False})
        __w.Write(RadComboBox1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 10977, 5788, True})
        ' False marks this slice as possibly containing non-ASCII characters, unlike the slices
        ' passed True.
        Me.WriteUTF8ResourceString(__w, 8420, 5795, False)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 16765, 59, False})
        ' Each of the three session keys must exist, because Session returns Nothing for an absent
        ' key and ToString on Nothing throws. An empty string leaves that setting's script out.
        If Session("AutoHidePasswords").ToString() <> "" Then
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 16824, 42, True})
            __w.Write(vbCrLf & "                timeOutValue = parseInt(")
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 16866, 34, False})
            ' The session value is written unquoted, and the result is in milliseconds: a stored
            ' "30" yields timeOutValue = parseInt(30) * 1000, which is 30000.
            __w.Write(Session("AutoHidePasswords"))
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 16900, 27, True})
            __w.Write(") * 1000;" & vbCrLf & "                ")
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            ' This trace scope is left open on purpose. It is closed by the next End call that
            ' runs: the first one of the complexity branch, of the length branch, or the one after
            ' both, depending on which settings are set. Every Begin thus meets exactly one End,
            ' whichever branches run.
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 16927, 111, False})
        End If
        ' Checked independently of the first setting, so any combination of the three settings can
        ' appear in the script.
        If Session("AutoHidePasswordsComplexity").ToString() <> "" Then
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 17038, 343, True})
            Me.WriteUTF8ResourceString(__w, 14215, 343, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 17381, 43, False})
            ' Spliced between the slices 14215+343 and 14558+971; note that 14215+343 ends exactly
            ' where the second slice starts.
            __w.Write(Session("AutoHidePasswordsComplexity"))
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 17424, 971, True})
            Me.WriteUTF8ResourceString(__w, 14558, 971, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 18395, 105, False})
        End If
        ' The length setting follows the same pattern with chunks 15529+337 and 15866+680. When a
        ' setting is empty, its chunks are left out of the script.
        If Session("AutoHidePasswordsLength").ToString() <> "" Then
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 18500, 337, True})
            Me.WriteUTF8ResourceString(__w, 15529, 337, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 18837, 39, False})
            ' Written unquoted between the two length slices, as the other two settings are.
            __w.Write(Session("AutoHidePasswordsLength"))
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 18876, 680, True})
            Me.WriteUTF8ResourceString(__w, 15866, 680, True)
            Me.__PageInspector_EndRenderTracing(New Object() {__w})
            Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 19556, 12, False})
        End If
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/passwords/shared/folder.aspx", 19568, 4583, True})
        ' This final slice starts at 16546, right where the last length slice ends (15866+680). It
        ' is read from the same offset whether or not the session-dependent parts were written,
        ' because the offsets are fixed.
        Me.WriteUTF8ResourceString(__w, 16546, 4584, False)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        ' Created with the tag name "head". As the page header, it is what Page.Header and
        ' Page.Title refer to.
        Dim head As HtmlHead = New HtmlHead("head")
        Me.Head1 = head
        head.ID = "Head1"
        ' Children are added in render order: two stylesheets, the scripts, the title, litHead,
        ' the skin block, the styles and the script block.
        Dim styleLink As HtmlLink = Me.__BuildControl__control3()
        Dim menuLink As HtmlLink
        Dim scripts As LiteralControl
        Dim title As HtmlTitle
        Dim headLiteral As Literal
        Dim skinCodeBlock As Telerik.Web.UI.RadCodeBlock
        Dim styles As LiteralControl
        Dim scriptCodeBlock As Telerik.Web.UI.RadCodeBlock
        ' AddParsedSubObject through IParserAccessor appends each built child to the head's
        ' Controls collection, just as if it had been parsed from markup.
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(styleLink)
        menuLink = Me.__BuildControl__control4()
        parser.AddParsedSubObject(menuLink)
        scripts = Me.__BuildControl__control5()
        parser.AddParsedSubObject(scripts)
        title = Me.__BuildControl__control6()
        parser.AddParsedSubObject(title)
        headLiteral = Me.__BuildControllitHead()
        parser.AddParsedSubObject(headLiteral)
        skinCodeBlock = Me.__BuildControl__control7()
        parser.AddParsedSubObject(skinCodeBlock)
        styles = Me.__BuildControl__control8()
        parser.AddParsedSubObject(styles)
        scriptCodeBlock = Me.__BuildControlRadCodeBlock1()
        parser.AddParsedSubObject(scriptCodeBlock)
        ' Trace data for the head is reported only after all of its children have been added.
        Me.__PageInspector_SetTraceData(New Object() {head, Nothing, 294, 23889, False})
        Return head
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As LiteralControl
        ' Opens the body; the body controls built after the head follow this literal.
        Dim literal As LiteralControl = New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 24183, 14, True})
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As LiteralControl
        ' Whitespace-only literals keep the markup's line breaks and indentation between server
        ' controls.
        Dim literal As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 24229, 6, True})
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
        Dim scriptManager As Telerik.Web.UI.RadScriptManager = New Telerik.Web.UI.RadScriptManager()
        Me.RadScriptManager1 = scriptManager
        scriptManager.ID = "RadScriptManager1"
        ' AsyncPostBackTimeout is in seconds, so a partial postback may run for up to an hour
        ' before the client treats it as timed out.
        scriptManager.AsyncPostBackTimeout = 3600
        Me.__PageInspector_SetTraceData(New Object() {scriptManager, Nothing, 24235, 119, False})
        Return scriptManager
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As LiteralControl
        ' Another whitespace literal, placed between the script manager and the filter.
        Dim literal As LiteralControl = New LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 24354, 10, True})
        Return literal
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadFilter1() As Telerik.Web.UI.RadFilter
        Dim filter As Telerik.Web.UI.RadFilter = New Telerik.Web.UI.RadFilter()
        Me.RadFilter1 = filter
        ' Applied before the properties below, so the theme's skin supplies defaults that the
        ' explicit assignments then override.
        filter.ApplyStyleSheetSkin(Me)
        filter.ID = "RadFilter1"
        ' Binds the filter to the control whose ID is SearchPasswordsGrid, which the filter must
        ' be able to find by that ID.
        filter.FilterContainerID = "SearchPasswordsGrid"
        ' An invisible control stays in the control tree but renders no markup.
        filter.Visible = False
        Me.__PageInspector_SetTraceData(New Object() {filter, Nothing, 24364, 108, False})
        Return filter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As LiteralControl
        ' Whitespace literal that follows the filter in the body.
        Dim literal As LiteralControl = New LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 24472, 10, True})
        Return literal
    End Function
End Class
End Namespace
