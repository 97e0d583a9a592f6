Namespace TicketDesk.Controls
    Public Class CloseTicketPopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As System.Web.UI.ScriptManagerProxy
        Protected WithEvents ShowCloseTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents CloseTicketModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents CloseTicketPanelHandle As System.Web.UI.WebControls.Panel
        Protected WithEvents CommentsTextBox As System.Web.UI.WebControls.TextBox
        Protected WithEvents CloseTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents CancelCloseTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents CloseTicketPanel As System.Web.UI.WebControls.Panel

        Public Property TicketId As Integer

        Protected Sub CloseTicketButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Using context As New Engine.Linq.TicketDataDataContext()
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                If Engine.TicketRules.ForCurrentUser(context).Close(ticket, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub
    End Class
End Namespace
