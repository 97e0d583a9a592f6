
' The engine on a database each test makes through Database.EnsureCreated.
Public Class EngineTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder and database
    ''' through this string.
    ''' </summary>
    Private ReadOnly connectionString As String

    Public Sub New()
        ' |DataDirectory| in the connection string resolves to this app-domain value, so it must
        ' be set before EnsureCreated; the "engine-" plus GUID folder under the temp path keeps
        ' test runs apart.
        AppDomain.CurrentDomain.SetData("DataDirectory", IO.Path.Combine(IO.Path.GetTempPath(), "engine-" & Guid.NewGuid().ToString("N")))
        connectionString = "Data Source=|DataDirectory|/aspnetdb.sqlite"
        Database.EnsureCreated(connectionString)
    End Sub

    Private Function Rules(ByVal userName As String, ByVal isStaff As Boolean) As TicketRules
        ' A new context on each call, with staff status passed in directly, so no rule object
        ' carries entities cached from an earlier step.
        Return New TicketRules(New TicketDataDataContext(connectionString), userName, isStaff)
    End Function

    Private Function NewTicket() As Integer
        ' Created by "sam", not staff. The tag list tests clean-up: "printer, Office ,printer,"
        ' splits into "printer", " Office ", "printer" and an empty piece, which must come out as
        ' printer and Office.
        Return Rules("sam", False).Create(New Ticket With {.Title = "Printer", .Details = "It jams.", .Type = "Problem", .Category = "Hardware", .TagList = "printer, Office ,printer,"})
    End Function

    ' The ticket as saved, read by a new context.
    Private Function Load(ByVal id As Integer) As Ticket
        ' Read through a separate context, so the result is the stored row and not an object some
        ' rules context is still tracking.
        Return New TicketDataDataContext(connectionString).Tickets.Single(Function(t) t.TicketId = id)
    End Function

    Private Function LastEntry(ByVal id As Integer) As TicketComment
        ' The entry with the highest CommentId counts as the newest.
        Return New TicketDataDataContext(connectionString).TicketComments.Where(Function(c) c.TicketId = id).OrderBy(Function(c) c.CommentId).Last()
    End Function

    ' The tag list is saved as tags: trimmed, without blanks or repeats.
    <Fact>
    Public Sub ANewTicketIsSavedWithItsTags()
        Dim id As Integer = NewTicket()
        ' Expects the first-seen order: the repeated "printer" is dropped, not moved to the end.
        Assert.Equal({"printer", "Office"}, New TicketDataDataContext(connectionString).TicketTags.Where(Function(t) t.TicketId = id).Select(Function(t) t.TagName).ToArray())
    End Sub

    <Fact>
    Public Sub StatusChangesFollowWhoAndWhen()
        Dim id As Integer = NewTicket()
        Dim owner As TicketRules = Rules("sam", False)
        Dim assigned As TicketRules = Rules("hal", True)
        Dim otherStaff As TicketRules = Rules("ida", True)
        ' sam created the ticket; hal and ida are staff, and hal will be assigned; zed is neither
        ' owner nor staff.
        Dim stranger As TicketRules = Rules("zed", False)

        ' Assign: staff only; a user and, while the ticket has none, a priority must be picked.
        Assert.False(owner.Assign(Load(id), "hal", "High", ""))
        ' A user of "-" and a priority of "-" are each refused even for staff.
        Assert.False(assigned.Assign(Load(id), "-", "High", ""))
        Assert.False(assigned.Assign(Load(id), "hal", "-", ""))
        Assert.True(assigned.Assign(Load(id), "hal", "High", "mine"))
        Assert.Equal({"hal", "High"}, {Load(id).AssignedTo, Load(id).Priority})
        ' The assignment writes a log entry naming the acting staff member, the event text and the
        ' comment given.
        Assert.Equal({"hal", "assigned the ticket to hal", "mine"}, {LastEntry(id).CommentedBy, LastEntry(id).CommentEvent, LastEntry(id).Comment})

        ' Active: only the assigned staff member resolves or asks for more info, with a comment;
        ' nobody closes; staff force close.
        Assert.False(otherStaff.Resolve(Load(id), "done"))
        Assert.False(owner.RequestMoreInfo(Load(id), "which?"))
        ' An empty comment is refused even for the assigned staff member.
        Assert.False(assigned.RequestMoreInfo(Load(id), ""))
        Assert.False(owner.Close(Load(id), ""))
        Assert.False(owner.ReOpen(Load(id), "again"))
        Assert.True(otherStaff.CanForceClose(Load(id)))
        ' Force close is open to any staff member, not to the owner.
        Assert.False(owner.CanForceClose(Load(id)))
        Assert.True(assigned.RequestMoreInfo(Load(id), "which model?"))
        Assert.Equal("More Info", Load(id).CurrentStatus)

        ' More Info: resolvable, not again more info.
        Assert.False(assigned.RequestMoreInfo(Load(id), "still?"))
        Assert.True(assigned.Resolve(Load(id), "new drum"))
        ' Resolve records the acting user as the last updater.
        Assert.Equal({"Resolved", "hal"}, {Load(id).CurrentStatus, Load(id).LastUpdateBy})
        Assert.Equal({"resolved the ticket", "new drum"}, {LastEntry(id).CommentEvent, LastEntry(id).Comment})

        ' Resolved: the owner closes, staff cannot force close; staff or the owner re-open.
        Assert.False(otherStaff.ForceClose(Load(id), "dup"))
        ' Only the owner closes a resolved ticket; the assigned staff member cannot.
        Assert.False(assigned.Close(Load(id), ""))
        Assert.True(otherStaff.CanReOpen(Load(id)))
        Assert.True(owner.Close(Load(id), ""))
        Assert.Equal("Closed", Load(id).CurrentStatus)

        ' Closed: no one changes the details; a stranger cannot re-open; a comment is required.
        Assert.False(owner.ChangeDetails(Load(id), "More.", ""))
        Assert.False(stranger.ReOpen(Load(id), "again"))
        Assert.False(owner.ReOpen(Load(id), ""))
        ' The owner, with a non-empty comment, re-opens a closed ticket and puts it back to
        ' Active.
        Assert.True(owner.ReOpen(Load(id), "jams again"))
        Assert.Equal("Active", Load(id).CurrentStatus)

        Assert.False(otherStaff.ForceClose(Load(id), ""))
        ' Force close also needs a comment; the acting staff member is recorded as the last
        ' updater.
        Assert.True(otherStaff.ForceClose(Load(id), "replaced"))
        Assert.Equal({"Closed", "ida"}, {Load(id).CurrentStatus, Load(id).LastUpdateBy})
    End Sub

    <Fact>
    Public Sub DetailsOwnerAndTagsChangeForThoseAllowed()
        Dim id As Integer = NewTicket()
        Dim owner As TicketRules = Rules("sam", False)
        Dim staff As TicketRules = Rules("hal", True)
        Dim stranger As TicketRules = Rules("zed", False)

        Assert.False(stranger.ChangeDetails(Load(id), "Mine.", ""))
        Assert.True(owner.ChangeDetails(Load(id), "It jams daily.", ""))
        Assert.True(staff.ChangeDetails(Load(id), "Tray 2 jams.", ""))
        ' The last permitted edit wins: staff may change details of a ticket they do not own.
        Assert.Equal("Tray 2 jams.", Load(id).Details)

        Assert.False(stranger.ChangeTags(Load(id), "zed", ""))
        Assert.True(owner.ChangeTags(Load(id), "paper", ""))
        ' A tag change replaces the old tags instead of adding to them, so only "paper" remains.
        Assert.Equal({"paper"}, New TicketDataDataContext(connectionString).TicketTags.Where(Function(t) t.TicketId = id).Select(Function(t) t.TagName).ToArray())
        Assert.True(staff.ChangeTags(Load(id), "paper, tray", ""))
        ' The tag list is stored as entered, e.g. "paper, tray".
        Assert.Equal("paper, tray", Load(id).TagList)

        Assert.False(owner.ChangeOwner(Load(id), "zed", ""))
        Assert.False(staff.ChangeOwner(Load(id), "-", ""))
        Assert.True(staff.ChangeOwner(Load(id), "zed", "his printer"))
        Assert.Equal("zed", Load(id).Owner)
        ' Only staff may change the owner, and "-" is refused as a new owner; the change writes
        ' its own log entry.
        Assert.Equal({"changed the owner to zed", "his printer"}, {LastEntry(id).CommentEvent, LastEntry(id).Comment})
    End Sub
End Class
