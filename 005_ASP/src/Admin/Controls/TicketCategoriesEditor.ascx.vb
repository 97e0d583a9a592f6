Namespace TicketDesk.Admin.Controls
    Public Class TicketCategoriesEditor
        Inherits System.Web.UI.UserControl

        Protected WithEvents TicketCategoriesEditorScriptManagerProxy As ScriptManagerProxy
        Protected WithEvents TicketCategoriesOrderList As AjaxControlToolkit.ReorderList
        Protected WithEvents Message As Label
        Protected WithEvents TicketCategoriesEditorUpdatePanel As UpdatePanel

        Protected Sub TicketCategoriesOrderList_InsertCommand(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListCommandEventArgs)
        End Sub

        Protected Sub TicketCategoriesOrderList_ItemReorder(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListItemReorderEventArgs)
        End Sub

        Protected Sub TicketCategoriesOrderList_UpdateCommand(ByVal sender As Object, ByVal e As AjaxControlToolkit.ReorderListCommandEventArgs)
        End Sub
    End Class
End Namespace
