Namespace TicketDesk
    Public Class NewTicket
        Inherits System.Web.UI.Page

        Protected WithEvents NewTicketForm As ASP.controls_ticketform_ascx
        Protected WithEvents CreateTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents MessageLabel As System.Web.UI.WebControls.Label

        Protected Sub CreateTicketButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
