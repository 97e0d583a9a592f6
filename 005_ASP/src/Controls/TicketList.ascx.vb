Namespace TicketDesk.Controls
    Public Class TicketList
        Inherits System.Web.UI.UserControl

        Protected WithEvents PageSizeDropDownList As DropDownList
        Protected WithEvents TicketListView As ListView

        Protected Sub PageSizeDropDownList_Load(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Protected Sub PageSizeDropDownList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Protected Sub SortLinkLoading(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Protected Sub TicketListDataPager_Load(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Protected Sub TicketListView_Sorted(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
