Namespace TicketDesk.Controls
    Public Class DisplayTicket
        Inherits UserControl

        Protected WithEvents MessageLabel As Label
        Protected WithEvents TicketPanel As Panel
        Protected WithEvents TitleLiteral As Literal
        Protected WithEvents TicketIdLiteral As Literal
        Protected WithEvents TypeLiteral As Literal
        Protected WithEvents StatusLiteral As Literal
        Protected WithEvents CategoryLiteral As Literal
        Protected WithEvents OwnerLiteral As Literal
        Protected WithEvents PriorityLiteral As Literal
        Protected WithEvents AssignedToLiteral As Literal
        Protected WithEvents CreatedByLiteral As Literal
        Protected WithEvents CreatedDateLiteral As Literal
        Protected WithEvents LastUpdateByLiteral As Literal
        Protected WithEvents LastUpdateDateLiteral As Literal
        Protected WithEvents TagsLiteral As Literal
        Protected WithEvents DetailsLiteral As Literal
        Protected WithEvents AssignPopupControl As AssignPopup
        Protected WithEvents ChangeOwnedByPopupControl As ChangeOwnedByPopup
        Protected WithEvents ResolvePopupControl As ResolvePopup
        Protected WithEvents RequestMoreInfoPopupControl As RequestMoreInfoPopup
        Protected WithEvents CloseTicketPopupControl As CloseTicketPopup
        Protected WithEvents ForceCloseTicketPopupControl As ForceCloseTicketPopup
        Protected WithEvents ReOpenPopupControl As ReOpenPopup
        Protected WithEvents ChangeTagsPopupControl As ChangeTagsPopup
        Protected WithEvents ChangeDetailsPopupControl As ChangeDetailsPopup
        Protected WithEvents AttachmentsControl As Attachments
        Protected WithEvents HistoryRepeater As Repeater

        ''' <summary>
        ''' This is read in OnInit, so it must be set before then, for example as a markup
        ''' attribute. When it is False, every popup is hidden whatever the rules allow.
        ''' </summary>
        Public Property EnableEditControls As Boolean

        ''' <summary>
        ''' This is set in OnInit and stays Nothing when the id matches no ticket, which OnPreRender
        ''' uses to skip filling the fields.
        ''' </summary>
        Private ticket As Engine.Linq.Ticket

        ' Finds the ticket ?id=N and hands its id to the popups and the attachments before they
        ' load; each popup shows only when the user may use it.
        Protected Overrides Sub OnInit(ByVal e As EventArgs)
            MyBase.OnInit(e)
            Dim ticketId As Integer
            ' A missing or non-numeric id leaves ticketId at 0 because the result of TryParse is
            ' ignored. That normally finds no ticket and leads to the not-found message.
            Integer.TryParse(Request.QueryString("id"), ticketId)
            Using context As New Engine.Linq.TicketDataDataContext()
                ticket = context.Tickets.FirstOrDefault(Function(t) t.TicketId = ticketId)
                If ticket Is Nothing Then
                    MessageLabel.Text = "The ticket could not be found."
                    TicketPanel.Visible = False
                    ' Returning here leaves the TicketId of every popup and of the attachments
                    ' control at 0, and leaves the ticket field Nothing.
                    Return
                End If
                ' One rules object for the current user answers every Can check below against the
                ' same loaded ticket.
                Dim rules As Engine.TicketRules = Engine.TicketRules.ForCurrentUser(context)
                ' Each popup needs both switches: for example, with EnableEditControls True and
                ' CanAssign False, the assign popup is hidden. The same pattern holds for each
                ' line below.
                AssignPopupControl.Visible = EnableEditControls AndAlso rules.CanAssign(ticket)
                ChangeOwnedByPopupControl.Visible = EnableEditControls AndAlso rules.CanChangeOwner(ticket)
                ResolvePopupControl.Visible = EnableEditControls AndAlso rules.CanResolve(ticket)
                RequestMoreInfoPopupControl.Visible = EnableEditControls AndAlso rules.CanRequestMoreInfo(ticket)
                CloseTicketPopupControl.Visible = EnableEditControls AndAlso rules.CanClose(ticket)
                ForceCloseTicketPopupControl.Visible = EnableEditControls AndAlso rules.CanForceClose(ticket)
                ReOpenPopupControl.Visible = EnableEditControls AndAlso rules.CanReOpen(ticket)
                ChangeTagsPopupControl.Visible = EnableEditControls AndAlso rules.CanChangeTags(ticket)
                ChangeDetailsPopupControl.Visible = EnableEditControls AndAlso rules.CanChangeDetails(ticket)
            End Using
            ' The ids are set even for hidden popups. This happens in OnInit so that each popup's
            ' own PreRender and click handlers, which run later, can look the ticket up.
            AssignPopupControl.TicketId = ticketId
            ChangeOwnedByPopupControl.TicketId = ticketId
            ResolvePopupControl.TicketId = ticketId
            RequestMoreInfoPopupControl.TicketId = ticketId
            CloseTicketPopupControl.TicketId = ticketId
            ForceCloseTicketPopupControl.TicketId = ticketId
            ReOpenPopupControl.TicketId = ticketId
            ChangeTagsPopupControl.TicketId = ticketId
            ChangeDetailsPopupControl.TicketId = ticketId
            ' The attachments control filters and uploads by this id.
            AttachmentsControl.TicketId = ticketId
        End Sub

        ' Shows the ticket and its history, newest first (read now: an upload adds an entry).
        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            ' When the ticket was not found, the literals stay empty and only the message set in
            ' OnInit shows.
            If ticket Is Nothing Then Return
            ' These values come from the ticket loaded in OnInit. Every popup action that succeeds
            ' redirects, so changed fields are read again on the next request.
            TitleLiteral.Text = ticket.Title
            TicketIdLiteral.Text = ticket.TicketId.ToString()
            TypeLiteral.Text = ticket.Type
            StatusLiteral.Text = ticket.CurrentStatus
            CategoryLiteral.Text = ticket.Category
            ' User names for the owner, the assignee, the creator and the last updater are turned
            ' into display names by the security manager.
            OwnerLiteral.Text = Engine.SecurityManager.GetUserDisplayName(ticket.Owner)
            PriorityLiteral.Text = ticket.Priority
            AssignedToLiteral.Text = Engine.SecurityManager.GetUserDisplayName(ticket.AssignedTo)
            CreatedByLiteral.Text = Engine.SecurityManager.GetUserDisplayName(ticket.CreatedBy)
            CreatedDateLiteral.Text = ticket.CreatedDate.ToString()
            LastUpdateByLiteral.Text = Engine.SecurityManager.GetUserDisplayName(ticket.LastUpdateBy)
            LastUpdateDateLiteral.Text = ticket.LastUpdateDate.ToString()
            TagsLiteral.Text = ticket.TagList
            DetailsLiteral.Text = ticket.Details
            Using context As New Engine.Linq.TicketDataDataContext()
                ' Comments with the same CommentedDate are ordered by the higher CommentId first,
                ' so the order is stable. ToList loads the list before the context closes.
                HistoryRepeater.DataSource = context.TicketComments.Where(Function(c) c.TicketId = ticket.TicketId) _
                    .OrderByDescending(Function(c) c.CommentedDate).ThenByDescending(Function(c) c.CommentId).ToList()
                HistoryRepeater.DataBind()
            End Using
        End Sub
    End Class
End Namespace
