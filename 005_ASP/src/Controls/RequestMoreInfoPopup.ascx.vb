Namespace TicketDesk.Controls
    Public Class RequestMoreInfoPopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As System.Web.UI.ScriptManagerProxy
        Protected WithEvents ShowMoreInfoButton As System.Web.UI.WebControls.Button
        Protected WithEvents MoreInfoModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents MoreInfoPanelHandle As System.Web.UI.WebControls.Panel
        Protected WithEvents CommentsRequiredValidator As System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents CommentsTextBox As System.Web.UI.WebControls.TextBox
        Protected WithEvents MoreInfoButton As System.Web.UI.WebControls.Button
        Protected WithEvents CancelMoreInfoButton As System.Web.UI.WebControls.Button
        Protected WithEvents MoreInfoPanel As System.Web.UI.WebControls.Panel

        Public Property TicketId As Integer

        Protected Sub MoreInfoButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            If Not Page.IsValid Then
                MoreInfoModalPopupExtender.Show()
                Return
            End If
            Using context As New Engine.Linq.TicketDataDataContext()
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                If Engine.TicketRules.ForCurrentUser(context).RequestMoreInfo(ticket, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub
    End Class
End Namespace
