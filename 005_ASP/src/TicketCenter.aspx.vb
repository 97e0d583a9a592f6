Namespace TicketDesk
    Public Class TicketCenter
        Inherits Page

        Protected WithEvents StatusDropDownList As DropDownList
        Protected WithEvents StatusPanel As Panel
        Protected WithEvents CategoryDropDownList As DropDownList
        Protected WithEvents TagDropDownList As DropDownList
        Protected WithEvents TagsAndCategoriesPanel As Panel
        Protected WithEvents TicketList As ASP.controls_ticketlist_ascx

        ' Gives the ticket list the tickets of the view that ?View names (unassigned by default),
        ' on every request: the pickers' choices are read here, so their postbacks need no handler.
        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            Dim view As String = Request.QueryString("View")
            ' Each picker panel shows only for its own view.
            StatusPanel.Visible = (view = "status")
            TagsAndCategoriesPanel.Visible = (view = "tagsandcategories")
            Using context As New Engine.Linq.TicketDataDataContext()
                ' The lists are filled only on the first load of that view, because refilling them
                ' on a postback would add the items a second time.
                If TagsAndCategoriesPanel.Visible AndAlso Not IsPostBack Then
                    For Each category As Engine.Linq.SettingListItem In context.Categories
                        CategoryDropDownList.Items.Add(category.Name)
                    Next
                    ' Tags are listed once each, ignoring case, and sorted, in the same way as the
                    ' auto-complete service.
                    For Each tag As String In context.TicketTags.Select(Function(t) t.TagName).Distinct(StringComparer.OrdinalIgnoreCase).OrderBy(Function(t) t)
                        TagDropDownList.Items.Add(tag)
                    Next
                End If
                ' Typed as IEnumerable, so the Where calls below run in memory over all loaded
                ' tickets, where they can use StringComparison and the controls' values.
                Dim tickets As IEnumerable(Of Engine.Linq.Ticket) = context.Tickets
                Select Case view
                    Case "assigned"
                        ' Open tickets assigned to the current user, with names compared ignoring
                        ' case.
                        tickets = tickets.Where(Function(t) t.CurrentStatus <> Engine.TicketRules.Closed AndAlso String.Equals(t.AssignedTo, Engine.SecurityManager.CurrentUserName, StringComparison.OrdinalIgnoreCase))
                    Case "status"
                        ' Exact match on the chosen status value.
                        tickets = tickets.Where(Function(t) t.CurrentStatus = StatusDropDownList.SelectedValue)
                    Case "tagsandcategories"
                        ' "-" in a list picks nothing from it.
                        If CategoryDropDownList.SelectedValue <> "-" Then tickets = tickets.Where(Function(t) t.Category = CategoryDropDownList.SelectedValue)
                        If TagDropDownList.SelectedValue <> "-" Then
                            ' The ids of tickets carrying the chosen tag (ignoring case) are read
                            ' once into a list, and each ticket is then tested against that list.
                            Dim tagged As List(Of Integer) = context.TicketTags.Where(Function(t) String.Equals(t.TagName, TagDropDownList.SelectedValue, StringComparison.OrdinalIgnoreCase)).Select(Function(t) t.TicketId).ToList()
                            tickets = tickets.Where(Function(t) tagged.Contains(t.TicketId))
                        End If
                    Case Else
                        ' Default view: open tickets with no one assigned, where AssignedTo is
                        ' null or empty.
                        tickets = tickets.Where(Function(t) t.CurrentStatus <> Engine.TicketRules.Closed AndAlso String.IsNullOrEmpty(t.AssignedTo))
                End Select
                ' ToList runs the query before the context is disposed, and hands the list control
                ' plain objects.
                TicketList.Tickets = tickets.ToList()
            End Using
        End Sub
    End Class
End Namespace
