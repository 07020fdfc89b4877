' Builds the server-side controls for part of the shared-folder page: a table cell that holds two
' dock zones, a docked panel whose content is produced from a template, and the read-only "Folder
' Properties" box with its link row. Each builder creates one control or literal, stores it in the
' page field of the same name, applies the page skin, sets fixed properties and returns it to the
' builder that adds it to a parent. Control flows from the column cell through Zone3 and
' __BuildControl__control211 into DocumentsDock, whose template later calls
' __BuildControl__control212. The fieldset's HTML tags open in one literal and close in others, so
' its builders only yield valid markup when their results are added to one parent in the order
' they appear here.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
    Partial Public Class passwords_shared_folder_aspx
        Inherits Global.passwords_shared_folder

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control212(ByVal __ctrl As Control)
            ' Runs each time the dock instantiates its content template, receiving the template's
            ' container as __ctrl; it appends a leading literal, the documents div and a trailing
            ' literal in that order, which is also their render order.
            Dim headerLiteral As LiteralControl = __BuildControl__control213()
            Dim documentsDiv As HtmlGenericControl
            Dim footerLiteral As LiteralControl
            ' Children go through IParserAccessor.AddParsedSubObject rather than Controls.Add, so
            ' the container handles them as if they had been parsed from markup.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(headerLiteral)
            documentsDiv = __BuildControlDocuments_Div()
            parser.AddParsedSubObject(documentsDiv)
            footerLiteral = __BuildControl__control277()
            parser.AddParsedSubObject(footerLiteral)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlDocumentsDock() As Telerik.Web.UI.RadDock
            ' The dock is stored in DocumentsDock before any property is set, so the page field
            ' and the returned object are the same instance.
            Dim dock As Telerik.Web.UI.RadDock = New Telerik.Web.UI.RadDock()
            Me.DocumentsDock = dock
            ' The theme skin is applied first so that the explicit property assignments below
            ' override any skin values instead of being overwritten by them.
            dock.ApplyStyleSheetSkin(Me)
            ' The template is not built here: CompiledTemplateBuilder keeps a delegate to
            ' __BuildControl__control212 and only calls it when the dock instantiates its content,
            ' so the documents div is created at that time.
            dock.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control212))
            dock.ID = "DocumentsDock"
            dock.Title = "Recent Passwords"
            dock.Width = New Unit(100.0R, UnitType.Percentage)
            ' Docked mode with no handle and no default commands leaves the panel without a drag
            ' grip or title-bar buttons, so it stays in the zone it is placed in.
            dock.DockMode = Telerik.Web.UI.DockMode.Docked
            dock.DockHandle = Telerik.Web.UI.DockHandle.None
            dock.DefaultCommands = Telerik.Web.UI.Dock.DefaultCommands.None
            ' Restricts the dock to the four zone IDs listed; Zone3, built below, is one of them.
            dock.AllowedZones = New String() {"Zone1", "Zone2", "Zone3", "Zone4"}
            dock.CssClass = "rdDisabled"
            ' The inline style goes through IAttributeAccessor, so it is written as the raw style
            ' attribute string rather than through the typed Style collection.
            CType(dock, IAttributeAccessor).SetAttribute("style", "border: 0px;")
            Me.__PageInspector_SetTraceData(New Object() {dock, Nothing, 65925, 13566, False})
            Return dock
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control211(ByVal __ctrl As ControlCollection)
            ' Unlike the cell and template builders, the dock is added with ControlCollection.Add
            ' directly to the zone's Controls, making it the zone's only child from this method.
            Dim dock As Telerik.Web.UI.RadDock = __BuildControlDocumentsDock()
            __ctrl.Add(dock)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlZone3() As Telerik.Web.UI.RadDockZone
            Dim zone As Telerik.Web.UI.RadDockZone = New Telerik.Web.UI.RadDockZone()
            ' The zone is assigned to the Zone3 field before its dock child is built, so the field
            ' already refers to it when __BuildControl__control211 runs.
            Me.Zone3 = zone
            zone.ApplyStyleSheetSkin(Me)
            zone.ID = "Zone3"
            zone.Orientation = Orientation.Vertical
            ' EnableAnimation is set as a plain string attribute through IAttributeAccessor rather
            ' than through a typed property.
            CType(zone, IAttributeAccessor).SetAttribute("EnableAnimation", "true")
            zone.BorderStyle = BorderStyle.None
            ' The z-index is forced with !important in the inline style, so it takes priority over
            ' stylesheet rules that use the same property without !important.
            CType(zone, IAttributeAccessor).SetAttribute("style", "z-index: 20 !important;")
            ' Building the child dock last means the zone is fully configured when the dock is
            ' added to its collection.
            __BuildControl__control211(zone.Controls)
            Me.__PageInspector_SetTraceData(New Object() {zone, Nothing, 65743, 13804, False})
            Return zone
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control278() As LiteralControl
            ' Whitespace literals like this one keep the line break and indentation from the page
            ' markup between server controls, so the rendered HTML keeps the same layout.
            Dim literal As LiteralControl = New LiteralControl(vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 79547, 30, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadDockColumn1() As HtmlTableCell
            ' HtmlTableCell is constructed with the tag name "td", so it renders as a data cell.
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            Me.RadDockColumn1 = cell
            cell.ID = "RadDockColumn1"
            CType(cell, IAttributeAccessor).SetAttribute("style", "vertical-align: top;")
            Dim openingLiteral As LiteralControl = __BuildControl__control70()
            Dim zone1 As Telerik.Web.UI.RadDockZone
            Dim middleLiteral As LiteralControl
            Dim zone3 As Telerik.Web.UI.RadDockZone
            Dim closingLiteral As LiteralControl
            ' The five children are appended in a fixed order: opening literal, Zone1, middle
            ' literal, Zone3, closing literal; swapping calls would reorder the zones in the
            ' rendered column.
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(openingLiteral)
            zone1 = __BuildControlZone1()
            parser.AddParsedSubObject(zone1)
            middleLiteral = __BuildControl__control210()
            parser.AddParsedSubObject(middleLiteral)
            zone3 = __BuildControlZone3()
            parser.AddParsedSubObject(zone3)
            closingLiteral = __BuildControl__control278()
            parser.AddParsedSubObject(closingLiteral)
            ' The trace call comes after every child is attached, so it receives the fully built
            ' cell.
            Me.__PageInspector_SetTraceData(New Object() {cell, Nothing, 30745, 48837, False})
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control279() As LiteralControl
            ' Holds two line breaks before the indentation, which reproduces a blank line in the
            ' rendered HTML.
            Dim literal As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 79582, 32, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control280() As LiteralControl
            Dim literal As LiteralControl = New LiteralControl(vbCrLf & "                                ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 79682, 34, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control283() As LiteralControl
            Dim literal As LiteralControl = New LiteralControl(vbCrLf & "                                            ")
            ' Among the literals built here, only this one has its TemplateControl set to the
            ' page.
            literal.TemplateControl = Me
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 80308, 46, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control284() As LiteralControl
            ' Opens the fieldset, its legend, an inner padded div, a table, the first row and the
            ' first caption cell; none of these tags close here, so the fragments that follow must
            ' be added after it to close them.
            Dim literal As LiteralControl = New LiteralControl(vbCrLf & "                                                " & vbCrLf &
                "                                                <fieldset style=""width: 100%; min-height: 180px; padding: 0;"">" & vbCrLf &
                "                                                    <legend class=""title"" style=""margin-left: 10px;"">Folder Properties</legend>" & vbCrLf & vbCrLf &
                "                                                    <div style=""padding: 5px 10px 5px 10px;"">" & vbCrLf &
                "                                                        <table cellpadding=""0"" cellspacing=""0"">" & vbCrLf &
                "                                                     <tr>" & vbCrLf &
                "                                                         <td style=""height: 25px; width: 135px; vertical-align: top;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 80431, 664, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel12() As Label
            Dim label As Label = New Label()
            ' Caption labels such as this one carry fixed text and a black fore color; the value
            ' beside it is a separate label.
            Me.Label12 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label12"
            label.Text = "Site Location"
            label.ForeColor = System.Drawing.Color.Black
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 81095, 90, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control285() As LiteralControl
            ' Closes the caption cell after the " : " separator and opens the value cell for the
            ' site row.
            Dim literal As LiteralControl = New LiteralControl(" : </td>" & vbCrLf &
                "                                                        <td style=""height: 25px;"">" & vbCrLf &
                "                                                             ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 81185, 155, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSitesImage() As ImageButton
            Dim button As ImageButton = New ImageButton()
            ' The button is stored in SitesImage so that page code can reach it after
            ' construction.
            Me.SitesImage = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "SitesImage"
            button.ImageUrl = "~/images/black-building-16.png"
            ' With CausesValidation off, clicking the image posts back without running the page's
            ' validators.
            button.CausesValidation = False
            CType(button, IAttributeAccessor).SetAttribute("style", "margin-top: 3px;")
            Me.__PageInspector_SetTraceData(New Object() {button, Nothing, 81340, 141, False})
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control286() As LiteralControl
            ' The non-breaking space keeps a visible gap between the building icon and the site
            ' label that follows it.
            Dim literal As LiteralControl = New LiteralControl("&nbsp;" & vbCrLf & "                                                             ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 81481, 69, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSiteLocation() As Label
            Dim label As Label = New Label()
            ' Value labels like SiteLocation get an ID but no text here, so whatever they show has
            ' to be assigned to their field after the tree is built.
            Me.SiteLocation = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "SiteLocation"
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 81550, 56, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control287() As LiteralControl
            ' Closes the site value cell and row, then opens the next row and its caption cell
            ' with the same 135px width as the first.
            Dim literal As LiteralControl = New LiteralControl(vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                    </tr>" & vbCrLf &
                "                                                    <tr>" & vbCrLf &
                "                                                        <td style=""height: 25px; width: 135px; vertical-align: top;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 81606, 299, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel2() As Label
            Dim label As Label = New Label()
            Me.Label2 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label2"
            label.Text = "Folder ID"
            label.ForeColor = System.Drawing.Color.Black
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 81905, 85, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control288() As LiteralControl
            ' The separator is placed before the closing caption cell tag, so it renders inside
            ' the caption column next to the label text.
            Dim literal As LiteralControl = New LiteralControl(" : " & vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                        <td style=""height: 25px;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 81990, 150, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlFolderID() As Label
            Dim label As Label = New Label()
            ' Left empty here like the other value labels; its text has to be set through the
            ' FolderID field.
            Me.FolderID = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "FolderID"
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 82140, 52, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control289() As LiteralControl
            ' After the value cell an empty third cell is written before the row ends; this next
            ' row's caption cell uses min-width rather than width.
            Dim literal As LiteralControl = New LiteralControl(vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                        <td></td>" & vbCrLf &
                "                                                    </tr>" & vbCrLf &
                "                                                     <tr>" & vbCrLf &
                "                                                        <td style=""height: 25px; min-width: 135px; vertical-align: top;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 82192, 371, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As Label
            Dim label As Label = New Label()
            Me.Label1 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label1"
            label.Text = "Folder Name"
            label.ForeColor = System.Drawing.Color.Black
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 82563, 87, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control290() As LiteralControl
            Dim literal As LiteralControl = New LiteralControl(" : " & vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                        <td style=""height: 25px;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 82650, 150, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlFolder() As Label
            Dim label As Label = New Label()
            ' The Folder field holds the label for the folder name row, which also starts empty.
            Me.Folder = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Folder"
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 82800, 50, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control291() As LiteralControl
            ' Closes the name row with its empty trailing cell and opens the caption cell of the
            ' description row.
            Dim literal As LiteralControl = New LiteralControl(vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                         <td></td>" & vbCrLf &
                "                                                    </tr>" & vbCrLf &
                "                                                    <tr>" & vbCrLf &
                "                                                        <td style=""height: 25px; width: 135px; vertical-align: top;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 82850, 367, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel3() As Label
            Dim label As Label = New Label()
            Me.Label3 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label3"
            label.Text = "Description"
            label.ForeColor = System.Drawing.Color.Black
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 83217, 87, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control292() As LiteralControl
            Dim literal As LiteralControl = New LiteralControl(" : " & vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                        <td style=""height: 25px;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 83304, 150, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDescription() As Label
            Dim label As Label = New Label()
            ' Holds the description text once code assigns it; until then the cell renders with
            ' only the label's empty span.
            Me.Description = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Description"
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 83454, 55, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control293() As LiteralControl
            ' Ends the description row and starts the permalink row; trailing spaces after the
            ' closing row tag are kept as rendered whitespace.
            Dim literal As LiteralControl = New LiteralControl(vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                        <td></td>" & vbCrLf &
                "                                                    </tr>                                           " & vbCrLf &
                "                                                     <tr>" & vbCrLf &
                "                                                        <td style=""height: 25px; width: 135px; vertical-align: top;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 83509, 410, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel4() As Label
            Dim label As Label = New Label()
            Me.Label4 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label4"
            label.Text = "Permalink"
            label.ForeColor = System.Drawing.Color.Black
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 83919, 85, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control294() As LiteralControl
            ' Opens a nested one-row table inside the permalink value cell so the link text and
            ' the clip div sit side by side in their own cells.
            Dim literal As LiteralControl = New LiteralControl(" : " & vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                        <td style=""height: 25px;"">" & vbCrLf &
                "                                                            <table cellpadding=""0"" cellspacing=""0"">" & vbCrLf &
                "                                                                <tr>" & vbCrLf &
                "                                                                    <td>")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 84004, 395, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPermalink() As Label
            Dim label As Label = New Label()
            ' The permalink label fills the first nested cell; the next literal closes that cell
            ' immediately after it.
            Me.Permalink = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Permalink"
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 84399, 53, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control295() As LiteralControl
            ' Opens the second nested cell and a div offset 20px left and 3px down, which will
            ' hold the d_clip_button div.
            Dim literal As LiteralControl = New LiteralControl("</td>" & vbCrLf &
                "                                                                    <td><div style=""margin-left: 20px; margin-top: 3px;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 84452, 128, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControld_clip_button() As HtmlGenericControl
            ' A plain div server control, so its ID and class are emitted as ordinary HTML
            ' attributes; it has no children and renders empty.
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.d_clip_button = div
            ' The class is written as a raw attribute because HtmlGenericControl has no CssClass
            ' property.
            CType(div, IAttributeAccessor).SetAttribute("class", "multiple2")
            div.ID = "d_clip_button"
            Me.__PageInspector_SetTraceData(New Object() {div, Nothing, 84580, 63, False})
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control296() As LiteralControl
            ' Closes the clip div's wrapper, the nested cell, row and table, then the permalink
            ' value cell and row, and opens the permission model row.
            Dim literal As LiteralControl = New LiteralControl("</div></td>" & vbCrLf &
                "                                                                </tr>" & vbCrLf &
                "                                                            </table>" & vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                        <td></td>" & vbCrLf &
                "                                                    </tr>" & vbCrLf &
                "                                                    <tr>" & vbCrLf &
                "                                                        <td style=""height: 25px; width: 135px; vertical-align: top;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 84643, 518, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel5() As Label
            Dim label As Label = New Label()
            Me.Label5 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label5"
            label.Text = "Permission Model"
            label.ForeColor = System.Drawing.Color.Black
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 85161, 92, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control297() As LiteralControl
            Dim literal As LiteralControl = New LiteralControl(" : " & vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                        <td style=""height: 25px;"">" & vbCrLf &
                "                                                            ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 85253, 212, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPermissionModelImage() As ImageButton
            Dim button As ImageButton = New ImageButton()
            ' The image is stored in PermissionModelImage and, like SitesImage, posts back without
            ' validation.
            Me.PermissionModelImage = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "PermissionModelImage"
            button.ImageUrl = "~/images/folder_i.png"
            button.CausesValidation = False
            ' AbsBottom aligns the icon's bottom with the bottom of the text line, lining it up
            ' with the label after it.
            button.ImageAlign = ImageAlign.AbsBottom
            Me.__PageInspector_SetTraceData(New Object() {button, Nothing, 85465, 140, False})
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control298() As LiteralControl
            ' Same spacing literal as after the site icon, separating the folder icon from the
            ' permission model label.
            Dim literal As LiteralControl = New LiteralControl("&nbsp;" & vbCrLf & "                                                            ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 85605, 68, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPermissionModel() As Label
            Dim label As Label = New Label()
            ' Holds the permission model text once it is assigned; like the other value labels it
            ' has no text here.
            Me.PermissionModel = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "PermissionModel"
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 85673, 59, False})
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control299() As LiteralControl
            ' Closes the last row, the table, the padded div and the fieldset, then opens the div
            ' that holds the action links below the box.
            Dim literal As LiteralControl = New LiteralControl(vbCrLf &
                "                                                        </td>" & vbCrLf &
                "                                                        <td></td>" & vbCrLf &
                "                                                    </tr>" & vbCrLf &
                "                                                </table>" & vbCrLf &
                "                                                     </div>" & vbCrLf &
                "                                                </fieldset>" & vbCrLf & vbCrLf &
                "                                                <div style=""margin-top: 8px; margin-bottom: 10px;"">" & vbCrLf &
                "                                                    ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 85732, 526, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control300() As LiteralControl
            ' The link's visible text comes from this literal rather than from the button's Text
            ' property.
            Dim literal As LiteralControl = New LiteralControl("View Permissions")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 86359, 16, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlViewPermissionsButton() As LinkButton
            Dim button As LinkButton = New LinkButton()
            ' The link is stored in ViewPermissionsButton before its child text is added, so the
            ' field already refers to it.
            Me.ViewPermissionsButton = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ViewPermissionsButton"
            button.CssClass = "stLink"
            ' Like the image buttons, this link posts back without triggering validation.
            button.CausesValidation = False
            Dim textLiteral As LiteralControl = __BuildControl__control300()
            ' The text literal is passed through the button's parser hook, which takes it as the
            ' link's content.
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(textLiteral)
            Me.__PageInspector_SetTraceData(New Object() {button, Nothing, 86258, 134, False})
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control301() As LiteralControl
            ' Non-breaking spaces around the pipe keep the separator from wrapping away from the
            ' links on either side.
            Dim literal As LiteralControl = New LiteralControl("&nbsp;|&nbsp;")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 86455, 13, True})
            Return literal
        End Function

    End Class
End Namespace
