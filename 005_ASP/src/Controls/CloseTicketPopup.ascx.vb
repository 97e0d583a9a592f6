Namespace TicketDesk.Controls
    Public Class CloseTicketPopup
        Inherits UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowCloseTicketButton As Button
        Protected WithEvents CloseTicketModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents CloseTicketPanelHandle As Panel
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents CloseTicketButton As Button
        Protected WithEvents CancelCloseTicketButton As Button
        Protected WithEvents CloseTicketPanel As Panel

        ''' <summary>
        ''' DisplayTicket sets this in its OnInit, before the click handler runs.
        ''' </summary>
        Public Property TicketId As Integer

        Protected Sub CloseTicketButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Using context As New Engine.Linq.TicketDataDataContext()
                ' Single throws if no ticket has this id. The ticket is loaded into the same
                ' context that the rules object gets.
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                ' Close receives only the comment. The page reloads the ticket only when the rules
                ' report success; otherwise it renders again as it is.
                If Engine.TicketRules.ForCurrentUser(context).Close(ticket, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub
    End Class
End Namespace
