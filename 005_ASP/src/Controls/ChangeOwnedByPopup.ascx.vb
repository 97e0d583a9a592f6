Namespace TicketDesk.Controls
    Public Class ChangeOwnedByPopup
        Inherits UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowChangeOwnedByButton As ImageButton
        Protected WithEvents HiddenShowChangeOwnedByButton As Button
        Protected WithEvents ChangeOwnedByModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ChangeOwnedByPanelHandle As Panel
        Protected WithEvents ChangeOwnedByDropDownList As DropDownList
        Protected WithEvents CompareValidator3 As CompareValidator
        Protected WithEvents ListSearchExtender1 As AjaxControlToolkit.ListSearchExtender
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ChangeOwnedByButton As Button
        Protected WithEvents CancelChangeOwnedByButton As Button
        Protected WithEvents ChangeOwnedByPanel As Panel

        ''' <summary>
        ''' DisplayTicket sets this in its OnInit, before the click handlers below run.
        ''' </summary>
        Public Property TicketId As Integer

        Protected Sub ChangeOwnedByButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' When validation fails, the popup is shown again so the validator messages stay
            ' visible after the postback.
            If Not Page.IsValid Then
                ChangeOwnedByModalPopupExtender.Show()
                Return
            End If
            Using context As New Engine.Linq.TicketDataDataContext()
                ' Single throws if no ticket has this id. The ticket belongs to the same context
                ' as the rules object, so ChangeOwner works on a tracked entity.
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                ' The posted value is a user name from the list built when the popup opened. The
                ' page reloads the ticket only when ChangeOwner returns True.
                If Engine.TicketRules.ForCurrentUser(context).ChangeOwner(ticket, ChangeOwnedByDropDownList.SelectedValue, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub

        Protected Sub ShowChangeOwnedByButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' The list is rebuilt each time the popup opens. "-" goes first, and its value is also
            ' "-" because Items.Add(String) uses the text as the value.
            ChangeOwnedByDropDownList.Items.Clear()
            ChangeOwnedByDropDownList.Items.Add("-")
            ' The choices here are ticket submitters, not the help desk users that the assign
            ' popup offers.
            For Each user As String In Engine.SecurityManager.GetTicketSubmitterUsers()
                ' Each item shows the display name and carries the user name as its value.
                ChangeOwnedByDropDownList.Items.Add(New ListItem(Engine.SecurityManager.GetUserDisplayName(user), user))
            Next
            ' The popup opens after the list is filled, so it shows the items built in this
            ' postback.
            ChangeOwnedByModalPopupExtender.Show()
        End Sub
    End Class
End Namespace
