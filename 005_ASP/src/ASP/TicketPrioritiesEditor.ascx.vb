Namespace ASP

    ''' <summary>
    ''' Builds the priorities editor's children in code: a script manager proxy, and an update panel
    ''' whose template holds a ReorderList and a message label. The list's templates supply a drag
    ''' handle, a display row, an edit row and an insert row. The base class TicketPrioritiesEditor
    ''' uses the fields and handlers wired here.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class admin_controls_ticketprioritieseditor_ascx
        Inherits TicketDesk.Admin.Controls.TicketPrioritiesEditor

        ''' <summary>
        ''' Shared across all instances. It is set on first construction and not otherwise read in
        ''' this class.
        ''' </summary>
        Private Shared __initialized As Boolean

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            ' Records the control's app-relative path, which the framework uses for "~/"
            ' resolution.
            MyBase.AppRelativeVirtualPath = "~/Admin/Controls/TicketPrioritiesEditor.ascx"
            If Not admin_controls_ticketprioritieseditor_ascx.__initialized Then
                admin_controls_ticketprioritieseditor_ascx.__initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Throws InvalidCastException if the request's profile is not a ProfileCommon.
        ''' </summary>
        Protected ReadOnly Property Profile() As ProfileCommon
            Get
                Return CType(Me.Context.Profile, ProfileCommon)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlTicketPrioritiesEditorScriptManagerProxy() As ScriptManagerProxy
            ' A ScriptManagerProxy lets this user control add its script settings to the page's
            ' single ScriptManager, which is declared elsewhere.
            Dim proxy As New ScriptManagerProxy()
            Me.TicketPrioritiesEditorScriptManagerProxy = proxy
            proxy.ID = "TicketPrioritiesEditorScriptManagerProxy"
            Return proxy
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <div class=""DragHandle"">" & vbCrLf & "                                        &nbsp;</div>" & vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As Label
            ' Created fresh for every list row, so it is not stored in a field. Its text comes
            ' from the DataBinding handler below.
            Dim nameLabel As New Label()
            nameLabel.TemplateControl = Me
            nameLabel.ApplyStyleSheetSkin(Me.Page)
            nameLabel.ID = "PriorityName"
            AddHandler nameLabel.DataBinding, AddressOf Me.__DataBinding__control5
            Return nameLabel
        End Function

        Public Sub __DataBinding__control5(ByVal sender As Object, ByVal e As System.EventArgs)
            ' BindingContainer is the row. The base editor binds the list to a List(Of String), so
            ' each row's DataItem is one name, and Convert.ToString returns it unchanged. For a
            ' Nothing item, Convert.ToString returns an empty string.
            Dim target As Label = CType(sender, Label)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = System.Convert.ToString(container.DataItem, System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As ImageButton
            Dim editButton As New ImageButton()
            editButton.TemplateControl = Me
            editButton.ApplyStyleSheetSkin(Me.Page)
            ' Its "edit" command is the one the list reacts to by putting the row into edit mode,
            ' which then shows the edit template.
            editButton.ID = "RenamePriority"
            editButton.ToolTip = "Edit Priority"
            editButton.ImageUrl = "~/Controls/Images/edit.gif"
            editButton.CommandName = "edit"
            Return editButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control4(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim nameLabel As Label = Me.__BuildControl__control5()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim editButton As ImageButton = Me.__BuildControl__control6()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As TextBox
            ' TicketPrioritiesOrderList_UpdateCommand looks up this textbox by the ID
            ' "PriorityNameTextBox", so the ID must stay in step with that lookup.
            Dim nameTextBox As New TextBox()
            nameTextBox.ApplyStyleSheetSkin(Me.Page)
            nameTextBox.ID = "PriorityNameTextBox"
            AddHandler nameTextBox.DataBinding, AddressOf Me.__DataBinding__control9
            Return nameTextBox
        End Function

        Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Fills the edit box with the row's current name, so editing starts from the existing
            ' value.
            Dim target As TextBox = CType(sender, TextBox)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = System.Convert.ToString(container.DataItem, System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control10() As ImageButton
            ' The "update" command raises the list's UpdateCommand. The base class handles it by
            ' calling RenameItem with this row's index.
            Dim saveButton As New ImageButton()
            saveButton.ApplyStyleSheetSkin(Me.Page)
            saveButton.ID = "SavePriority"
            saveButton.ToolTip = "Save Priority"
            saveButton.ImageUrl = "~/Controls/Images/save.gif"
            saveButton.CommandName = "update"
            Return saveButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As Panel
            Dim groupPanel As New Panel()
            groupPanel.TemplateControl = Me
            groupPanel.ApplyStyleSheetSkin(Me.Page)
            groupPanel.ID = "ButtonGroupPanel"
            ' Pressing Enter in the textbox inside this panel submits through SavePriority, which
            ' runs the rename instead of some other button.
            groupPanel.DefaultButton = "SavePriority"
            Dim parser As IParserAccessor = groupPanel
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim nameTextBox As TextBox = Me.__BuildControl__control9()
            parser.AddParsedSubObject(nameTextBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim saveButton As ImageButton = Me.__BuildControl__control10()
            parser.AddParsedSubObject(saveButton)
            Return groupPanel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim groupPanel As Panel = Me.__BuildControl__control8()
            parser.AddParsedSubObject(groupPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control13() As TextBox
            ' The insert handler looks up this textbox by the ID "AddPriorityNameTextBox".
            Dim addTextBox As New TextBox()
            addTextBox.ApplyStyleSheetSkin(Me.Page)
            addTextBox.ID = "AddPriorityNameTextBox"
            Return addTextBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As Button
            ' The "insert" command raises the list's InsertCommand, which the base class passes to
            ' AddName.
            Dim addButton As New Button()
            addButton.ApplyStyleSheetSkin(Me.Page)
            addButton.ID = "AddPriority"
            addButton.Text = "Add"
            addButton.CommandName = "insert"
            Return addButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control12() As Panel
            Dim groupPanel As New Panel()
            groupPanel.TemplateControl = Me
            groupPanel.ApplyStyleSheetSkin(Me.Page)
            groupPanel.ID = "ButtonGroupPanel"
            ' Sends Enter in the add textbox to the Add button.
            groupPanel.DefaultButton = "AddPriority"
            Dim parser As IParserAccessor = groupPanel
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim addTextBox As TextBox = Me.__BuildControl__control13()
            parser.AddParsedSubObject(addTextBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim addButton As Button = Me.__BuildControl__control14()
            parser.AddParsedSubObject(addButton)
            Return groupPanel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim groupPanel As Panel = Me.__BuildControl__control12()
            parser.AddParsedSubObject(groupPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlTicketPrioritiesOrderList() As AjaxControlToolkit.ReorderList
            ' The list is stored in the inherited field. SettingListEditor reaches it through the
            ' OrderList property to bind data and to set EditItemIndex.
            Dim orderList As New AjaxControlToolkit.ReorderList()
            Me.TicketPrioritiesOrderList = orderList
            orderList.TemplateControl = Me
            orderList.ApplyStyleSheetSkin(Me.Page)
            orderList.DragHandleTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            ' No extract method is given, so the templates do not push values back. Because of
            ' this, the handlers read the textboxes themselves with FindControl.
            orderList.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4), Nothing)
            orderList.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7), Nothing)
            orderList.InsertItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11), Nothing)
            orderList.DragHandleAlignment = AjaxControlToolkit.ReorderHandleAlignment.Left
            orderList.CallbackCssStyle = "reorderListCallbackStyle"
            orderList.ID = "TicketPrioritiesOrderList"
            orderList.AllowReorder = True
            orderList.LayoutType = AjaxControlToolkit.ReorderListItemLayoutType.Table
            ' The insert row is shown at the top, and AddName also puts a new name at index 0, so
            ' a new name appears just under the row it was typed in.
            orderList.ItemInsertLocation = AjaxControlToolkit.ReorderListInsertLocation.Beginning
            orderList.ShowInsertItem = True
            ' A reorder posts back to the server, which raises ItemReorder so that MoveItem saves
            ' the new order and PreRender rebinds the list.
            orderList.PostBackOnReorder = True
            ' Each handler is removed before it is added, so it is attached exactly once. Each
            ' handler is a method of the base class.
            RemoveHandler orderList.ItemReorder, AddressOf MyBase.TicketPrioritiesOrderList_ItemReorder
            AddHandler orderList.ItemReorder, AddressOf MyBase.TicketPrioritiesOrderList_ItemReorder
            RemoveHandler orderList.InsertCommand, AddressOf MyBase.TicketPrioritiesOrderList_InsertCommand
            AddHandler orderList.InsertCommand, AddressOf MyBase.TicketPrioritiesOrderList_InsertCommand
            RemoveHandler orderList.UpdateCommand, AddressOf MyBase.TicketPrioritiesOrderList_UpdateCommand
            AddHandler orderList.UpdateCommand, AddressOf MyBase.TicketPrioritiesOrderList_UpdateCommand
            Return orderList
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlMessage() As Label
            Dim messageLabel As New Label()
            ' This label is shared by the base editor's Refused and Save methods: one writes
            ' refusal messages and the other clears them.
            Me.Message = messageLabel
            messageLabel.TemplateControl = Me
            messageLabel.ApplyStyleSheetSkin(Me.Page)
            messageLabel.ID = "Message"
            messageLabel.CssClass = "WarningText"
            Return messageLabel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <table>" & vbCrLf & "            <tbody>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td>" & vbCrLf & "                        <div class=""reorderList"" style=""width: 100%;"">" & vbCrLf & "                            "))
            Dim orderList As AjaxControlToolkit.ReorderList = Me.__BuildControlTicketPrioritiesOrderList()
            parser.AddParsedSubObject(orderList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim messageLabel As Label = Me.__BuildControlMessage()
            parser.AddParsedSubObject(messageLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </tbody>" & vbCrLf & "        </table>"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlTicketPrioritiesEditorUpdatePanel() As UpdatePanel
            ' During a partial postback, only this panel's content is refreshed, so reorder, add
            ' and rename replace just the list and the message.
            Dim editorPanel As New UpdatePanel()
            Me.TicketPrioritiesEditorUpdatePanel = editorPanel
            editorPanel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            editorPanel.ID = "TicketPrioritiesEditorUpdatePanel"
            Return editorPanel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As admin_controls_ticketprioritieseditor_ascx)
            ' Adds the proxy as child 0 and the update panel as child 1. The render method below
            ' reads the children by these indexes.
            Dim proxy As ScriptManagerProxy = Me.__BuildControlTicketPrioritiesEditorScriptManagerProxy()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(proxy)
            Dim editorPanel As UpdatePanel = Me.__BuildControlTicketPrioritiesEditorUpdatePanel()
            parser.AddParsedSubObject(editorPanel)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        ''' <summary>
        ''' Writes the proxy and the panel, each followed by a line break.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf)
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            ' The children are built right after base initialization, so they exist before later
            ' page events run.
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
