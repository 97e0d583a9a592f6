Namespace TicketDesk.Controls
    Public Class ForceCloseTicketPopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As System.Web.UI.ScriptManagerProxy
        Protected WithEvents ShowForceCloseTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents ForceCloseTicketModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ForceCloseTicketPanelHandle As System.Web.UI.WebControls.Panel
        Protected WithEvents CommentsRequiredValidator As System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents CommentsTextBox As System.Web.UI.WebControls.TextBox
        Protected WithEvents ForceCloseTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents CancelForceCloseTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents ForceCloseTicketPanel As System.Web.UI.WebControls.Panel

        Public Property TicketId As Integer

        Protected Sub ForceCloseTicketButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            If Not Page.IsValid Then
                ForceCloseTicketModalPopupExtender.Show()
                Return
            End If
            Using context As New Engine.Linq.TicketDataDataContext()
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                If Engine.TicketRules.ForCurrentUser(context).ForceClose(ticket, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub
    End Class
End Namespace
