Namespace TicketDesk.Admin.Controls
    ''' <summary>
    ''' Points the shared setting-list editor at the "Priorities" list. It supplies the list and
    ''' message label declared in markup and passes each list event to the matching base method.
    ''' </summary>
    Public Class TicketPrioritiesEditor
        Inherits SettingListEditor

        Protected WithEvents TicketPrioritiesEditorScriptManagerProxy As ScriptManagerProxy
        Protected WithEvents TicketPrioritiesOrderList As AjaxControlToolkit.ReorderList
        Protected WithEvents Message As Label
        Protected WithEvents TicketPrioritiesEditorUpdatePanel As UpdatePanel

        Public Sub New()
            MyBase.New("Priorities")
        End Sub

        Protected Overrides ReadOnly Property OrderList As AjaxControlToolkit.ReorderList
            Get
                ' Lets the base class bind and edit the priorities list.
                Return TicketPrioritiesOrderList
            End Get
        End Property

        Protected Overrides ReadOnly Property MessageLabel As Label
            Get
                ' Shared by the base class's refusal and save messages.
                Return Message
            End Get
        End Property

        Protected Sub TicketPrioritiesOrderList_InsertCommand(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListCommandEventArgs)
            ' Reads the new name from the insert row's "AddPriorityNameTextBox". If no control has
            ' that ID, the CType result is Nothing and reading .Text throws.
            AddName(CType(e.Item.FindControl("AddPriorityNameTextBox"), TextBox).Text)
        End Sub

        Protected Sub TicketPrioritiesOrderList_ItemReorder(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListItemReorderEventArgs)
            ' The list's old and new positions are passed on unchanged as indexes into the stored
            ' names.
            MoveItem(e.OldIndex, e.NewIndex)
        End Sub

        Protected Sub TicketPrioritiesOrderList_UpdateCommand(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListCommandEventArgs)
            ' The row index matches the name's position, because PreRender binds the list in
            ' ReadNames order.
            RenameItem(e.Item.ItemIndex, CType(e.Item.FindControl("PriorityNameTextBox"), TextBox).Text)
        End Sub
    End Class
End Namespace
