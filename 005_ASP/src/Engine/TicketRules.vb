Namespace TicketDesk.Engine
    ' The ticket actions for one user: who may do which action in which status (the Can
    ' functions), and the actions, which change the ticket, save it and write its history entry.
    ' An action the rules refuse (or a required choice or comment left out) changes nothing and
    ' returns False.
    Public Class TicketRules
        ''' <summary>
        ''' Stored in Tickets.CurrentStatus; every status test here compares exactly and
        ''' case-sensitively.
        ''' </summary>
        Public Const Active As String = "Active"
        Public Const MoreInfo As String = "More Info"
        Public Const Resolved As String = "Resolved"
        Public Const Closed As String = "Closed"

        ''' <summary>
        ''' Every action saves through this context, so its cached tables are cleared after each
        ''' one.
        ''' </summary>
        Private ReadOnly context As Linq.TicketDataDataContext
        Private ReadOnly userName As String
        ''' <summary>
        ''' Fixed at construction; the rules never check the roles again.
        ''' </summary>
        Private ReadOnly isStaff As Boolean

        Public Sub New(ByVal context As Linq.TicketDataDataContext, ByVal userName As String, ByVal isStaff As Boolean)
            Me.context = context
            Me.userName = userName
            Me.isStaff = isStaff
        End Sub

        ' The rules for the logged-in user.
        Public Shared Function ForCurrentUser(ByVal context As Linq.TicketDataDataContext) As TicketRules
            ' Reads the user and the staff role from the current HTTP request, so it needs one to
            ' run in.
            Return New TicketRules(context, SecurityManager.CurrentUserName, SecurityManager.IsHelpDeskStaff)
        End Function

        ''' <summary>
        ''' Staff may assign in any status, even Closed; the ticket is not looked at.
        ''' </summary>
        Public Function CanAssign(ByVal ticket As Linq.Ticket) As Boolean
            Return isStaff
        End Function

        Public Function CanChangeDetails(ByVal ticket As Linq.Ticket) As Boolean
            ' Example: an owner may still change the details of a Resolved ticket, but nobody may
            ' once it is Closed.
            Return (IsOwner(ticket) OrElse isStaff) AndAlso ticket.CurrentStatus <> Closed
        End Function

        Public Function CanChangeOwner(ByVal ticket As Linq.Ticket) As Boolean
            Return isStaff
        End Function

        Public Function CanChangeTags(ByVal ticket As Linq.Ticket) As Boolean
            ' No status test, so tags can change even on a Closed ticket.
            Return IsOwner(ticket) OrElse isStaff
        End Function

        Public Function CanResolve(ByVal ticket As Linq.Ticket) As Boolean
            ' Only the staff member the ticket is assigned to; another staff user gets False.
            Return IsAssignedStaff(ticket) AndAlso (ticket.CurrentStatus = Active OrElse ticket.CurrentStatus = MoreInfo)
        End Function

        Public Function CanRequestMoreInfo(ByVal ticket As Linq.Ticket) As Boolean
            Return IsAssignedStaff(ticket) AndAlso ticket.CurrentStatus = Active
        End Function

        Public Function CanClose(ByVal ticket As Linq.Ticket) As Boolean
            ' Only the owner, and only once the ticket is Resolved.
            Return IsOwner(ticket) AndAlso ticket.CurrentStatus = Resolved
        End Function

        Public Function CanForceClose(ByVal ticket As Linq.Ticket) As Boolean
            ' Any staff user on an Active or More Info ticket; a Resolved ticket is left for its
            ' owner's Close.
            Return isStaff AndAlso ticket.CurrentStatus <> Resolved AndAlso ticket.CurrentStatus <> Closed
        End Function

        Public Function CanReOpen(ByVal ticket As Linq.Ticket) As Boolean
            Return (IsOwner(ticket) OrElse isStaff) AndAlso (ticket.CurrentStatus = Resolved OrElse ticket.CurrentStatus = Closed)
        End Function

        ' Saves a new Active ticket owned and created by the user; returns its id. A blank title or
        ' details throws, with the message the form's validator shows.
        Public Function Create(ByVal ticket As Linq.Ticket) As Integer
            ' Checked before anything is set, so a refused ticket is neither changed nor saved.
            If String.IsNullOrWhiteSpace(ticket.Title) Then Throw New ArgumentException("Please enter a title.")
            If String.IsNullOrWhiteSpace(ticket.Details) Then Throw New ArgumentException("Please include some details.")
            ' One timestamp for CreatedDate, LastUpdateDate and the history entry.
            Dim now As DateTime = DateTime.Now
            ticket.CurrentStatus = Active
            ticket.Owner = userName
            ticket.CreatedBy = userName
            ticket.CreatedDate = now
            ticket.LastUpdateBy = userName
            ticket.LastUpdateDate = now
            ' InsertTicket sets TicketId, which the history entry needs; the ticket and its entry
            ' are saved in two separate transactions.
            context.InsertTicket(ticket)
            AddHistory(ticket, now, "created the ticket", Nothing)
            Return ticket.TicketId
        End Function

        ' A priority must be picked when the ticket has none.
        Public Function Assign(ByVal ticket As Linq.Ticket, ByVal assignTo As String, ByVal priority As String, ByVal comment As String) As Boolean
            ' Example: a ticket with no priority and priority "-" is refused; one whose Priority
            ' is already "High" keeps it when "-" is passed.
            If Not CanAssign(ticket) OrElse NotPicked(assignTo) OrElse (String.IsNullOrEmpty(ticket.Priority) AndAlso NotPicked(priority)) Then Return False
            ticket.AssignedTo = assignTo
            If Not NotPicked(priority) Then ticket.Priority = priority
            Return Save(ticket, "assigned the ticket to " & assignTo, comment)
        End Function

        Public Function ChangeDetails(ByVal ticket As Linq.Ticket, ByVal details As String, ByVal comment As String) As Boolean
            ' Blank details are refused; the comment may be left out.
            If Not CanChangeDetails(ticket) OrElse String.IsNullOrWhiteSpace(details) Then Return False
            ticket.Details = details
            Return Save(ticket, "changed the details", comment)
        End Function

        Public Function ChangeOwner(ByVal ticket As Linq.Ticket, ByVal owner As String, ByVal comment As String) As Boolean
            If Not CanChangeOwner(ticket) OrElse NotPicked(owner) Then Return False
            ticket.Owner = owner
            Return Save(ticket, "changed the owner to " & owner, comment)
        End Function

        Public Function ChangeTags(ByVal ticket As Linq.Ticket, ByVal tagList As String, ByVal comment As String) As Boolean
            If Not CanChangeTags(ticket) Then Return False
            ticket.TagList = tagList
            ' An empty tagList is accepted and clears every tag.
            Return Save(ticket, "changed the tags to " & tagList, comment)
        End Function

        Public Function Resolve(ByVal ticket As Linq.Ticket, ByVal comment As String) As Boolean
            ' AndAlso stops at a refused check, so SetStatus and its comment test run only when
            ' the action is allowed.
            Return CanResolve(ticket) AndAlso SetStatus(ticket, Resolved, "resolved the ticket", comment)
        End Function

        Public Function RequestMoreInfo(ByVal ticket As Linq.Ticket, ByVal comment As String) As Boolean
            Return CanRequestMoreInfo(ticket) AndAlso SetStatus(ticket, MoreInfo, "requested more information", comment)
        End Function

        ' The comment is optional here.
        Public Function Close(ByVal ticket As Linq.Ticket, ByVal comment As String) As Boolean
            ' The status is set here directly rather than through SetStatus, which would require a
            ' comment.
            If Not CanClose(ticket) Then Return False
            ticket.CurrentStatus = Closed
            Return Save(ticket, "closed the ticket", comment)
        End Function

        Public Function ForceClose(ByVal ticket As Linq.Ticket, ByVal comment As String) As Boolean
            Return CanForceClose(ticket) AndAlso SetStatus(ticket, Closed, "closed the ticket by force", comment)
        End Function

        Public Function ReOpen(ByVal ticket As Linq.Ticket, ByVal comment As String) As Boolean
            Return CanReOpen(ticket) AndAlso SetStatus(ticket, Active, "re-opened the ticket", comment)
        End Function

        ' Saves a file the user uploads now to the ticket, with its history entry.
        Public Sub AddAttachment(ByVal attachment As Linq.TicketAttachment)
            ' Uploader and time are stamped here; the caller fills TicketId, name, size, type and
            ' bytes.
            attachment.UploadedBy = userName
            attachment.UploadedDate = DateTime.Now
            context.InsertAttachment(attachment)
            ' The history entry reuses UploadedDate and has no comment text; the ticket's
            ' LastUpdate fields are not changed.
            context.InsertComment(New Linq.TicketComment With {.TicketId = attachment.TicketId, .CommentedBy = userName,
                .CommentedDate = attachment.UploadedDate, .CommentEvent = "added the attachment " & attachment.FileName})
        End Sub

        Private Function IsOwner(ByVal ticket As Linq.Ticket) As Boolean
            ' Case-insensitive, so "Alice" owns a ticket whose Owner is "alice".
            Return String.Equals(ticket.Owner, userName, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function IsAssignedStaff(ByVal ticket As Linq.Ticket) As Boolean
            Return isStaff AndAlso String.Equals(ticket.AssignedTo, userName, StringComparison.OrdinalIgnoreCase)
        End Function

        ' Nothing, "" and the lists' "-" item are no choice.
        Private Shared Function NotPicked(ByVal value As String) As Boolean
            Return String.IsNullOrEmpty(value) OrElse value = "-"
        End Function

        ' The status changes whose comment is required.
        Private Function SetStatus(ByVal ticket As Linq.Ticket, ByVal status As String, ByVal commentEvent As String, ByVal comment As String) As Boolean
            ' Refuses before the status is touched, so a missing comment leaves the ticket as it
            ' was.
            If String.IsNullOrWhiteSpace(comment) Then Return False
            ticket.CurrentStatus = status
            Return Save(ticket, commentEvent, comment)
        End Function

        Private Function Save(ByVal ticket As Linq.Ticket, ByVal commentEvent As String, ByVal comment As String) As Boolean
            ticket.LastUpdateBy = userName
            ticket.LastUpdateDate = DateTime.Now
            ' The ticket row is saved before its history entry, each in its own transaction.
            context.UpdateTicket(ticket)
            AddHistory(ticket, ticket.LastUpdateDate, commentEvent, comment)
            ' True whenever it is reached; a failed save surfaces as an exception, not as False.
            Return True
        End Function

        Private Sub AddHistory(ByVal ticket As Linq.Ticket, ByVal commentedDate As DateTime, ByVal commentEvent As String, ByVal comment As String)
            ' CommentedBy is always the rules' user, even when the change sets another owner or
            ' assignee.
            context.InsertComment(New Linq.TicketComment With {.TicketId = ticket.TicketId, .CommentedBy = userName,
                .CommentedDate = commentedDate, .CommentEvent = commentEvent, .Comment = comment})
        End Sub
    End Class
End Namespace
