' Builds the child controls of a user control for reassigning a ticket. A visible Assign button
' opens nothing itself; a ModalPopupExtender targets a hidden button and shows AssignPanel, whose
' controls are a priority radio list, a user drop-down, validators, an optional comments box and
' OK/cancel buttons. FrameworkInitialize must point the base class at the shared string resource
' before the tree is built, because one literal in the panel is read from that resource. Click
' handlers live in the base class. The render delegate writes the five top-level children by
' position.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Namespace ASP
	<System.Runtime.CompilerServices.CompilerGlobalScope()>
	Public Class controls_assignpopup_ascx
		Inherits TicketDesk.Controls.AssignPopup

		''' <summary>
		''' Shared across all instances, so the string resource is read only once, by the first
		''' instance constructed.
		''' </summary>
		Private Shared __initialized As Boolean

		''' <summary>
		''' Holds the resource read by the first constructor call; FrameworkInitialize hands it to
		''' the base class for every instance.
		''' </summary>
		Private Shared __stringResource As Object

		<System.Diagnostics.DebuggerNonUserCode()>
		Public Sub New()
			MyBase.AppRelativeVirtualPath = "~/Controls/AssignPopup.ascx"
			If Not __initialized Then
				__stringResource = MyBase.ReadStringResource()
				__initialized = True
			End If
		End Sub

		''' <summary>
		''' DirectCast throws InvalidCastException if the context's profile is not a ProfileCommon.
		''' </summary>
		Protected ReadOnly Property Profile() As ProfileCommon
			Get
				Return DirectCast(Me.Context.Profile, ProfileCommon)
			End Get
		End Property

		Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
			Get
				Return Me.Context.ApplicationInstance
			End Get
		End Property

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlScriptManagerProxy1() As ScriptManagerProxy
			' A ScriptManagerProxy lets this control register script with the page's
			' ScriptManager, so the hosting page must have one.
			Dim proxy As New ScriptManagerProxy()
			ScriptManagerProxy1 = proxy
			proxy.ID = "ScriptManagerProxy1"
			Return proxy
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlShowAssignButton() As Button
			Dim button As New Button()
			ShowAssignButton = button
			button.ApplyStyleSheetSkin(Me.Page)
			button.ID = "ShowAssignButton"
			' Opening the popup must not run the validators of the popup's own form.
			button.CausesValidation = False
			button.Text = "Assign"
			' Removing before adding keeps exactly one subscription to the base-class handler.
			RemoveHandler button.Click, AddressOf MyBase.ShowAssignButton_Click
			AddHandler button.Click, AddressOf MyBase.ShowAssignButton_Click
			Return button
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlHiddenShowAssignButton() As Button
			Dim button As New Button()
			HiddenShowAssignButton = button
			button.ApplyStyleSheetSkin(Me.Page)
			button.ID = "HiddenShowAssignButton"
			button.CausesValidation = False
			button.Text = "Assign"
			DirectCast(button, IAttributeAccessor).SetAttribute("Style", "display: none")
			Return button
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlAssignModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
			Dim extender As New AjaxControlToolkit.ModalPopupExtender()
			AssignModalPopupExtender = extender
			extender.ApplyStyleSheetSkin(Me.Page)
			' BehaviorID is the client-side name of the popup behavior, for script that shows or
			' hides it.
			extender.BehaviorID = "assignBH"
			extender.ID = "AssignModalPopupExtender"
			' These IDs are resolved against controls in this same naming container, so renaming
			' any of those controls means updating the strings here.
			extender.TargetControlID = "HiddenShowAssignButton"
			extender.PopupControlID = "AssignPanel"
			extender.BackgroundCssClass = "ModalBackground"
			' A click on the Nevermind button closes the popup on the client without validation,
			' since that button also sets CausesValidation to False.
			extender.CancelControlID = "CancelAssignButton"
			extender.DropShadow = True
			extender.PopupDragHandleControlID = "AssignPanelHandle"
			Return extender
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlAssignPanelHandle() As Panel
			Dim panel As New Panel()
			AssignPanelHandle = panel
			panel.ApplyStyleSheetSkin(Me.Page)
			panel.ID = "AssignPanelHandle"
			' The move cursor marks this panel as the drag handle named in
			' PopupDragHandleControlID.
			DirectCast(panel, IAttributeAccessor).SetAttribute("Style", "cursor: move; border-bottom: solid 1px #A0A0A0;")
			Dim parser As IParserAccessor = panel
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""ModalPopupHandle"">" & vbCrLf & "                Assign ticket to new user:" & vbCrLf & "            </div>" & vbCrLf & "        "))
			Return panel
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControl__control3() As HtmlTableCell
			Dim cell As New HtmlTableCell("td")
			Dim parser As IParserAccessor = cell
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Set Priority:" & vbCrLf & "                        "))
			Return cell
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlRequiredFieldValidator1() As RequiredFieldValidator
			Dim validator As New RequiredFieldValidator()
			RequiredFieldValidator1 = validator
			validator.ApplyStyleSheetSkin(Me.Page)
			validator.ValidationGroup = "AssignPopup"
			validator.ID = "RequiredFieldValidator1"
			validator.ErrorMessage = "You must choose a priority."
			validator.ControlToValidate = "PriorityList"
			' Dynamic display takes no layout space until the validator actually fails.
			validator.Display = ValidatorDisplay.Dynamic
			validator.Text = "*"
			Return validator
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlPriorityList() As RadioButtonList
			' No items are added here; the list arrives empty and must be filled elsewhere before
			' the validator can ever pass.
			Dim list As New RadioButtonList()
			PriorityList = list
			list.ApplyStyleSheetSkin(Me.Page)
			list.ValidationGroup = "AssignPopup"
			list.ID = "PriorityList"
			list.RepeatDirection = RepeatDirection.Vertical
			list.RepeatLayout = RepeatLayout.Flow
			Return list
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControl__control4() As HtmlTableCell
			Dim cell As New HtmlTableCell("td")
			Dim parser As IParserAccessor = cell
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
			' The validator's "*" renders just before the radio list inside the same cell.
			Dim validator As RequiredFieldValidator = __BuildControlRequiredFieldValidator1()
			parser.AddParsedSubObject(validator)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
			Dim list As RadioButtonList = __BuildControlPriorityList()
			parser.AddParsedSubObject(list)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                            " & vbCrLf & "                            " & vbCrLf & "                        "))
			Return cell
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Sub __BuildControl__control2(ByVal __ctrl As HtmlTableCellCollection)
			Dim labelCell As HtmlTableCell = __BuildControl__control3()
			__ctrl.Add(labelCell)
			Dim listCell As HtmlTableCell = __BuildControl__control4()
			__ctrl.Add(listCell)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlSetPriorityPanel() As HtmlTableRow
			Dim row As New HtmlTableRow()
			SetPriorityPanel = row
			row.ID = "SetPriorityPanel"
			__BuildControl__control2(row.Cells)
			Return row
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlAssignDropDownList() As DropDownList
			Dim list As New DropDownList()
			AssignDropDownList = list
			list.ApplyStyleSheetSkin(Me.Page)
			' Fixed 200-pixel width for the user list.
			list.Width = New Unit(200.0R, UnitType.Pixel)
			list.ValidationGroup = "AssignPopup"
			list.ID = "AssignDropDownList"
			' Data-bound items are appended after any items already present, so an entry added
			' before binding stays at the top of the list.
			list.AppendDataBoundItems = True
			Return list
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlCompareValidator3() As CompareValidator
			Dim validator As New CompareValidator()
			CompareValidator3 = validator
			validator.ApplyStyleSheetSkin(Me.Page)
			validator.ValidationGroup = "AssignPopup"
			validator.ID = "CompareValidator3"
			validator.ControlToValidate = "AssignDropDownList"
			validator.Display = ValidatorDisplay.Dynamic
			validator.ErrorMessage = "Please select a valid user for this ticket."
			' Fails only when the selected value equals "-": a selection of "-" is rejected, any
			' other user value passes. As with every validator except RequiredFieldValidator, an
			' empty value is not checked and passes.
			validator.Operator = ValidationCompareOperator.NotEqual
			validator.ValueToCompare = "-"
			Dim parser As IParserAccessor = validator
			' The "*" is child content rather than Text, and is what shows in place when
			' validation fails.
			parser.AddParsedSubObject(New LiteralControl("*"))
			Return validator
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlListSearchExtender1() As AjaxControlToolkit.ListSearchExtender
			Dim extender As New AjaxControlToolkit.ListSearchExtender()
			ListSearchExtender1 = extender
			extender.ApplyStyleSheetSkin(Me.Page)
			extender.ID = "ListSearchExtender1"
			extender.PromptCssClass = "ListSearch"
			extender.TargetControlID = "AssignDropDownList"
			Return extender
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlCommentsTextBox() As TextBox
			Dim textBox As New TextBox()
			CommentsTextBox = textBox
			textBox.ApplyStyleSheetSkin(Me.Page)
			textBox.ID = "CommentsTextBox"
			textBox.ValidationGroup = "AssignPopup"
			textBox.TextMode = TextBoxMode.MultiLine
			textBox.Rows = 5
			textBox.Width = New Unit(100.0R, UnitType.Percentage)
			Return textBox
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlAssignButton() As Button
			Dim button As New Button()
			AssignButton = button
			button.ApplyStyleSheetSkin(Me.Page)
			button.ID = "AssignButton"
			' Clicking validates only the "AssignPopup" group: the priority RequiredFieldValidator
			' and the user CompareValidator must both pass before AssignButton_Click proceeds.
			button.ValidationGroup = "AssignPopup"
			button.Text = "Assign"
			RemoveHandler button.Click, AddressOf MyBase.AssignButton_Click
			AddHandler button.Click, AddressOf MyBase.AssignButton_Click
			Return button
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlCancelAssignButton() As Button
			Dim button As New Button()
			CancelAssignButton = button
			button.ApplyStyleSheetSkin(Me.Page)
			button.ID = "CancelAssignButton"
			' Also the extender's CancelControlID; skipping validation lets the user back out of
			' an invalid form.
			button.CausesValidation = False
			button.ValidationGroup = "AssignPopup"
			button.Text = "Nevermind"
			Return button
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlAssignPanel() As Panel
			Dim panel As New Panel()
			AssignPanel = panel
			panel.ApplyStyleSheetSkin(Me.Page)
			panel.ID = "AssignPanel"
			panel.CssClass = "ModalPopup"
			' Starts hidden so the panel does not show inline before the modal extender takes it
			' over as its popup.
			DirectCast(panel, IAttributeAccessor).SetAttribute("Style", "display: none;")
			Dim parser As IParserAccessor = panel
			' Content is added in document order: literal markup opens the wrappers and table,
			' then server controls are placed between literal fragments. Reordering the calls
			' reorders the HTML.
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div style=""border: solid 1px #A0A0A0;"">" & vbCrLf & "        "))
			Dim handlePanel As Panel = __BuildControlAssignPanelHandle()
			parser.AddParsedSubObject(handlePanel)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div style=""padding: 5px;"">" & vbCrLf & "        <br />" & vbCrLf & "            <table>" & vbCrLf & "                <tbody>" & vbCrLf & "                    "))
			Dim priorityRow As HtmlTableRow = __BuildControlSetPriorityPanel()
			parser.AddParsedSubObject(priorityRow)
			' This fragment comes from the string resource set in FrameworkInitialize, so it only
			' works if SetStringResourcePointer has run before the tree is built.
			parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(20704, 287, True))
			Dim assignList As DropDownList = __BuildControlAssignDropDownList()
			parser.AddParsedSubObject(assignList)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
			Dim compareValidator As CompareValidator = __BuildControlCompareValidator3()
			parser.AddParsedSubObject(compareValidator)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
			Dim searchExtender As AjaxControlToolkit.ListSearchExtender = __BuildControlListSearchExtender1()
			parser.AddParsedSubObject(searchExtender)
			' Closes the table cell, row and table opened earlier in the panel, then adds the
			' comments caption.
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </tbody>" & vbCrLf & "            </table>" & vbCrLf & "            <br />" & vbCrLf & "            Comments (optional):<br />" & vbCrLf & "            "))
			Dim commentsBox As TextBox = __BuildControlCommentsTextBox()
			parser.AddParsedSubObject(commentsBox)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br />" & vbCrLf & "            "))
			Dim okButton As Button = __BuildControlAssignButton()
			parser.AddParsedSubObject(okButton)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
			Dim cancelButton As Button = __BuildControlCancelAssignButton()
			parser.AddParsedSubObject(cancelButton)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
			Return panel
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Sub __BuildControlTree(ByVal __ctrl As controls_assignpopup_ascx)
			Dim proxy As ScriptManagerProxy = __BuildControlScriptManagerProxy1()
			Dim parser As IParserAccessor = __ctrl
			parser.AddParsedSubObject(proxy)
			Dim showButton As Button = __BuildControlShowAssignButton()
			parser.AddParsedSubObject(showButton)
			Dim hiddenButton As Button = __BuildControlHiddenShowAssignButton()
			parser.AddParsedSubObject(hiddenButton)
			Dim popupExtender As AjaxControlToolkit.ModalPopupExtender = __BuildControlAssignModalPopupExtender()
			parser.AddParsedSubObject(popupExtender)
			Dim panel As Panel = __BuildControlAssignPanel()
			parser.AddParsedSubObject(panel)
			' From here the control renders through __Render__control1 in place of the default
			' child rendering.
			__ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
		End Sub

		''' <summary>
		''' Renders children 0 to 4 by index, each followed by a line break. A child added beyond
		''' index 4 is never rendered, and with fewer than five children the indexer throws.
		''' </summary>
		Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
			parameterContainer.Controls(0).RenderControl(__w)
			__w.Write(vbCrLf)
			parameterContainer.Controls(1).RenderControl(__w)
			__w.Write(vbCrLf)
			parameterContainer.Controls(2).RenderControl(__w)
			__w.Write(vbCrLf)
			parameterContainer.Controls(3).RenderControl(__w)
			__w.Write(vbCrLf)
			parameterContainer.Controls(4).RenderControl(__w)
			__w.Write(vbCrLf)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Protected Overrides Sub FrameworkInitialize()
			MyBase.FrameworkInitialize()
			MyBase.SetStringResourcePointer(__stringResource, 0)
			__BuildControlTree(Me)
		End Sub
	End Class
End Namespace
