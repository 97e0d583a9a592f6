Namespace TicketDesk
    Public Class NewTicket
        Inherits Page

        Protected WithEvents NewTicketForm As ASP.controls_ticketform_ascx
        Protected WithEvents CreateTicketButton As Button
        Protected WithEvents MessageLabel As Label

        Protected Sub CreateTicketButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            If Not IsValid Then Return
            Dim ticketId As Integer
            Try
                Using context As New Engine.Linq.TicketDataDataContext()
                    ' The form's ticket is created under the current user's rules, and Create
                    ' returns the new ticket's id for the redirect.
                    ticketId = Engine.TicketRules.ForCurrentUser(context).Create(NewTicketForm.GetTicket())
                End Using
            Catch ex As Exception
                ' Any failure keeps the user on the page with its message shown.
                MessageLabel.Text = "The ticket could not be created: " & ex.Message
                Return
            End Try
            ' The redirect sits outside the Try because Response.Redirect ends the response by
            ' throwing, and the Catch would otherwise report that as a failure.
            Response.Redirect("ViewTicket.aspx?id=" & ticketId)
        End Sub
    End Class
End Namespace
