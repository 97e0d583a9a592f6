' Ticket actions (jobs 7-15): the popups on ViewTicket.aspx, used by the submitter who owns a
' new ticket and by a help-desk staff member.
<Collection("Site")>
Public Class TicketActionTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own owner, staff member
    ''' and ticket through the constructor below.
    ''' </summary>
    Private ReadOnly site As SiteFixture
    Private ReadOnly owner As Browser
    Private ReadOnly staff As Browser
    Private ReadOnly ownerName As String
    Private ReadOnly staffName As String
    Private ReadOnly ticketPath As String

    ' A new submitter, a new staff member (made staff by the administrator) and a new ticket of
    ' the submitter's with no priority.
    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
        ' The suffix is the first 8 hex digits of a new GUID. It keeps user names and the ticket
        ' title apart from those of other tests sharing the site's database.
        Dim suffix As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        ownerName = "own" & suffix
        staffName = "staff" & suffix
        owner = Register(ownerName)
        staff = Register(staffName)
        Dim admin As New Browser(site)
        admin.LogIn("admin", "admin123")
        admin.Get("/Admin/UserRoles.aspx")
        ' Selects the staff user in UserListBox, naming the list itself as the postback target, so
        ' the page shows that user's role boxes.
        admin.PostBack(New Dictionary(Of String, String) From {{"UserListBox", staffName}}, Nothing, admin.Field("UserListBox"))
        ' Takes the name attribute of the input that sits right before the label reading HelpDesk.
        Dim box As String = Regex.Match(admin.Html, "name=""([^""]*)""[^>]*/><label for=""[^""]*"">HelpDesk<").Groups(1).Value
        ' Posts that box as checked and names it as the target, giving the staff user the HelpDesk
        ' role.
        admin.PostBack(New Dictionary(Of String, String) From {{box, "HelpDesk"}}, Nothing, box)
        owner.Get("/NewTicket.aspx")
        owner.PostBack(New Dictionary(Of String, String) From {{"TitleTextBox", "Printer " & suffix}, {"DetailsTextBox", "It jams."}}, "CreateTicketButton")
        ' The create post ends on the new ticket's page, and its path and query are kept so each
        ' action can reload the ticket.
        ticketPath = New Uri(owner.Url).PathAndQuery
    End Sub

    ''' <summary>
    ''' Each user has a Browser of their own, so their logins stay apart. All share the password
    ''' "secret1!", which the second staff login relies on.
    ''' </summary>
    Private Function Register(ByVal name As String) As Browser
        Dim browser As New Browser(site)
        browser.Register(name, "Name " & name, "secret1!")
        Return browser
    End Function

    ' The ticket's history, newest first: "who event: comment".
    Private Shared Function History(ByVal browser As Browser) As String()
        ' Cutting at the History heading keeps bold text earlier on the page out of the matches.
        ' If the heading is missing, IndexOf gives -1 and Substring throws, failing the test.
        Dim html As String = browser.Html.Substring(browser.Html.IndexOf(">History<"))
        ' Group 1 is the bold user name and group 2 the event text up to " -". Singleline lets the
        ' lazy .*? cross lines to the next div, whose trimmed text is the comment. So a created
        ' entry with a blank div becomes "Name ownX created the ticket: ".
        Return Regex.Matches(html, "<b>([^<]*)</b>\s*(.*?) -\s.*?<div[^>]*>([^<]*)</div>", RegexOptions.Singleline).Cast(Of Match)().
            Select(Function(m) m.Groups(1).Value & " " & m.Groups(2).Value & ": " & m.Groups(3).Value.Trim()).ToArray()
    End Function

    ' Opens the ticket and posts the popup's action button with the comment and other values.
    Private Sub Act(ByVal browser As Browser, ByVal popup As String, ByVal button As String, ByVal comment As String, Optional ByVal values As Dictionary(Of String, String) = Nothing)
        browser.Get(ticketPath)
        values = If(values, New Dictionary(Of String, String))
        ' The comment field's key is the popup name plus "$CommentsTextBox", for example
        ' "ResolvePopupControl$CommentsTextBox". It overwrites any such key and adds it to the
        ' caller's dictionary.
        values(popup & "$CommentsTextBox") = comment
        browser.PostBack(values, button)
    End Sub

    <Fact>
    Public Sub StaffAndOwnerTakeTheTicketThroughEachAction()
        ' Pages and history show the display name, "Name " plus the user name, while the drop-down
        ' lists take the user name itself.
        Dim o As String = "Name " & ownerName, s As String = "Name " & staffName
        staff.Get(ticketPath)
        ' Opens the assign popup first so its fields are on the page for the next post.
        staff.PostBack(Nothing, "_ShowAssignButton")
        ' The priority list's full field name is read from the page because the ticket has no
        ' priority yet.
        staff.PostBack(New Dictionary(Of String, String) From {{"AssignDropDownList", staffName}, {staff.Field("PriorityList"), "High"}, {"AssignPopupControl$CommentsTextBox", "On it."}}, "_AssignButton")
        Assert.Contains("Priority: High", staff.Text())
        Assert.Contains("Assigned to: " & s, staff.Text())

        Act(staff, "RequestMoreInfoPopupControl", "_MoreInfoButton", "Which printer?")
        Assert.Contains("Status: More Info", staff.Text())

        ' An empty comment here still makes a history entry, with no text after the colon.
        Act(owner, "ChangeDetailsPopupControl", "_ChangeDetailsButton", "", New Dictionary(Of String, String) From {{"DetailsTextBox", "The one by the door."}})
        Assert.Contains(">The one by the door.</div>", owner.Html)
        Act(owner, "ChangeTagsPopupControl", "_ChangeTagsButton", "Tagged.", New Dictionary(Of String, String) From {{"TagsTextBox", "printer, jam"}})
        Assert.Contains("Tags: printer, jam", owner.Text())

        ' The history check at the end depends on this exact order of status changes.
        Act(staff, "ResolvePopupControl", "_ResolveButton", "Cleaned the roller.")
        Assert.Contains("Status: Resolved", staff.Text())
        Act(owner, "ReOpenPopupControl", "_ReOpenButton", "Still jams.")
        Assert.Contains("Status: Active", owner.Text())
        Act(staff, "ForceCloseTicketPopupControl", "_ForceCloseTicketButton", "Duplicate.")
        Assert.Contains("Status: Closed", staff.Text())
        Act(staff, "ReOpenPopupControl", "_ReOpenButton", "Not a duplicate.")
        Assert.Contains("Status: Active", staff.Text())
        Act(staff, "ResolvePopupControl", "_ResolveButton", "New roller.")
        Assert.Contains("Status: Resolved", staff.Text())
        Act(owner, "CloseTicketPopupControl", "_CloseTicketButton", "")
        Assert.Contains("Status: Closed", owner.Text())

        staff.Get(ticketPath)
        staff.PostBack(Nothing, "_ShowChangeOwnedByButton")
        staff.PostBack(New Dictionary(Of String, String) From {{"ChangeOwnedByDropDownList", staffName}}, "_ChangeOwnedByButton")
        Assert.Contains("Owned by: " & s, staff.Text())

        ' The ticket has a priority now: no priority row, none to pick.
        staff.PostBack(Nothing, "_ShowAssignButton")
        ' Now that a priority is set, Field is expected to find no priority list and return empty
        ' text.
        Assert.Equal("", staff.Field("PriorityList"))
        staff.PostBack(New Dictionary(Of String, String) From {{"AssignDropDownList", staffName}}, "_AssignButton")

        ' History runs newest first, so these 13 entries are the actions above in reverse, ending
        ' with the creation.
        Assert.Equal({s & " assigned the ticket to " & staffName & ": ",
                      s & " changed the owner to " & staffName & ": ",
                      o & " closed the ticket: ",
                      s & " resolved the ticket: New roller.",
                      s & " re-opened the ticket: Not a duplicate.",
                      s & " closed the ticket by force: Duplicate.",
                      o & " re-opened the ticket: Still jams.",
                      s & " resolved the ticket: Cleaned the roller.",
                      o & " changed the tags to printer, jam: Tagged.",
                      o & " changed the details: ",
                      s & " requested more information: Which printer?",
                      s & " assigned the ticket to " & staffName & ": On it.",
                      o & " created the ticket: "}, History(staff))
    End Sub

    ' The "-" item and an empty required comment show their validators; they and a blank comment change nothing.
    <Fact>
    Public Sub MissingChoiceOrCommentIsRefused()
        staff.Get(ticketPath)
        staff.PostBack(Nothing, "_ShowAssignButton")
        ' AssignDropDownList keeps its "-" item here, so only the assignee's compare validator
        ' should fire.
        staff.PostBack(New Dictionary(Of String, String) From {{staff.Field("PriorityList"), "High"}}, "_AssignButton")
        Assert.Contains("AssignPopupControl_CompareValidator3", staff.Html)
        Act(staff, "ForceCloseTicketPopupControl", "_ForceCloseTicketButton", "")
        Assert.Contains("ForceCloseTicketPopupControl_CommentsRequiredValidator", staff.Html)
        Act(staff, "ForceCloseTicketPopupControl", "_ForceCloseTicketButton", "   ")
        ' The ticket is reloaded so status and history come from a fresh page, not from the
        ' refused post's reply.
        staff.Get(ticketPath)
        Assert.Contains("Status: Active", staff.Text())
        ' Only the creation entry remains.
        Assert.Single(History(staff))
    End Sub

    ' An action the page does not offer the user, or one posted from a page the ticket has since
    ' moved on from, changes nothing.
    <Fact>
    Public Sub ActionTheUserMayNotTakeIsRefused()
        owner.Get(ticketPath)
        ' Takes the naming-container prefix ending in "$DisplayTicketView$" from any field name,
        ' then builds the force-close field names by hand.
        Dim popup As String = Regex.Match(owner.Html, "name=""([^""]*\$DisplayTicketView\$)").Groups(1).Value & "ForceCloseTicketPopupControl$"
        ' With no button argument, the button's name and value in the posted fields stand for its
        ' click.
        owner.PostBack(New Dictionary(Of String, String) From {{popup & "ForceCloseTicketButton", "Close By Force"}, {popup & "CommentsTextBox", "Closed by the owner."}})

        ' The staff browser loads the page while the ticket is still Active and keeps it.
        staff.Get(ticketPath)
        ' A second session logged in as the same staff user closes the ticket first.
        Dim other As New Browser(site)
        other.LogIn(staffName, "secret1!")
        Act(other, "ForceCloseTicketPopupControl", "_ForceCloseTicketButton", "Closed here.")
        staff.PostBack(New Dictionary(Of String, String) From {{"ForceCloseTicketPopupControl$CommentsTextBox", "Closed again."}}, "_ForceCloseTicketButton")

        owner.Get(ticketPath)
        ' Only the second session's close appears above the creation.
        Assert.Equal({"Name " & staffName & " closed the ticket by force: Closed here.", "Name " & ownerName & " created the ticket: "}, History(owner))
    End Sub
End Class
