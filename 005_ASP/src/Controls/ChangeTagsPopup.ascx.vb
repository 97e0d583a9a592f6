Namespace TicketDesk.Controls
    Public Class ChangeTagsPopup
        Inherits UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowChangeTagsButton As ImageButton
        Protected WithEvents ChangeTagsModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ChangeTagsPanelHandle As Panel
        Protected WithEvents TagPickerControl As TagPicker
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ChangeTagsButton As Button
        Protected WithEvents CancelChangeTagsButton As Button
        Protected WithEvents ChangeTagsPanel As Panel

        Public Property TicketId As Integer

        ' Opens with the ticket's current tags.
        Protected Sub Page_PreRender(ByVal sender As Object, ByVal e As EventArgs)
            ' The tags are loaded only on the first request. On a postback the picker keeps the
            ' text the user edited, and the click handler reads that text.
            If Not IsPostBack Then
                Using context As New Engine.Linq.TicketDataDataContext()
                    ' Single throws if no ticket has this id. TagList is passed on as the raw
                    ' comma-separated string.
                    TagPickerControl.TagList = context.Tickets.Single(Function(t) t.TicketId = TicketId).TagList
                End Using
            End If
        End Sub

        Protected Sub ChangeTagsButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Using context As New Engine.Linq.TicketDataDataContext()
                Dim ticket As Engine.Linq.Ticket = context.Tickets.Single(Function(t) t.TicketId = TicketId)
                ' The edited tag string and the comment go to ChangeTags. Only a True result
                ' redirects to a fresh view of the ticket.
                If Engine.TicketRules.ForCurrentUser(context).ChangeTags(ticket, TagPickerControl.TagList, CommentsTextBox.Text) Then Response.Redirect("~/ViewTicket.aspx?id=" & TicketId)
            End Using
        End Sub
    End Class
End Namespace
