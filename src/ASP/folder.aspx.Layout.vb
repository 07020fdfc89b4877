' Builds a nested tree of server controls for the shared-folder page, plus a set of hidden fields
' and action links. Control runs from the top down: __BuildControlouterPageContainer asks
' __BuildControlMainPanel for its Ajax panel, which asks __BuildControlRadDockLayout1 for the
' layout, which asks __BuildControlRadDockColumn2 for a cell, and so on down through Zone4 and
' ExternalLinksDock to the content that fills ExternalLinks_Div and GridActions2. Each builder
' creates one control, stores it in the matching page field, sets its ID and attributes, and
' appends its children in render order. The LiteralControl builders return fixed whitespace and
' closing-tag text that sits between those children, so moving or dropping one unbalances the
' emitted HTML.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.Web.UI

Namespace ASP
Partial Public Class passwords_shared_folder_aspx
    Inherits Global.passwords_shared_folder

#Region "Controls"

    ''' <summary>
    ''' Builds the inline div GridActions2, which wraps the GridActionsComboBox2 combo box between
    ''' two literal fragments. The DebuggerNonUserCode attribute on this and every builder below
    ''' makes the debugger step over them by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlGridActions2() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ' Assigning the field as soon as the control exists makes the div reachable by name from
        ' the page class once the tree is built. Every builder in this region assigns its field
        ' the same way.
        Me.GridActions2 = __ctrl
        __ctrl.ID = "GridActions2"
        ' SetAttribute writes the raw style string onto the tag. Inline display keeps the combo
        ' box on the same line as the content rendered before this div.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display:inline;")
        Dim __ctrl1 As System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control349
        ' The parser accessor is taken once and reused for every child. AddParsedSubObject appends
        ' children in call order, so the literal, the combo box and the closing literal render in
        ' exactly this sequence.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Telerik.Web.UI.RadComboBox
        __ctrl2 = Me.__BuildControlGridActionsComboBox2
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control359
        __parser.AddParsedSubObject(__ctrl3)
        ' Each builder reports its finished control to __PageInspector_SetTraceData before
        ' returning it. The final flag is True for the literal fragments and False for the other
        ' controls in this region.
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 96190, 1901, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Returns the closing div tag text plus indentation. __BuildControlExternalLinks_Div appends
    ''' this as its last child, right after GridActions2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control360() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "                                                </div>" & vbCrLf & "                                            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98091, 102, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds ExternalLinks_Div, the single container inside the dock's content. In render order it
    ''' holds Image1, the ExternalLinksPanel Ajax panel, AddLinkButton and GridActions2, with
    ''' literal fragments between each of them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlExternalLinks_Div() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.ExternalLinks_Div = __ctrl
        ' Only the top-level controls added by the dock template set TemplateControl to the page:
        ' this div and the closing literal from __BuildControl__control361. Those controls are
        ' created when the template is instantiated rather than directly under the page, so this
        ' line makes them report the page as their containing template.
        __ctrl.TemplateControl = Me
        __ctrl.ID = "ExternalLinks_Div"
        ' break-all lets long unbroken text wrap inside the dock instead of widening it. The
        ' !important margin and padding override any other CSS rules that target this div.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "word-break: break-all; margin: 0 !important; padding: 0 !important;")
        Dim __ctrl1 As System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control314
        ' From here on the children are appended in render order: literal, image, literal, Ajax
        ' panel, literal, add-link button, literal, GridActions2, closing literal.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As System.Web.UI.WebControls.Image
        __ctrl2 = Me.__BuildControlImage1
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control315
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As Telerik.Web.UI.RadAjaxPanel
        __ctrl4 = Me.__BuildControlExternalLinksPanel
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As System.Web.UI.LiteralControl
        __ctrl5 = Me.__BuildControl__control346
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As System.Web.UI.WebControls.LinkButton
        __ctrl6 = Me.__BuildControlAddLinkButton
        __parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As System.Web.UI.LiteralControl
        __ctrl7 = Me.__BuildControl__control348
        __parser.AddParsedSubObject(__ctrl7)
        Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl8 = Me.__BuildControlGridActions2
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As System.Web.UI.LiteralControl
        __ctrl9 = Me.__BuildControl__control360
        __parser.AddParsedSubObject(__ctrl9)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 88067, 10132, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Supplies the closing div text that ends the dock template's content. Like ExternalLinks_Div,
    ''' it is added directly by the template callback, which is why it also sets TemplateControl.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control361() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                        ")
        __ctrl.TemplateControl = Me
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98199, 94, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Template callback for ExternalLinksDock. CompiledTemplateBuilder calls it with the container
    ''' control when the dock instantiates its ContentTemplate. For that reason the dock content is
    ''' built at that point, not when __BuildControlExternalLinksDock runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control312(ByVal __ctrl As System.Web.UI.Control)
        Dim __ctrl1 As System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control313
        ' The container is used through IParserAccessor, which System.Web.UI.Control implements.
        ' The opening literal, ExternalLinks_Div and the closing literal are appended to it in
        ' that order.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl2 = Me.__BuildControlExternalLinks_Div
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control361
        __parser.AddParsedSubObject(__ctrl3)
    End Sub

    ''' <summary>
    ''' Builds ExternalLinksDock, a full-width dock titled "Recent Hosts". Its body is supplied as a
    ''' template rather than built here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlExternalLinksDock() As Telerik.Web.UI.RadDock
        Dim __ctrl As Telerik.Web.UI.RadDock
        __ctrl = New Telerik.Web.UI.RadDock
        Me.ExternalLinksDock = __ctrl
        ' ApplyStyleSheetSkin applies the page's stylesheet theme first. Because it runs before
        ' the property assignments below, those explicit values take precedence over the theme.
        __ctrl.ApplyStyleSheetSkin(Me)
        ' Wraps __BuildControl__control312 in a CompiledTemplateBuilder. The dock's content
        ' controls therefore exist only after the dock instantiates this template.
        __ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control312)
        __ctrl.ID = "ExternalLinksDock"
        __ctrl.Title = "Recent Hosts"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        ' The Docked mode, together with DockHandle.None and DefaultCommands.None on the next two
        ' lines, leaves the dock with no drag handle and no title-bar command buttons.
        __ctrl.DockMode = Telerik.Web.UI.DockMode.Docked
        __ctrl.DockHandle = Telerik.Web.UI.DockHandle.None
        __ctrl.DefaultCommands = Telerik.Web.UI.Dock.DefaultCommands.None
        ' AllowedZones names the four zones this dock may occupy. It starts in Zone4, because
        ' __BuildControlZone4 is the builder that adds it.
        __ctrl.AllowedZones = New String() {"Zone1", "Zone2", "Zone3", "Zone4"}
        __ctrl.CssClass = "rdDisabled"
        ' The inline zero border is written as a raw style attribute, on top of the rdDisabled
        ' CssClass set just above.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "border: 0px;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 87732, 10635, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Adds ExternalLinksDock to the collection it is given, which makes the dock the only child
    ''' that this method contributes. __BuildControlZone4 passes its own Controls collection here.
    ''' This method uses ControlCollection.Add rather than AddParsedSubObject.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control311(ByVal __ctrl As System.Web.UI.ControlCollection)
        Dim __ctrl1 As Telerik.Web.UI.RadDock
        __ctrl1 = Me.__BuildControlExternalLinksDock
        __ctrl.Add(__ctrl1)
    End Sub

    ''' <summary>
    ''' Builds Zone4, a vertical dock zone with no border, and fills it with ExternalLinksDock.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlZone4() As Telerik.Web.UI.RadDockZone
        Dim __ctrl As Telerik.Web.UI.RadDockZone
        __ctrl = New Telerik.Web.UI.RadDockZone
        Me.Zone4 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Zone4"
        __ctrl.Orientation = System.Web.UI.WebControls.Orientation.Vertical
        ' EnableAnimation is passed as a string pair through the attribute accessor, not set
        ' through a typed property.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("EnableAnimation", "true")
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        ' The !important z-index of 30 places the zone above neighbouring positioned content that
        ' has a lower stacking order.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: top; z-index: 30 !important;")
        ' Fills the zone by passing its Controls collection to __BuildControl__control311, so the
        ' dock is added after all of the zone's own properties are set.
        Me.__BuildControl__control311(__ctrl.Controls)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 87433, 10990, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Trailing whitespace that closes out the content of RadDockColumn2, after Zone4.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control362() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "                            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98423, 30, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the RadDockColumn2 table cell. It puts Zone2 before Zone4, with a literal between
    ''' them, so any dock in Zone2 renders above the Recent Hosts dock in this column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadDockColumn2() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        Me.RadDockColumn2 = __ctrl
        __ctrl.ID = "RadDockColumn2"
        ' Top vertical alignment keeps the zones pinned to the top of the cell when the other
        ' column is taller.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "vertical-align: top;")
        Dim __ctrl1 As System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control280
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Telerik.Web.UI.RadDockZone
        __ctrl2 = Me.__BuildControlZone2
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control310
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As Telerik.Web.UI.RadDockZone
        __ctrl4 = Me.__BuildControlZone4
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As System.Web.UI.LiteralControl
        __ctrl5 = Me.__BuildControl__control362
        __parser.AddParsedSubObject(__ctrl5)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 79614, 18844, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Closing text for the table row and the table that wrap the column cells. RadDockLayout1
    ''' appends this literal last.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control363() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98458, 79, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds RadDockLayout1 with the Metro skin and native rendering. Its children, in order, are
    ''' a literal, the RadDockColumn1 cell, a literal, the RadDockColumn2 cell and the closing table
    ''' literal. The zones inside those cells therefore sit under this layout.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadDockLayout1() As Telerik.Web.UI.RadDockLayout
        Dim __ctrl As Telerik.Web.UI.RadDockLayout
        __ctrl = New Telerik.Web.UI.RadDockLayout
        Me.RadDockLayout1 = __ctrl
        __ctrl.ID = "RadDockLayout1"
        __ctrl.Skin = "Metro"
        __ctrl.RenderingMode = Telerik.Web.UI.RenderMode.Native
        Dim __ctrl1 As System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control69
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl2 = Me.__BuildControlRadDockColumn1
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control279
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl4 = Me.__BuildControlRadDockColumn2
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As System.Web.UI.LiteralControl
        __ctrl5 = Me.__BuildControl__control363
        __parser.AddParsedSubObject(__ctrl5)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 30536, 68025, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Line break and closing div tags. MainPanel appends this literal after RadDockLayout1, so it
    ''' ends the markup that surrounds the layout inside the panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control364() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "   " & vbCrLf & "            <br />" & vbCrLf & "        </div>       " & vbCrLf & "            </div>" & vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98561, 78, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds MainPanel, a full-size Ajax panel. In order it holds TitleLabel, ScreenOptionsButton
    ''' and RadDockLayout1, each separated by a literal fragment.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
        Dim __ctrl As Telerik.Web.UI.RadAjaxPanel
        __ctrl = New Telerik.Web.UI.RadAjaxPanel
        Me.MainPanel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "MainPanel"
        ' Percentage width and height are relative to the parent. Here the parent is
        ' outerPageContainer, which is itself styled to 100% in both directions.
        __ctrl.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.Height = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        ' The mainPanel CSS class is applied after the stylesheet theme, so it overrides any
        ' CssClass the theme supplies.
        __ctrl.CssClass = "mainPanel"
        Dim __ctrl1 As System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control65
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As System.Web.UI.WebControls.Label
        __ctrl2 = Me.__BuildControlTitleLabel
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control66
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As System.Web.UI.WebControls.LinkButton
        __ctrl4 = Me.__BuildControlScreenOptionsButton
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As System.Web.UI.LiteralControl
        __ctrl5 = Me.__BuildControl__control68
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As Telerik.Web.UI.RadDockLayout
        __ctrl6 = Me.__BuildControlRadDockLayout1
        __parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As System.Web.UI.LiteralControl
        __ctrl7 = Me.__BuildControl__control364
        __parser.AddParsedSubObject(__ctrl7)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 29320, 69342, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Whitespace appended after MainPanel as the last child of outerPageContainer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control365() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "                " & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98662, 24, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds outerPageContainer, the outermost div of this tree. Calling it builds every control
    ''' from MainPanel down to ExternalLinksDock in one pass. The dock's content waits until the
    ''' dock template is instantiated.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlouterPageContainer() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.outerPageContainer = __ctrl
        __ctrl.ID = "outerPageContainer"
        ' The class and style are written as raw attributes. The full width and height give the
        ' MainPanel percentages below a full-size box to measure against.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "outerPageContainer")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%; height: 100%;")
        Dim __ctrl1 As System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control64
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Telerik.Web.UI.RadAjaxPanel
        __ctrl2 = Me.__BuildControlMainPanel
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As System.Web.UI.LiteralControl
        __ctrl3 = Me.__BuildControl__control365
        __parser.AddParsedSubObject(__ctrl3)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 29204, 69488, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control366() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98692, 10, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds DownloadDocumentButton, an anchor whose server click runs
    ''' DownloadDocumentButton_ServerClick.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDownloadDocumentButton() As System.Web.UI.HtmlControls.HtmlAnchor
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlAnchor
        __ctrl = New System.Web.UI.HtmlControls.HtmlAnchor
        Me.DownloadDocumentButton = __ctrl
        __ctrl.ID = "DownloadDocumentButton"
        ' With a ServerClick handler attached, HtmlAnchor renders a postback reference in place of
        ' this href. The "#" value would only reach the browser if the handler were not attached.
        __ctrl.HRef = "#"
        ' This line is what makes a click post back and run DownloadDocumentButton_ServerClick on
        ' the server.
        AddHandler __ctrl.ServerClick, AddressOf Me.DownloadDocumentButton_ServerClick
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98702, 92, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control367() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98794, 10, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds TheValue, a text box hidden with CSS. Hiding it with display: none does not remove
    ''' the input from the form, so its value still posts back and can be read on the server.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTheValue() As System.Web.UI.WebControls.TextBox
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = New System.Web.UI.WebControls.TextBox
        Me.TheValue = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TheValue"
        ' The inline style is written after ApplyStyleSheetSkin, so a theme cannot make this field
        ' visible through a typed property.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98804, 79, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control368() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98883, 10, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds ObjectID, following the same hidden text box pattern as TheValue, so its text also
    ''' posts back with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlObjectID() As System.Web.UI.WebControls.TextBox
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = New System.Web.UI.WebControls.TextBox
        Me.ObjectID = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ObjectID"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98893, 79, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control369() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98972, 10, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds ObjectValue, another hidden text box that round-trips its text through the form post.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlObjectValue() As System.Web.UI.WebControls.TextBox
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = New System.Web.UI.WebControls.TextBox
        Me.ObjectValue = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ObjectValue"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 98982, 82, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control370() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99064, 10, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds PasswordID, a hidden text box whose value is still submitted with the form because it
    ''' is only hidden by CSS.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPasswordID() As System.Web.UI.WebControls.TextBox
        Dim __ctrl As System.Web.UI.WebControls.TextBox
        __ctrl = New System.Web.UI.WebControls.TextBox
        Me.PasswordID = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "PasswordID"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99074, 81, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control371() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99155, 10, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds GetValueButton, a LinkButton hidden with CSS. Because CausesValidation is False, a
    ''' postback it triggers does not run the page validators.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlGetValueButton() As System.Web.UI.WebControls.LinkButton
        Dim __ctrl As System.Web.UI.WebControls.LinkButton
        __ctrl = New System.Web.UI.WebControls.LinkButton
        Me.GetValueButton = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "GetValueButton"
        __ctrl.CausesValidation = False
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99165, 116, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Literal with a leading space and a line break, placed after GetValueButton in the markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control372() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(" " & vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99281, 11, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds OneTimeAccessButton, another hidden LinkButton that posts back without running
    ''' validation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlOneTimeAccessButton() As System.Web.UI.WebControls.LinkButton
        Dim __ctrl As System.Web.UI.WebControls.LinkButton
        __ctrl = New System.Web.UI.WebControls.LinkButton
        Me.OneTimeAccessButton = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "OneTimeAccessButton"
        __ctrl.CausesValidation = False
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99292, 121, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control373() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl("  " & vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99413, 12, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds hiddenPasswordField as an HtmlInputHidden. Its value travels in the form post and can
    ''' be read on the server through the Value property.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhiddenPasswordField() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hiddenPasswordField = __ctrl
        __ctrl.ID = "hiddenPasswordField"
        ' The type attribute is set explicitly through the attribute accessor, on top of the
        ' hidden input type that HtmlInputHidden already renders.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99425, 63, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control374() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99488, 10, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds AddAuditLink, an anchor whose server click runs AddAuditEvent. Like
    ''' DownloadDocumentButton, the attached handler makes it render as a postback link instead of
    ''' "#".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAddAuditLink() As System.Web.UI.HtmlControls.HtmlAnchor
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlAnchor
        __ctrl = New System.Web.UI.HtmlControls.HtmlAnchor
        Me.AddAuditLink = __ctrl
        __ctrl.ID = "AddAuditLink"
        __ctrl.HRef = "#"
        ' This handler binding is the only thing that connects a click on this anchor to
        ' AddAuditEvent.
        AddHandler __ctrl.ServerClick, AddressOf Me.AddAuditEvent
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99498, 79, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Final whitespace literal, following AddAuditLink in the markup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control375() As System.Web.UI.LiteralControl
        Dim __ctrl As System.Web.UI.LiteralControl
        __ctrl = New System.Web.UI.LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 99577, 6, True})
        Return __ctrl
    End Function

#End Region

End Class
End Namespace
