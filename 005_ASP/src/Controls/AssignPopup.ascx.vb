Namespace TicketDesk.Controls
    Public Class AssignPopup
        Inherits UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowAssignButton As Button
        Protected WithEvents HiddenShowAssignButton As Button
        Protected WithEvents AssignModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents AssignPanelHandle As Panel
        Protected WithEvents RequiredFieldValidator1 As RequiredFieldValidator
        Protected WithEvents PriorityList As RadioButtonList
        Protected WithEvents SetPriorityPanel As HtmlTableRow
        Protected WithEvents AssignDropDownList As DropDownList
        Protected WithEvents CompareValidator3 As CompareValidator
        Protected WithEvents ListSearchExtender1 As AjaxControlToolkit.ListSearchExtender
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents AssignButton As Button
        Protected WithEvents CancelAssignButton As Button
        Protected WithEvents AssignPanel As Panel

        ''' <summary>
        ''' DisplayTicket sets this in its OnInit, before any click reaches this control, and every
        ''' handler below looks the ticket up by it.
        ''' </summary>
        Public Property TicketId As Integer

        Protected Sub AssignButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' When validation fails, the popup is shown again so the user sees the validator
            ' messages instead of a closed dialog after the postback.
            If Not Page.IsValid Then
                AssignModalPopupExtender.Show()
                Return
            End If
            Using context As New Engine.Linq.TicketDataDataContext()
                ' Single throws if no ticket has this id. The ticket is loaded into the same
                ' context that the rules object gets, so the changes Assign makes are tracked
                ' there.
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                ' The redirect happens only when the rules report success, and it reloads the
                ' ticket view with the new state. When the result is False, the page simply
                ' renders again.
                If Engine.TicketRules.ForCurrentUser(context).Assign(ticket, AssignDropDownList.SelectedValue, PriorityList.SelectedValue, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub

        Protected Sub ShowAssignButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            AssignDropDownList.Items.Clear()
            ' "-" is the first entry, and because Items.Add(String) uses the text as the value,
            ' its value is "-" as well.
            AssignDropDownList.Items.Add("-")
            For Each user As String In Engine.SecurityManager.GetHelpDeskUsers()
                ' Each item shows the display name but posts back the user name as its value, and
                ' that value is what Assign receives.
                AssignDropDownList.Items.Add(New ListItem(Engine.SecurityManager.GetUserDisplayName(user), user))
            Next
            Using context As New Engine.Linq.TicketDataDataContext()
                ' The priority row, and its validator, only when the ticket has no priority yet.
                SetPriorityPanel.Visible = String.IsNullOrEmpty(context.Tickets.Single(Function(t) t.TicketId = TicketId).Priority)
                ' Priority names are bound only when the row is visible. Otherwise the radio list
                ' has no items and PriorityList.SelectedValue is an empty string when Assign gets
                ' it.
                If SetPriorityPanel.Visible Then
                    PriorityList.DataSource = context.Priorities.Select(Function(p) p.Name).ToList()
                    PriorityList.DataBind()
                End If
            End Using
            ' Show runs only after the lists are filled, so the popup opens with the items built
            ' on the server in this postback.
            AssignModalPopupExtender.Show()
        End Sub
    End Class
End Namespace
