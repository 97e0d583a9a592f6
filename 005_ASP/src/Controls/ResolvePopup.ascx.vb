Namespace TicketDesk.Controls
    Public Class ResolvePopup
        Inherits UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowResolveButton As Button
        Protected WithEvents ResolveModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ResolvePanelHandle As Panel
        Protected WithEvents CommentsRequiredValidator As RequiredFieldValidator
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ResolveButton As Button
        Protected WithEvents CancelResolveButton As Button
        Protected WithEvents ResolvePanel As Panel

        ''' <summary>
        ''' DisplayTicket sets this in its OnInit, before the click handler runs.
        ''' </summary>
        Public Property TicketId As Integer

        Protected Sub ResolveButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' When any validator fails, such as the one for the comments, the popup is shown again
            ' so its messages stay visible after the postback.
            If Not Page.IsValid Then
                ResolveModalPopupExtender.Show()
                Return
            End If
            Using context As New Engine.Linq.TicketDataDataContext()
                ' Single throws if no ticket has this id. The ticket is loaded into the same
                ' context that the rules object gets.
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                ' Resolve receives the comment. Only a True result redirects to a fresh view of
                ' the ticket.
                If Engine.TicketRules.ForCurrentUser(context).Resolve(ticket, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub
    End Class
End Namespace
