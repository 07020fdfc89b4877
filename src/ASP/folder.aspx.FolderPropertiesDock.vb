Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

    '''<summary>
    '''__BuildControlButtonSpacer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlButtonSpacer() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        ' Builds the inline div that sits between the View Permissions link and the Edit
        ' Properties link. It stores the div in the ButtonSpacer field so page code can reach it.
        ' Its only child is the literal from __BuildControl__control301.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.ButtonSpacer = __ctrl
        __ctrl.ID = "ButtonSpacer"
        ' Going through IAttributeAccessor writes the style as a raw attribute string. Because
        ' display is inline, the spacer and the links added after it stay on one line instead of
        ' breaking into a block.
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: inline;")
        
        Dim __ctrl1 As Global.System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control301
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        ' AddParsedSubObject appends the child the same way parsed markup would. For this div,
        ' that means it goes to the end of its Controls collection.
        __parser.AddParsedSubObject(__ctrl1)
        
        ' Every builder in this file that creates a LiteralControl passes true as the last element
        ' here, and every one that creates another control type passes false. Keep that pattern
        ' when adding builders.
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 86392, 82, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control302() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' This literal is whitespace only: a CRLF followed by indentation. It keeps the rendered
        ' HTML laid out between the spacer div and the Edit Properties link, and has no visual
        ' effect.
        __ctrl = New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 86474, 54, true})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control303() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' This literal becomes the visible caption of EditPropertiesButton. LinkButton takes a
        ' single parsed literal child as its link text rather than keeping it as a child control.
        __ctrl = New Global.System.Web.UI.LiteralControl("Edit Properties")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 86628, 15, true})
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlEditPropertiesButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlEditPropertiesButton() As Global.System.Web.UI.WebControls.LinkButton
        Dim __ctrl As Global.System.Web.UI.WebControls.LinkButton
        __ctrl = New Global.System.Web.UI.WebControls.LinkButton
        ' ApplyStyleSheetSkin runs before ID, CssClass and CausesValidation are set. As a result,
        ' any stylesheet-theme skin for LinkButton is applied first, and these explicit values
        ' override it. Moving this call after the assignments would let the skin win.
        Me.EditPropertiesButton = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "EditPropertiesButton"
        __ctrl.CssClass = "stLink"
        ' With CausesValidation false, the postback from this link skips page validators. Invalid
        ' input elsewhere on the page therefore cannot block it.
        __ctrl.CausesValidation = false
        
        Dim __ctrl1 As Global.System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control303
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 86528, 132, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control304() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' This is a visible separator: a non-breaking space, a pipe, and another non-breaking
        ' space. The entities stop the browser from collapsing the spaces around the pipe between
        ' Edit Properties and Clone Folder.
        __ctrl = New Global.System.Web.UI.LiteralControl("&nbsp;|&nbsp;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 86660, 67, true})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control305() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' This is the caption for CloneButton. It is absorbed into the button's text the same way
        ' as the Edit Properties caption.
        __ctrl = New Global.System.Web.UI.LiteralControl("Clone Folder")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 86818, 12, true})
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlCloneButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlCloneButton() As Global.System.Web.UI.WebControls.LinkButton
        Dim __ctrl As Global.System.Web.UI.WebControls.LinkButton
        __ctrl = New Global.System.Web.UI.WebControls.LinkButton
        ' The field is assigned before the remaining properties, so the page field and the control
        ' tree share one instance. Clone Folder is set up exactly like Edit Properties: a stLink
        ' link that posts back without validation.
        Me.CloneButton = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "CloneButton"
        __ctrl.CssClass = "stLink"
        __ctrl.CausesValidation = false
        
        Dim __ctrl1 As Global.System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control305
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 86727, 120, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control306() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' The same pipe separator as __BuildControl__control304, this time between Clone Folder
        ' and View Guide. The two are separate instances because one control object can have only
        ' one parent.
        __ctrl = New Global.System.Web.UI.LiteralControl("&nbsp;|&nbsp;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 86847, 67, true})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control307() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl("View Guide")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 87058, 10, true})
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlViewGuideButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlViewGuideButton() As Global.System.Web.UI.WebControls.LinkButton
        Dim __ctrl As Global.System.Web.UI.WebControls.LinkButton
        __ctrl = New Global.System.Web.UI.WebControls.LinkButton
        Me.ViewGuideButton = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ViewGuideButton"
        __ctrl.CssClass = "stLink"
        __ctrl.CausesValidation = false
        ' The script calls OpenGuideWindow and then returns false. That cancels the link's default
        ' navigation, so no postback happens and the server-side Click event of this button never
        ' fires. Removing the return false would make the link post back after opening the window.
        __ctrl.OnClientClick = "OpenGuideWindow(); return false;"
        
        Dim __ctrl1 As Global.System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control307
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 86914, 171, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control308() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' This literal emits a closing div tag as plain text. No server control owns that tag, so
        ' the HTML nesting depends on raw text in neighbouring literals and on the exact order
        ' children are added to FolderProperties_Div.
        __ctrl = New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 87085, 102, true})
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlFolderProperties_Div control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlFolderProperties_Div() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        ' Builds the folder properties panel. Literal markup alternates with labels, image buttons
        ' and links, in a fixed order that is also the render order. Nearly every child builder it
        ' calls assigns a page field, so those fields are populated only when this method runs.
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.FolderProperties_Div = __ctrl
        ' This div is a direct child of the dock's content template, so it is created inside the
        ' template instantiation rather than by the page's own tree building. Setting
        ' TemplateControl ties it back to this page.
        __ctrl.TemplateControl = Me
        __ctrl.ID = "FolderProperties_Div"
        ' break-all lets long unbroken text in the labels wrap inside the dock's width instead of
        ' widening the panel.
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "word-break: break-all;")
        
        Dim __ctrl1 As Global.System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control284
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        ' From here on, every child goes through the same IParserAccessor. Each call appends, so
        ' the sequence below is exactly the sequence written to the response.
        __parser.AddParsedSubObject(__ctrl1)
        
        Dim __ctrl2 As Global.System.Web.UI.WebControls.Label
        __ctrl2 = Me.__BuildControlLabel12
        ' The panel is a series of label-and-value rows. Label12 is followed by SitesImage and
        ' SiteLocation, then Label2 and FolderID, Label1 and Folder, Label3 and Description, and
        ' Label4 and Permalink. Literal markup separates each pair.
        __parser.AddParsedSubObject(__ctrl2)
        
        Dim __ctrl3 As Global.System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control285
        __parser.AddParsedSubObject(__ctrl3)
        
        Dim __ctrl4 As Global.System.Web.UI.WebControls.ImageButton
        __ctrl4 = Me.__BuildControlSitesImage
        ' SitesImage is an ImageButton, so unlike the plain labels it can post back. It sits
        ' between Label12 and the SiteLocation value.
        __parser.AddParsedSubObject(__ctrl4)
        
        Dim __ctrl5 As Global.System.Web.UI.LiteralControl
        __ctrl5 = Me.__BuildControl__control286
        __parser.AddParsedSubObject(__ctrl5)
        
        Dim __ctrl6 As Global.System.Web.UI.WebControls.Label
        __ctrl6 = Me.__BuildControlSiteLocation
        __parser.AddParsedSubObject(__ctrl6)
        
        Dim __ctrl7 As Global.System.Web.UI.LiteralControl
        __ctrl7 = Me.__BuildControl__control287
        __parser.AddParsedSubObject(__ctrl7)
        
        Dim __ctrl8 As Global.System.Web.UI.WebControls.Label
        __ctrl8 = Me.__BuildControlLabel2
        __parser.AddParsedSubObject(__ctrl8)
        
        Dim __ctrl9 As Global.System.Web.UI.LiteralControl
        __ctrl9 = Me.__BuildControl__control288
        __parser.AddParsedSubObject(__ctrl9)
        
        Dim __ctrl10 As Global.System.Web.UI.WebControls.Label
        __ctrl10 = Me.__BuildControlFolderID
        __parser.AddParsedSubObject(__ctrl10)
        
        Dim __ctrl11 As Global.System.Web.UI.LiteralControl
        __ctrl11 = Me.__BuildControl__control289
        __parser.AddParsedSubObject(__ctrl11)
        
        Dim __ctrl12 As Global.System.Web.UI.WebControls.Label
        __ctrl12 = Me.__BuildControlLabel1
        __parser.AddParsedSubObject(__ctrl12)
        
        Dim __ctrl13 As Global.System.Web.UI.LiteralControl
        __ctrl13 = Me.__BuildControl__control290
        __parser.AddParsedSubObject(__ctrl13)
        
        Dim __ctrl14 As Global.System.Web.UI.WebControls.Label
        __ctrl14 = Me.__BuildControlFolder
        __parser.AddParsedSubObject(__ctrl14)
        
        Dim __ctrl15 As Global.System.Web.UI.LiteralControl
        __ctrl15 = Me.__BuildControl__control291
        __parser.AddParsedSubObject(__ctrl15)
        
        Dim __ctrl16 As Global.System.Web.UI.WebControls.Label
        __ctrl16 = Me.__BuildControlLabel3
        __parser.AddParsedSubObject(__ctrl16)
        
        Dim __ctrl17 As Global.System.Web.UI.LiteralControl
        __ctrl17 = Me.__BuildControl__control292
        __parser.AddParsedSubObject(__ctrl17)
        
        Dim __ctrl18 As Global.System.Web.UI.WebControls.Label
        __ctrl18 = Me.__BuildControlDescription
        __parser.AddParsedSubObject(__ctrl18)
        
        Dim __ctrl19 As Global.System.Web.UI.LiteralControl
        __ctrl19 = Me.__BuildControl__control293
        __parser.AddParsedSubObject(__ctrl19)
        
        Dim __ctrl20 As Global.System.Web.UI.WebControls.Label
        __ctrl20 = Me.__BuildControlLabel4
        __parser.AddParsedSubObject(__ctrl20)
        
        Dim __ctrl21 As Global.System.Web.UI.LiteralControl
        __ctrl21 = Me.__BuildControl__control294
        __parser.AddParsedSubObject(__ctrl21)
        
        Dim __ctrl22 As Global.System.Web.UI.WebControls.Label
        __ctrl22 = Me.__BuildControlPermalink
        __parser.AddParsedSubObject(__ctrl22)
        
        Dim __ctrl23 As Global.System.Web.UI.LiteralControl
        __ctrl23 = Me.__BuildControl__control295
        __parser.AddParsedSubObject(__ctrl23)
        
        Dim __ctrl24 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl24 = Me.__BuildControld_clip_button
        ' d_clip_button is an HtmlGenericControl placed directly after the Permalink label, before
        ' the permission-model row.
        __parser.AddParsedSubObject(__ctrl24)
        
        Dim __ctrl25 As Global.System.Web.UI.LiteralControl
        __ctrl25 = Me.__BuildControl__control296
        __parser.AddParsedSubObject(__ctrl25)
        
        Dim __ctrl26 As Global.System.Web.UI.WebControls.Label
        __ctrl26 = Me.__BuildControlLabel5
        __parser.AddParsedSubObject(__ctrl26)
        
        Dim __ctrl27 As Global.System.Web.UI.LiteralControl
        __ctrl27 = Me.__BuildControl__control297
        __parser.AddParsedSubObject(__ctrl27)
        
        Dim __ctrl28 As Global.System.Web.UI.WebControls.ImageButton
        __ctrl28 = Me.__BuildControlPermissionModelImage
        ' The permission row mirrors the site row: Label5, then the PermissionModelImage image
        ' button, then the PermissionModel value label.
        __parser.AddParsedSubObject(__ctrl28)
        
        Dim __ctrl29 As Global.System.Web.UI.LiteralControl
        __ctrl29 = Me.__BuildControl__control298
        __parser.AddParsedSubObject(__ctrl29)
        
        Dim __ctrl30 As Global.System.Web.UI.WebControls.Label
        __ctrl30 = Me.__BuildControlPermissionModel
        __parser.AddParsedSubObject(__ctrl30)
        
        Dim __ctrl31 As Global.System.Web.UI.LiteralControl
        __ctrl31 = Me.__BuildControl__control299
        __parser.AddParsedSubObject(__ctrl31)
        
        Dim __ctrl32 As Global.System.Web.UI.WebControls.LinkButton
        __ctrl32 = Me.__BuildControlViewPermissionsButton
        ' ViewPermissionsButton starts the action links at the bottom of the panel. The inline
        ' ButtonSpacer, Edit Properties, Clone Folder and View Guide follow it, with pipe literals
        ' between the last three.
        __parser.AddParsedSubObject(__ctrl32)
        
        Dim __ctrl33 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl33 = Me.__BuildControlButtonSpacer
        ' ButtonSpacer is added as a sibling of the links, not as their container. Its inline
        ' display is what keeps the link row on one line.
        __parser.AddParsedSubObject(__ctrl33)
        
        Dim __ctrl34 As Global.System.Web.UI.LiteralControl
        __ctrl34 = Me.__BuildControl__control302
        __parser.AddParsedSubObject(__ctrl34)
        
        Dim __ctrl35 As Global.System.Web.UI.WebControls.LinkButton
        __ctrl35 = Me.__BuildControlEditPropertiesButton
        __parser.AddParsedSubObject(__ctrl35)
        
        Dim __ctrl36 As Global.System.Web.UI.LiteralControl
        __ctrl36 = Me.__BuildControl__control304
        __parser.AddParsedSubObject(__ctrl36)
        
        Dim __ctrl37 As Global.System.Web.UI.WebControls.LinkButton
        __ctrl37 = Me.__BuildControlCloneButton
        __parser.AddParsedSubObject(__ctrl37)
        
        Dim __ctrl38 As Global.System.Web.UI.LiteralControl
        __ctrl38 = Me.__BuildControl__control306
        __parser.AddParsedSubObject(__ctrl38)
        
        Dim __ctrl39 As Global.System.Web.UI.WebControls.LinkButton
        __ctrl39 = Me.__BuildControlViewGuideButton
        __parser.AddParsedSubObject(__ctrl39)
        
        Dim __ctrl40 As Global.System.Web.UI.LiteralControl
        __ctrl40 = Me.__BuildControl__control308
        ' This last child closes the raw div opened in earlier literal text. Nothing should be
        ' appended after it if the markup is to stay balanced.
        __parser.AddParsedSubObject(__ctrl40)
        
        ' This call runs after all forty children are attached, so the panel passed here already
        ' holds its full subtree.
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 80354, 6839, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control309() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        ")
        ' This is another direct child of the dock's content template, so it gets the same
        ' TemplateControl as FolderProperties_Div.
        __ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 87193, 42, true})
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Template method for the dock's ContentTemplate. The CompiledTemplateBuilder calls it with
    ''' the container control when the dock instantiates its content. Each call builds new controls
    ''' and reassigns the page fields set by the builders below it. Before the template is
    ''' instantiated, those fields are Nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control282(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __ctrl1 As Global.System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control283
        
        Dim __parser As Global.System.Web.UI.IParserAccessor
        ' The container arrives typed as Control. Casting it to IParserAccessor makes the children
        ' go through the same parsed-markup path as the other builders.
        __parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl2 = Me.__BuildControlFolderProperties_Div
        ' FolderProperties_Div sits between two whitespace literals. Building it here pulls in the
        ' whole properties panel.
        __parser.AddParsedSubObject(__ctrl2)
        
        Dim __ctrl3 As Global.System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control309
        __parser.AddParsedSubObject(__ctrl3)
    End Sub
    
    '''<summary>
    '''__BuildControlFolderPropertiessDock control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlFolderPropertiessDock() As Global.Telerik.Web.UI.RadDock
        ' Builds the docked panel that holds the folder properties. Its content is not built here
        ' but deferred to the ContentTemplate. That is why the panel's controls appear only after
        ' the dock instantiates that template.
        Dim __ctrl As Global.Telerik.Web.UI.RadDock
        __ctrl = New Global.Telerik.Web.UI.RadDock
        Me.FolderPropertiessDock = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        ' AddressOf binds the template to __BuildControl__control282 on this page instance. The
        ' builder is stored now and run later, so the panel's fields are filled at template
        ' instantiation, not when this method returns.
        __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control282))
        __ctrl.ID = "FolderPropertiessDock"
        __ctrl.Title = "Search Hosts"
        ' 100 percent width makes the dock fill its zone horizontally.
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.DockMode = Global.Telerik.Web.UI.DockMode.Docked
        ' With no drag handle and no default commands, the title bar gets no close, collapse or
        ' pin buttons. The user also cannot pick the dock up, so it stays fixed in its zone
        ' despite the AllowedZones list.
        __ctrl.DockHandle = Global.Telerik.Web.UI.DockHandle.None
        __ctrl.DefaultCommands = Global.Telerik.Web.UI.Dock.DefaultCommands.None
        ' Drops are restricted to zones whose IDs match these four strings. Renaming a zone
        ' without updating this array would exclude that zone.
        __ctrl.AllowedZones = New String() {"Zone1", "Zone2", "Zone3", "Zone4"}
        __ctrl.CssClass = "rdDisabled"
        ' This style is set as a raw attribute, separately from CssClass. The zero border
        ' therefore applies regardless of the rdDisabled class rules.
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "border: 0px;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 80015, 7294, false})
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Fills the zone's Controls collection directly with ControlCollection.Add rather than
    ''' AddParsedSubObject. FolderPropertiessDock is the only control this method adds to the zone.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control281(ByVal __ctrl As Global.System.Web.UI.ControlCollection)
        Dim dock As Global.Telerik.Web.UI.RadDock
        dock = Me.__BuildControlFolderPropertiessDock
        ' Adding the dock to the zone here also triggers __BuildControlFolderPropertiessDock. That
        ' means FolderPropertiessDock is assigned while the zone is being built.
        __ctrl.Add(dock)
    End Sub
    
    '''<summary>
    '''__BuildControlZone2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlZone2() As Global.Telerik.Web.UI.RadDockZone
        ' Builds the vertical dock zone that contains the folder properties dock, and stores it in
        ' the Zone2 field. Its ID matches one of the entries in the dock's AllowedZones array.
        Dim __ctrl As Global.Telerik.Web.UI.RadDockZone
        __ctrl = New Global.Telerik.Web.UI.RadDockZone
        Me.Zone2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Zone2"
        __ctrl.Orientation = System.Web.UI.WebControls.Orientation.Vertical
        ' EnableAnimation is set through IAttributeAccessor, so it is stored as a raw attribute
        ' string rather than through a typed property.
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("EnableAnimation", "true")
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        ' The !important z-index of 30 places this zone above the action menu, whose inline
        ' z-index is 10.
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: top; z-index: 30 !important;")
        ' The zone's properties and skin are set before its child dock is built, so the dock is
        ' created under an already configured parent.
        Me.__BuildControl__control281(__ctrl.Controls)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 79716, 7649, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control310() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' A whitespace-only literal with two CRLFs and indentation. It only affects the layout of
        ' the HTML source.
        __ctrl = New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 87365, 68, true})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control313() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")
        ' This literal gets TemplateControl set like the other direct template children in this
        ' file, so it belongs to some template's top level.
        __ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 88021, 46, true})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control314() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' This literal opens two nested divs as raw text: the homePageTitle wrapper with a height
        ' of 32 pixels, and the HomePageHeader inner div with a height of 27 pixels plus 5 pixels
        ' of top padding. Both are closed by the text of __BuildControl__control315.
        __ctrl = New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                <div class=""homePageTitle"" style=""height: 32px;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    <div class="""& _ 
                "HomePageHeader"" style=""height: 27px !important; padding-top: 5px;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 88186, 292, true})
        Return __ctrl
    End Function
    
    '''<summary>
    '''__BuildControlImage1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlImage1() As Global.System.Web.UI.WebControls.Image
        ' Builds the small icon shown in the External Links header and stores it in the Image1
        ' field. The ~/ prefix in ImageUrl is resolved against the application root when the
        ' control renders.
        Dim __ctrl As Global.System.Web.UI.WebControls.Image
        __ctrl = New Global.System.Web.UI.WebControls.Image
        Me.Image1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Image1"
        __ctrl.ImageUrl = "~/images/black-internet-16.png"
        __ctrl.ImageAlign = System.Web.UI.WebControls.ImageAlign.Baseline
        ' The three-pixel left padding is written as a raw attribute, so the icon's spacing does
        ' not depend on the skin applied just above.
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding-left: 3px;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 88478, 131, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control315() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' This literal holds the "External Links" heading text followed by two closing div tags.
        ' Those tags balance the two divs opened in __BuildControl__control314, so the two
        ' literals must stay paired and in order.
        __ctrl = New Global.System.Web.UI.LiteralControl("&nbsp;External Links" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 88609, 188, true})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control316() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' Whitespace-only literal with a CRLF and indentation, used purely for HTML source layout.
        __ctrl = New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 88858, 54, true})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control321() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                    ")
        ' This is a direct child of the actions column's item template, so it is tied to this page
        ' for the same reason as the dock's template children.
        __ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 89724, 70, true})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control326() As Global.Telerik.Web.UI.RadMenuItem
        ' Builds the Delete entry of the per-row action menu. Only Text, an icon and styling are
        ' set, with no Value, so the item is identified by its text "Delete".
        Dim __ctrl As Global.Telerik.Web.UI.RadMenuItem
        __ctrl = New Global.Telerik.Web.UI.RadMenuItem
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.FocusedCssClass = "BaseColor"
        __ctrl.Text = "Delete"
        __ctrl.ImageUrl = "~/images/black-delete-16.png"
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 90819, 130, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control327() As Global.Telerik.Web.UI.RadMenuItem
        Dim __ctrl As Global.Telerik.Web.UI.RadMenuItem
        __ctrl = New Global.Telerik.Web.UI.RadMenuItem
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.FocusedCssClass = "BaseColor"
        ' The second child entry, with the text "Edit Properties". It is built the same way as
        ' Delete but with a different icon.
        __ctrl.Text = "Edit Properties"
        __ctrl.ImageUrl = "~/images/black-edit-16.png"
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 91035, 137, false})
        Return __ctrl
    End Function
    
    ''' <summary>
    ''' Fills the root item's group. Delete is added before Edit Properties, and that insertion
    ''' order is the order the dropdown shows.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control325(ByVal __ctrl As Global.Telerik.Web.UI.RadMenuItemCollection)
        Dim menuItem As Global.Telerik.Web.UI.RadMenuItem
        menuItem = Me.__BuildControl__control326
        __ctrl.Add(menuItem)
        
        Dim menuItem1 As Global.Telerik.Web.UI.RadMenuItem
        menuItem1 = Me.__BuildControl__control327
        __ctrl.Add(menuItem1)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control324() As Global.Telerik.Web.UI.RadMenuItem
        Dim __ctrl As Global.Telerik.Web.UI.RadMenuItem
        __ctrl = New Global.Telerik.Web.UI.RadMenuItem
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.GroupSettings.OffsetY = 2
        __ctrl.GroupSettings.OffsetX = 1
        ' PostBack false means clicking the root item only opens its group and never reaches the
        ' server. Only the child items, which keep the default setting, can raise ItemClick.
        __ctrl.PostBack = false
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "height: 18px; margin-top: -2px; cursor: pointer;")
        __ctrl.ImageUrl = "~/images/action3.png"
        __ctrl.HoveredImageUrl = "~/images/action3_hover.png"
        __ctrl.ExpandedImageUrl = "~/images/action3_expanded.png"
        ' The Value "RootMenu" lets click handlers tell the root item apart from the Delete and
        ' Edit Properties children, which set no Value.
        __ctrl.Value = "RootMenu"
        Me.__BuildControl__control325(__ctrl.Items)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 90354, 1092, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control323(ByVal __ctrl As Global.Telerik.Web.UI.RadMenuItemCollection)
        Dim menuItem As Global.Telerik.Web.UI.RadMenuItem
        menuItem = Me.__BuildControl__control324
        __ctrl.Add(menuItem)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control322() As Global.Telerik.Web.UI.RadMenu
        ' Builds the action menu placed in each grid row. The template runs once per row, and each
        ' row is a separate naming container, so every row gets its own RadMenu2 instance without
        ' ID clashes.
        Dim __ctrl As Global.Telerik.Web.UI.RadMenu
        __ctrl = New Global.Telerik.Web.UI.RadMenu
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RadMenu2"
        __ctrl.Skin = "Metro"
        CType(__ctrl,Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding-left: 15px; z-index: 10;")
        ' onGridMenuClicked3 is the client function name the menu calls before an item's click is
        ' processed, ahead of any postback.
        __ctrl.OnClientItemClicking = "onGridMenuClicked3"
        __ctrl.BorderColor = System.Drawing.Color.Transparent
        __ctrl.BackColor = System.Drawing.Color.Transparent
        ' Setting the border, background and text colours to transparent leaves only the item
        ' images visible.
        __ctrl.ForeColor = System.Drawing.Color.Transparent
        __ctrl.ClickToOpen = true
        ' Animation durations of 1 millisecond make the dropdown open and close practically
        ' instantly. ClickToOpen means the group opens on click rather than on hover.
        __ctrl.ExpandAnimation.Duration = 1
        __ctrl.CollapseAnimation.Duration = 1
        Me.__BuildControl__control323(__ctrl.Items)
        ' The handler is attached to each row's menu instance after its items are built.
        ' RadMenu2_ItemClick therefore runs for whichever row's menu posted back.
        AddHandler __ctrl.ItemClick, AddressOf Me.RadMenu2_ItemClick
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 89794, 1822, false})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control328() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' Trailing whitespace literal for the item template, marked as a direct template child
        ' like __BuildControl__control321.
        __ctrl = New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                ")
        __ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 91616, 66, true})
        Return __ctrl
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control320(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __ctrl1 As Global.System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control321
        
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        
        Dim __ctrl2 As Global.Telerik.Web.UI.RadMenu
        __ctrl2 = Me.__BuildControl__control322
        __parser.AddParsedSubObject(__ctrl2)
        
        Dim __ctrl3 As Global.System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control328
        __parser.AddParsedSubObject(__ctrl3)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control319() As Global.Telerik.Web.UI.GridTemplateColumn
        Dim __ctrl As Global.Telerik.Web.UI.GridTemplateColumn
        __ctrl = New Global.Telerik.Web.UI.GridTemplateColumn
        ' CompiledBindableTemplateBuilder gets Nothing as its value-extraction delegate, so the
        ' template supports data binding but returns no values for two-way binding.
        __ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control320), Nothing)
        ' The UniqueName "ActionsColumn" is the key used to find this column in the grid's column
        ' collection, since the column has no ID.
        __ctrl.UniqueName = "ActionsColumn"
        __ctrl.HeaderText = "Actions"
        __ctrl.AllowFiltering = false
        __ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        __ctrl.ItemStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.HeaderStyle.Width = New Global.System.Web.UI.WebControls.Unit(60.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' The header and item widths are both fixed at 60 pixels, so the column stays aligned with
        ' its header. Filtering is off because the column shows only the action menu.
        __ctrl.ItemStyle.Width = New Global.System.Web.UI.WebControls.Unit(60.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function
End Class
End Namespace
