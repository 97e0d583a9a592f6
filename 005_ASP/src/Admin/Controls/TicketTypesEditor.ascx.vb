Namespace TicketDesk.Admin.Controls
    Public Class TicketTypesEditor
        Inherits System.Web.UI.UserControl

        Protected WithEvents TicketTypesEditorScriptManagerProxy As ScriptManagerProxy
        Protected WithEvents TicketTypesOrderList As AjaxControlToolkit.ReorderList
        Protected WithEvents Message As Label
        Protected WithEvents TicketTypesEditorUpdatePanel As UpdatePanel

        Protected Sub TicketTypesOrderList_InsertCommand(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListCommandEventArgs)
        End Sub

        Protected Sub TicketTypesOrderList_ItemReorder(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListItemReorderEventArgs)
        End Sub

        Protected Sub TicketTypesOrderList_UpdateCommand(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListCommandEventArgs)
        End Sub
    End Class
End Namespace
