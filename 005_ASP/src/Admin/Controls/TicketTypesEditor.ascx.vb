Namespace TicketDesk.Admin.Controls
    ''' <summary>
    ''' Points the shared setting-list editor at the "TicketTypes" list. It supplies the list and
    ''' message label declared in markup and passes each list event to the matching base method.
    ''' </summary>
    Public Class TicketTypesEditor
        Inherits SettingListEditor

        Protected WithEvents TicketTypesEditorScriptManagerProxy As ScriptManagerProxy
        Protected WithEvents TicketTypesOrderList As AjaxControlToolkit.ReorderList
        Protected WithEvents Message As Label
        Protected WithEvents TicketTypesEditorUpdatePanel As UpdatePanel

        Public Sub New()
            MyBase.New("TicketTypes")
        End Sub

        Protected Overrides ReadOnly Property OrderList As AjaxControlToolkit.ReorderList
            Get
                ' Lets the base class bind and edit the ticket types list.
                Return TicketTypesOrderList
            End Get
        End Property

        Protected Overrides ReadOnly Property MessageLabel As Label
            Get
                ' Shared by the base class's refusal and save messages.
                Return Message
            End Get
        End Property

        Protected Sub TicketTypesOrderList_InsertCommand(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListCommandEventArgs)
            ' Reads the new name from the insert row's "AddTypeNameTextBox". If no control has
            ' that ID, the CType result is Nothing and reading .Text throws.
            AddName(CType(e.Item.FindControl("AddTypeNameTextBox"), TextBox).Text)
        End Sub

        Protected Sub TicketTypesOrderList_ItemReorder(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListItemReorderEventArgs)
            ' The list's old and new positions are passed on unchanged as indexes into the stored
            ' names.
            MoveItem(e.OldIndex, e.NewIndex)
        End Sub

        Protected Sub TicketTypesOrderList_UpdateCommand(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListCommandEventArgs)
            ' The row index matches the name's position, because PreRender binds the list in
            ' ReadNames order.
            RenameItem(e.Item.ItemIndex, CType(e.Item.FindControl("TypeNameTextBox"), TextBox).Text)
        End Sub
    End Class
End Namespace
