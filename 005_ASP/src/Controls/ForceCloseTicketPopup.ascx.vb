Namespace TicketDesk.Controls
    Public Class ForceCloseTicketPopup
        Inherits UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowForceCloseTicketButton As Button
        Protected WithEvents ForceCloseTicketModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ForceCloseTicketPanelHandle As Panel
        Protected WithEvents CommentsRequiredValidator As RequiredFieldValidator
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ForceCloseTicketButton As Button
        Protected WithEvents CancelForceCloseTicketButton As Button
        Protected WithEvents ForceCloseTicketPanel As Panel

        ''' <summary>
        ''' DisplayTicket sets this in its OnInit, before the click handler runs.
        ''' </summary>
        Public Property TicketId As Integer

        Protected Sub ForceCloseTicketButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' When any validator on the page fails, such as the one for the comments, the popup is
            ' shown again so its messages stay visible after the postback.
            If Not Page.IsValid Then
                ForceCloseTicketModalPopupExtender.Show()
                Return
            End If
            Using context As New Engine.Linq.TicketDataDataContext()
                ' Single throws if no ticket has this id. The ticket is loaded into the same
                ' context that the rules object receives.
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                ' ForceClose receives only the comment. The ticket view reloads only when it
                ' returns True; otherwise the page renders again as it is.
                If Engine.TicketRules.ForCurrentUser(context).ForceClose(ticket, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub
    End Class
End Namespace
