Namespace TicketDesk.Controls
    Public Class RequestMoreInfoPopup
        Inherits UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowMoreInfoButton As Button
        Protected WithEvents MoreInfoModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents MoreInfoPanelHandle As Panel
        Protected WithEvents CommentsRequiredValidator As RequiredFieldValidator
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents MoreInfoButton As Button
        Protected WithEvents CancelMoreInfoButton As Button
        Protected WithEvents MoreInfoPanel As Panel

        ''' <summary>
        ''' DisplayTicket sets this in its OnInit, before the click handler runs.
        ''' </summary>
        Public Property TicketId As Integer

        Protected Sub MoreInfoButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' When any validator fails, such as the one for the comments, the popup is shown again
            ' so its messages stay visible after the postback.
            If Not Page.IsValid Then
                MoreInfoModalPopupExtender.Show()
                Return
            End If
            Using context As New Engine.Linq.TicketDataDataContext()
                ' Single throws if no ticket has this id. The ticket is loaded into the same
                ' context that the rules object gets.
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                ' RequestMoreInfo receives the comment. The page reloads the ticket only when the
                ' rules report success.
                If Engine.TicketRules.ForCurrentUser(context).RequestMoreInfo(ticket, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub
    End Class
End Namespace
