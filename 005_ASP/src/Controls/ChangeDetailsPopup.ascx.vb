Namespace TicketDesk.Controls
    Public Class ChangeDetailsPopup
        Inherits UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowChangeDetailsButton As ImageButton
        Protected WithEvents ChangeDetailsModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ChangeDetailsPanelHandle As Panel
        Protected WithEvents EditDetailsControl As EditDetails
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ChangeDetailsButton As Button
        Protected WithEvents CancelChangeDetailsButton As Button
        Protected WithEvents ChangeDetailsPanel As Panel

        ''' <summary>
        ''' DisplayTicket sets this in its OnInit; the PreRender load and the click handler both
        ''' look the ticket up by it.
        ''' </summary>
        Public Property TicketId As Integer

        ' Opens with the ticket's current details.
        Protected Sub Page_PreRender(ByVal sender As Object, ByVal e As EventArgs)
            ' The details are loaded only on the first request. On a postback the editor keeps the
            ' text the user typed, which the click handler reads.
            If Not IsPostBack Then
                Using context As New Engine.Linq.TicketDataDataContext()
                    ' Single throws if no ticket has this id.
                    EditDetailsControl.Details = context.Tickets.Single(Function(t) t.TicketId = TicketId).Details
                End Using
            End If
        End Sub

        Protected Sub ChangeDetailsButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Using context As New Engine.Linq.TicketDataDataContext()
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                ' The edited details and the comment go to ChangeDetails. A True result redirects
                ' to a fresh view of the ticket, while False leaves the popup's postback to render
                ' the page again.
                If Engine.TicketRules.ForCurrentUser(context).ChangeDetails(ticket, EditDetailsControl.Details, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub
    End Class
End Namespace
