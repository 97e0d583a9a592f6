Namespace TicketDesk.Controls
    Public Class TicketList
        Inherits UserControl

        Protected WithEvents PageSizeDropDownList As DropDownList
        Protected WithEvents TicketListView As ListView

        ' The tickets to list, given by the page on every request; they are sorted and bound at
        ' PreRender, after the sort, pager and page size postbacks have run.
        Public Property Tickets As List(Of Engine.Linq.Ticket)

        ' The column the header links sorted by last, and its direction.
        Private Property SortExpression As String
            Get
                Return CStr(ViewState("SortExpression"))
            End Get
            Set(ByVal value As String)
                ViewState("SortExpression") = value
            End Set
        End Property

        Private Property SortDescending As Boolean
            Get
                Return CBool(If(ViewState("SortDescending"), False))
            End Get
            Set(ByVal value As Boolean)
                ViewState("SortDescending") = value
            End Set
        End Property

        ' The pager in the list's layout (on a postback the layout is built again even when the list
        ' showed its empty data template).
        Private ReadOnly Property Pager As DataPager
            Get
                Return CType(TicketListView.FindControl("TicketListDataPager"), DataPager)
            End Get
        End Property

        Protected Sub Page_PreRender(ByVal sender As Object, ByVal e As EventArgs)
            Dim sorted As IEnumerable(Of Engine.Linq.Ticket) = Tickets
            If SortExpression IsNot Nothing Then
                Dim column As Reflection.PropertyInfo = GetType(Engine.Linq.Ticket).GetProperty(SortExpression)
                sorted = If(SortDescending, sorted.OrderByDescending(Function(t) column.GetValue(t, Nothing)), sorted.OrderBy(Function(t) column.GetValue(t, Nothing)))
            End If
            Dim list As List(Of Engine.Linq.Ticket) = sorted.ToList()
            ' The first page shows when the tickets no longer reach the page shown (another pick, or
            ' tickets closed since).
            Dim paging As IPageableItemContainer = TicketListView
            If paging.StartRowIndex > 0 AndAlso paging.StartRowIndex >= list.Count Then paging.SetPageProperties(0, paging.MaximumRows, False)
            TicketListView.DataSource = list
            TicketListView.DataBind()
        End Sub

        Protected Sub PageSizeDropDownList_Load(ByVal sender As Object, ByVal e As EventArgs)
            If Not IsPostBack Then PageSizeDropDownList.SelectedValue = CStr(HttpContext.Current.Profile.GetPropertyValue("TicketListPageSize"))
        End Sub

        ' Keeps the page size in the user's profile and shows the first page at that size.
        Protected Sub PageSizeDropDownList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim pageSize As Integer = CInt(PageSizeDropDownList.SelectedValue)
            HttpContext.Current.Profile.SetPropertyValue("TicketListPageSize", pageSize)
            HttpContext.Current.Profile.Save()
            Pager.SetPageProperties(0, pageSize, True)
        End Sub

        ' The direction shows beside the link of the sorted column only. It is written at the
        ' link's PreRender: a click on a header link is handled after the links have loaded.
        Protected Sub SortLinkLoading(ByVal sender As Object, ByVal e As EventArgs)
            AddHandler CType(sender, LinkButton).PreRender, AddressOf ShowSortDirection
        End Sub

        Private Sub ShowSortDirection(ByVal sender As Object, ByVal e As EventArgs)
            Dim link As LinkButton = CType(sender, LinkButton)
            Dim indicator As Label = CType(link.NamingContainer.FindControl("SortDirection" & link.CommandArgument), Label)
            indicator.Text = If(link.CommandArgument <> SortExpression, "", If(SortDescending, ChrW(&H25BC), ChrW(&H25B2)))
        End Sub

        ' The pager's PageSize is the profile's, set before the pager hands it to the list.
        Protected Sub TicketListDataPager_Load(ByVal sender As Object, ByVal e As EventArgs)
            CType(sender, DataPager).PageSize = CInt(HttpContext.Current.Profile.GetPropertyValue("TicketListPageSize"))
        End Sub

        ' Mono's ListView keeps no sort of its own for a list bound without a data source control,
        ' so the column and direction are kept here: a second click on a column turns it round.
        Private Sub TicketListView_Sorting(ByVal sender As Object, ByVal e As ListViewSortEventArgs) Handles TicketListView.Sorting
            SortDescending = (e.SortExpression = SortExpression AndAlso Not SortDescending)
            SortExpression = e.SortExpression
        End Sub

        ' A new sort shows its first page.
        Protected Sub TicketListView_Sorted(ByVal sender As Object, ByVal e As EventArgs)
            Pager.SetPageProperties(0, Pager.PageSize, True)
        End Sub
    End Class
End Namespace
