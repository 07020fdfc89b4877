Option Strict On
Option Explicit On


Namespace ASP
    Partial Public Class passwords_shared_folder_aspx
        Inherits Global.passwords_shared_folder

        ''' <summary>
        ''' Builds the first of three update targets for the RadAjaxManager1 setting. The grid is
        ''' matched only by the string ID "RadGrid1", so this string must equal the grid's ID
        ''' exactly; renaming the grid means editing every builder that names it, here and in
        ''' control51.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "RadGrid1"
            ' Inline render mode makes the update panel wrapped around the grid render as a span
            ' rather than the default div, so the wrapper adds no block break around RadGrid1.
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' RadGrid2 target for the same manager-level setting. It gets its own instance and the
        ''' same inline wrapper as RadGrid1.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "RadGrid2"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' SearchPasswordsGrid target for the manager setting. Several later builders each
        ''' construct a separate AjaxUpdatedControl with this same ID, so every AjaxSetting owns its
        ''' own entry and no object is shared between two UpdatedControls collections.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "SearchPasswordsGrid"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' Fills the UpdatedControls of the RadAjaxManager1 setting in a fixed order. A request
        ''' raised by the manager itself therefore refreshes RadGrid1, RadGrid2 and
        ''' SearchPasswordsGrid together. It is the only setting in this file that lists both
        ''' RadGrid1 and RadGrid2.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control16()
            __ctrl.Add(updated1)
            Dim updated2 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control17()
            __ctrl.Add(updated2)
            Dim updated3 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control18()
            __ctrl.Add(updated3)
        End Sub

        ''' <summary>
        ''' Setting whose initiator is the ajax manager itself, so it covers requests started
        ''' through the manager rather than by a page control. The collection is filled before the
        ''' setting is returned, so the caller always receives it with its three targets attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "RadAjaxManager1"
            __BuildControl__control15(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' PasswordsPanel target with no render mode set. This wrapper keeps the default block
        ''' (div) rendering, unlike the inline grid entries above.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "PasswordsPanel"
            Return updatedControl
        End Function

        ''' <summary>
        ''' Single-entry collection in which the panel is listed as its own update target.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control21()
            __ctrl.Add(updated1)
        End Sub

        ''' <summary>
        ''' PasswordsPanel is both the initiator and the only control refreshed. A request it raises
        ''' redraws just the panel and leaves the grids and buttons outside it untouched.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "PasswordsPanel"
            __BuildControl__control20(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' SearchPasswordsGrid target for the OneTimeAccessButton setting. It is left at default
        ''' block rendering, while the same grid is listed inline under the manager, SearchButton,
        ''' RadComboBox1 and EraseButton settings.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "SearchPasswordsGrid"
            Return updatedControl
        End Function

        ''' <summary>
        ''' FavoritePasswordsGrid appears only in this setting, so OneTimeAccessButton is the sole
        ''' initiator in this list that refreshes it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "FavoritePasswordsGrid"
            Return updatedControl
        End Function

        ''' <summary>
        ''' Appends the search grid before the favorites grid, so both are refreshed by one request
        ''' from OneTimeAccessButton.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control24()
            __ctrl.Add(updated1)
            Dim updated2 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control25()
            __ctrl.Add(updated2)
        End Sub

        ''' <summary>
        ''' Ties OneTimeAccessButton to the two password grids, so a click returns fresh markup for
        ''' both grids in the same ajax response.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "OneTimeAccessButton"
            __BuildControl__control23(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' Target for the search grid's self-updating setting. A fresh instance is built even
        ''' though control24 and control31 use the same ID.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "SearchPasswordsGrid"
            Return updatedControl
        End Function

        ''' <summary>
        ''' Holds a single entry: the grid refreshes nothing besides itself.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control28()
            __ctrl.Add(updated1)
        End Sub

        ''' <summary>
        ''' SearchPasswordsGrid is both initiator and target, so postbacks raised by the grid redraw
        ''' only the grid and not the panel or the other grids.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "SearchPasswordsGrid"
            __BuildControl__control27(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' Third separate SearchPasswordsGrid entry, used by the AddAuditLink setting and kept at
        ''' default block rendering.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "SearchPasswordsGrid"
            Return updatedControl
        End Function

        ''' <summary>
        ''' Single-entry collection for the AddAuditLink setting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control31()
            __ctrl.Add(updated1)
        End Sub

        ''' <summary>
        ''' AddAuditLink is the HtmlAnchor that __BuildControlform1 adds near the end of form1. A
        ''' request it raises redraws only the search grid.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "AddAuditLink"
            __BuildControl__control30(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' PasswordsPanel target for the setting keyed on "multiple", with default block rendering.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "PasswordsPanel"
            Return updatedControl
        End Function

        ''' <summary>
        ''' Holds one entry, so only PasswordsPanel is refreshed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control34()
            __ctrl.Add(updated1)
        End Sub

        ''' <summary>
        ''' The initiator ID is the literal string "multiple", matched like any other control ID.
        ''' The panel it refreshes is the same one PasswordsPanel updates for itself in control19.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "multiple"
            __BuildControl__control33(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' TheValue is one of the text boxes that __BuildControlform1 adds after the page
        ''' container. Listing it here lets an ajax response rewrite its rendered content.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "TheValue"
            Return updatedControl
        End Function

        ''' <summary>
        ''' hiddenPasswordField is the HtmlInputHidden added to form1. Listing it here lets its
        ''' value be replaced in the same response as TheValue.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "hiddenPasswordField"
            Return updatedControl
        End Function

        ''' <summary>
        ''' Appends TheValue before hiddenPasswordField, so both are updated by a single
        ''' GetValueButton request.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control37()
            __ctrl.Add(updated1)
            Dim updated2 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control38()
            __ctrl.Add(updated2)
        End Sub

        ''' <summary>
        ''' GetValueButton refreshes the two value fields and none of the grids or panels, so the
        ''' visible lists keep their current markup when it runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "GetValueButton"
            __BuildControl__control36(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' Search grid target for the SearchButton setting, rendered inline like the manager-level
        ''' entry in control18.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "SearchPasswordsGrid"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' EraseButton target. Listing it means the erase button's markup is re-rendered after a
        ''' search, so changes the server makes to it during that request reach the browser.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "EraseButton"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' SearchButton also lists itself as a target, with an inline wrapper.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "SearchButton"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' Appends three targets in fixed order: grid, EraseButton, then SearchButton, all rendered
        ''' inline.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control41()
            __ctrl.Add(updated1)
            Dim updated2 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control42()
            __ctrl.Add(updated2)
            Dim updated3 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control43()
            __ctrl.Add(updated3)
        End Sub

        ''' <summary>
        ''' A search request refreshes the result grid together with both the erase and search
        ''' buttons. EraseButton's own setting in control58 also lists the grid and EraseButton, so
        ''' the two buttons redraw overlapping sets of controls.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "SearchButton"
            __BuildControl__control40(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' Inline search grid target for the RadComboBox1 setting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "SearchPasswordsGrid"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' Inline EraseButton target for the combo box setting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "EraseButton"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' The combo box re-renders itself when it starts a request.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "RadComboBox1"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' Same three-target shape as control40, with RadComboBox1 in place of SearchButton.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control46()
            __ctrl.Add(updated1)
            Dim updated2 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control47()
            __ctrl.Add(updated2)
            Dim updated3 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control48()
            __ctrl.Add(updated3)
        End Sub

        ''' <summary>
        ''' A request from RadComboBox1 redraws the search grid, EraseButton and the combo box
        ''' itself. Control58 lists exactly these three IDs in a different order, so the combo box
        ''' and the erase button refresh the same set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "RadComboBox1"
            __BuildControl__control45(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' Self-update target for RadGrid1, inline.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "RadGrid1"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' Holds a single entry, so RadGrid1's requests touch only RadGrid1.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control51()
            __ctrl.Add(updated1)
        End Sub

        ''' <summary>
        ''' RadGrid1 requests redraw RadGrid1 alone. Only the manager-level setting in control14
        ''' refreshes RadGrid1 and RadGrid2 together.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "RadGrid1"
            __BuildControl__control50(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' Self-update target for RadGrid2, inline.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "RadGrid2"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' Single-entry collection for RadGrid2.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control54()
            __ctrl.Add(updated1)
        End Sub

        ''' <summary>
        ''' RadGrid2 requests redraw only RadGrid2, mirroring the RadGrid1 setting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "RadGrid2"
            __BuildControl__control53(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' OpenDocumentButton is its own target, with default block rendering.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "OpenDocumentButton"
            Return updatedControl
        End Function

        ''' <summary>
        ''' Holds one entry, so nothing besides the button is refreshed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control56(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control57()
            __ctrl.Add(updated1)
        End Sub

        ''' <summary>
        ''' Requests from OpenDocumentButton redraw only the button, leaving the grids and fields as
        ''' they were.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "OpenDocumentButton"
            __BuildControl__control56(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' The combo box is the first target of the EraseButton setting, rendered inline.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "RadComboBox1"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' EraseButton refreshes itself as well.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "EraseButton"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' The search grid is the last of the three inline targets in this setting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As Global.Telerik.Web.UI.AjaxUpdatedControl
            Dim updatedControl As New Global.Telerik.Web.UI.AjaxUpdatedControl()
            updatedControl.ControlID = "SearchPasswordsGrid"
            updatedControl.UpdatePanelRenderMode = Global.System.Web.UI.UpdatePanelRenderMode.Inline
            Return updatedControl
        End Function

        ''' <summary>
        ''' Appends in the order combo box, EraseButton, grid, which differs from control45's order;
        ''' the set of IDs is identical.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(ByVal __ctrl As Global.Telerik.Web.UI.AjaxUpdatedControlsCollection)
            Dim updated1 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control60()
            __ctrl.Add(updated1)
            Dim updated2 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control61()
            __ctrl.Add(updated2)
            Dim updated3 As Global.Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control62()
            __ctrl.Add(updated3)
        End Sub

        ''' <summary>
        ''' An EraseButton request refreshes the combo box, the button itself and the search grid in
        ''' one response.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As Global.Telerik.Web.UI.AjaxSetting
            Dim setting As New Global.Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "EraseButton"
            __BuildControl__control59(setting.UpdatedControls)
            Return setting
        End Function

        ''' <summary>
        ''' Adds all thirteen settings to the manager's AjaxSettings in a fixed order. Each
        ''' initiator ID occurs once in the list, and each builder returns its setting already
        ''' populated. Making another control ajax-enabled therefore means writing one more setting
        ''' builder and adding one more call here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Global.Telerik.Web.UI.AjaxSettingsCollection)
            Dim setting1 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control14()
            __ctrl.Add(setting1)
            Dim setting2 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control19()
            __ctrl.Add(setting2)
            Dim setting3 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control22()
            __ctrl.Add(setting3)
            Dim setting4 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control26()
            __ctrl.Add(setting4)
            Dim setting5 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control29()
            __ctrl.Add(setting5)
            Dim setting6 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control32()
            __ctrl.Add(setting6)
            Dim setting7 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control35()
            __ctrl.Add(setting7)
            Dim setting8 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control39()
            __ctrl.Add(setting8)
            Dim setting9 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control44()
            __ctrl.Add(setting9)
            Dim setting10 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control49()
            __ctrl.Add(setting10)
            Dim setting11 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control52()
            __ctrl.Add(setting11)
            Dim setting12 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control55()
            __ctrl.Add(setting12)
            Dim setting13 As Global.Telerik.Web.UI.AjaxSetting = __BuildControl__control58()
            __ctrl.Add(setting13)
        End Sub

        ''' <summary>
        ''' Creates RadAjaxManager1 and wires every ajax setting into it before returning it to
        ''' __BuildControlform1. That caller adds it to form1 after the script manager and the
        ''' filter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Global.Telerik.Web.UI.RadAjaxManager
            Dim manager As New Global.Telerik.Web.UI.RadAjaxManager()
            ' The page field is assigned first, so it refers to this instance for the rest of
            ' construction.
            RadAjaxManager1 = manager
            ' The stylesheet skin is applied before the ID and attributes are set, so the values
            ' assigned on the following lines take precedence over the skin's.
            manager.ApplyStyleSheetSkin(Me)
            manager.ID = "RadAjaxManager1"
            ' AsyncPostBackTimeout is set as an untyped string attribute through
            ' IAttributeAccessor rather than as a typed property, so the value stays the text
            ' "3600".
            DirectCast(manager, Global.System.Web.UI.IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            ' Settings are attached after the ID is assigned. The first of them names this
            ' manager's own ID, "RadAjaxManager1", as its initiator.
            __BuildControl__control13(manager.AjaxSettings)
            Me.__PageInspector_SetTraceData(New Object() {manager, Nothing, 24482, 4672, False})
            Return manager
        End Function

        ''' <summary>
        ''' Static markup placing an empty div with ID d_clip_container3 directly after the ajax
        ''' manager in form1.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "        <div id=""d_clip_container3""></div>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 29154, 50, True})
            Return literal
        End Function

        ''' <summary>
        ''' Literal holding only a line break and indentation.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 29310, 10, True})
            Return literal
        End Function

        ''' <summary>
        ''' Opens innerPageContainer, paddingContainer, a table, a row, a cell and a homePageTitle
        ''' div, all left open. The closing tags come from control66 and control68, so these
        ''' literals must be edited as a pair with those or the page's HTML will not balance.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & vbCrLf & "            <table style=""border: 0px;"">" & vbCrLf & "                <tr>" & vbCrLf & "                    <td><div class=""homePageTitle"" style=""padding-right: 15px;"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 29420, 307, True})
            Return literal
        End Function

        ''' <summary>
        ''' Builds the page title label and assigns the TitleLabel field before skinning. Its
        ''' CssClass matches the enclosing div's class, and no Text is set here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTitleLabel() As Global.System.Web.UI.WebControls.Label
            Dim label As New Global.System.Web.UI.WebControls.Label()
            TitleLabel = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "TitleLabel"
            label.CssClass = "homePageTitle"
            Me.__PageInspector_SetTraceData(New Object() {label, Nothing, 29727, 79, False})
            Return label
        End Function

        ''' <summary>
        ''' Closes the title div and cell opened by control65, then opens the cell that holds the
        ''' screen options link.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl("</div></td>" & vbCrLf & "                    <td>" & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 29806, 63, True})
            Return literal
        End Function

        ''' <summary>
        ''' Icon image shown inside ScreenOptionsButton. It is built from that button's builder and
        ''' added as the button's first child.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScreenOptionsIcon() As Global.System.Web.UI.HtmlControls.HtmlImage
            Dim image As New Global.System.Web.UI.HtmlControls.HtmlImage()
            ScreenOptionsIcon = image
            image.ID = "ScreenOptionsIcon"
            image.Src = "/images/black-screen-options-16.png"
            image.Alt = ""
            ' The inline style is set as a raw attribute, so it is emitted exactly as written
            ' rather than through a Style collection.
            DirectCast(image, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 14px; height: 14px; border-style: none; padding-right: 3px; margin-bottom: -1px;")
            Me.__PageInspector_SetTraceData(New Object() {image, Nothing, 30049, 190, False})
            Return image
        End Function

        ''' <summary>
        ''' Caption text that follows the icon inside the link.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "                            Screen Options" & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 30239, 70, True})
            Return literal
        End Function

        ''' <summary>
        ''' Link that calls OpenScreenOptions in the browser. The "return false" cancels the
        ''' LinkButton's postback, so this click never reaches the server. CausesValidation False
        ''' keeps validators from running even if a postback were raised.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScreenOptionsButton() As Global.System.Web.UI.WebControls.LinkButton
            Dim button As New Global.System.Web.UI.WebControls.LinkButton()
            ScreenOptionsButton = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ScreenOptionsButton"
            button.CssClass = "stLink"
            button.CausesValidation = False
            button.OnClientClick = "OpenScreenOptions(); return false;"
            Dim icon As Global.System.Web.UI.HtmlControls.HtmlImage = __BuildControlScreenOptionsIcon()
            Dim caption As Global.System.Web.UI.LiteralControl
            ' Children added through IParserAccessor render inside the anchor in the order added:
            ' icon first, then caption.
            Dim parser As Global.System.Web.UI.IParserAccessor = button
            parser.AddParsedSubObject(icon)
            caption = __BuildControl__control67()
            parser.AddParsedSubObject(caption)
            Me.__PageInspector_SetTraceData(New Object() {button, Nothing, 29869, 457, False})
            Return button
        End Function

        ''' <summary>
        ''' Closes the cell, row and table opened by control65 and control66, then adds a full-width
        ''' divider line.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "           " & vbCrLf & "            <div class=""line"" style=""width: 100%; margin-top: -5px;""></div> " & vbCrLf & "                           " & vbCrLf & "                ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 30326, 210, True})
            Return literal
        End Function

        ''' <summary>
        ''' Opens a new full-width table and its first row; the closing tags are not part of this
        ''' literal.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "                    <table style=""width: 100%;"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 30635, 110, True})
            Return literal
        End Function

        ''' <summary>
        ''' Literal holding only a line break and indentation.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As Global.System.Web.UI.LiteralControl
            Dim literal As New Global.System.Web.UI.LiteralControl(vbCrLf & "                                ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 30813, 34, True})
            Return literal
        End Function

    End Class
End Namespace
