' The ticket center (job 4) on 25 tickets a new submitter makes through NewTicket.aspx; their
' statuses and assignments are then set through the engine on the site's database.
<Collection("Site")>
Public Class TicketCenterTests
    Private Const Password As String = "secret1!"

    ' The submitter, the prefix of their tickets' titles and tags, and their tickets by id; made
    ' once for the tests of this class.
    Private Shared userName As String
    Private Shared prefix As String
    Private Shared tickets As List(Of Ticket)

    Private ReadOnly site As SiteFixture
    Private ReadOnly browser As Browser

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
        If tickets Is Nothing Then MakeTickets()
        browser = New Browser(site)
        browser.LogIn(userName, Password)
    End Sub

    ' Ticket i: title prefix-(7i mod 25), tag prefix (and prefix & "x" when i is a multiple of 4),
    ' status Active, More Info, Resolved, Closed, Active by i mod 5, assigned to the submitter when
    ' i is a multiple of 3. The first view is asked before any ticket is made.
    Private Sub MakeTickets()
        prefix = "tc" & Guid.NewGuid().ToString("N").Substring(0, 6)
        userName = prefix & "u"
        Dim maker As New Browser(site)
        maker.Register(userName, "Name " & userName, Password)
        maker.Get("/TicketCenter.aspx?View=assigned")
        Assert.Contains("No data was returned.", maker.Html)
        For i As Integer = 0 To 24
            maker.Get("/NewTicket.aspx")
            maker.PostBack(New Dictionary(Of String, String) From {{"TitleTextBox", prefix & "-" & ((7 * i) Mod 25).ToString("00")}, {"DetailsTextBox", "Details"},
                {"TagsTextBox", prefix & If(i Mod 4 = 0, ", " & prefix & "x", "")}}, Nothing, maker.Field("CreateTicketButton"))
        Next
        Dim dataFile As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../005_ASP/src/App_Data/TicketDesk.sqlite"))
        Dim context As New TicketDataDataContext("Data Source=" & dataFile & ";Version=3")
        Dim made As List(Of Ticket) = context.Tickets.Where(Function(t) t.Owner = userName).OrderBy(Function(t) t.TicketId).ToList()
        Assert.Equal(25, made.Count)
        For i As Integer = 0 To 24
            made(i).CurrentStatus = {"Active", "More Info", "Resolved", "Closed", "Active"}(i Mod 5)
            If i Mod 3 = 0 Then made(i).AssignedTo = userName
            context.UpdateTicket(made(i))
        Next
        tickets = made
    End Sub

    Private Function PagerLink(ByVal text As String) As String
        Return Regex.Match(browser.Html, "__doPostBack\(&#39;([^&]*)&#39;,&#39;&#39;\)"">" & text & "</a>").Groups(1).Value
    End Function

    Private Sub Pick(ByVal list As String, ByVal value As String)
        browser.PostBack(New Dictionary(Of String, String) From {{list, value}}, Nothing, browser.Field(list))
    End Sub

    Private Sub Click(ByVal target As String)
        browser.PostBack(Nothing, Nothing, target)
    End Sub

    ' The titles of this class's tickets on the page, in their order.
    Private Function Shown() As String()
        Return Regex.Matches(browser.Html, ">(" & prefix & "-\d\d)</a>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    Private Shared Function Titles(ByVal list As IEnumerable(Of Ticket)) As String()
        Return list.Select(Function(t) t.Title).ToArray()
    End Function

    ' The sort direction labels that show something, as "column text".
    Private Function Arrows() As String()
        Return Regex.Matches(browser.Html, "_SortDirection(\w+)"" class=""SortDirectionIndicator"">([^<]+)<").Cast(Of Match)().Select(Function(m) m.Groups(1).Value & " " & m.Groups(2).Value).ToArray()
    End Function

    Private Shared Function IsOpen(ByVal ticket As Ticket) As Boolean
        Return ticket.CurrentStatus <> "Closed"
    End Function

    <Fact>
    Public Sub EachViewShowsItsTickets()
        browser.Get("/TicketCenter.aspx?View=assigned")
        Assert.Matches("AssignedTicketsMenuLink"" href=""[^""]*"" style=""font-weight:bold;""", browser.Html)
        Assert.Equal(Titles(tickets.Where(Function(t) IsOpen(t) AndAlso t.AssignedTo = userName)), Shown())

        browser.Get("/TicketCenter.aspx?View=tagsandcategories")
        Pick("TagDropDownList", prefix & "x")
        Assert.Equal(Titles(tickets.Where(Function(t) t.TagList.Contains(prefix & "x"))), Shown())
        Pick("CategoryDropDownList", "Software")
        Assert.Contains("No data was returned.", browser.Html)

        ' The other two views hold other tickets too: the newest first, 100 a page.
        browser.Get("/TicketCenter.aspx")
        Assert.Matches("UnassignedTicketsMenuLink"" href=""[^""]*"" style=""font-weight:bold;""", browser.Html)
        Pick("PageSizeDropDownList", "100")
        Click(browser.Field("TicketIdSortLink"))
        Click(browser.Field("TicketIdSortLink"))
        Assert.Equal(Titles(tickets.Where(Function(t) IsOpen(t) AndAlso t.AssignedTo Is Nothing).Reverse()), Shown())

        browser.Get("/TicketCenter.aspx?View=status")
        Pick("StatusDropDownList", "More Info")
        Click(browser.Field("TicketIdSortLink"))
        Click(browser.Field("TicketIdSortLink"))
        Assert.Equal(Titles(tickets.Where(Function(t) t.CurrentStatus = "More Info").Reverse()), Shown())
    End Sub

    <Fact>
    Public Sub TheListSortsPagesAndKeepsItsPageSize()
        browser.Get("/TicketCenter.aspx?View=tagsandcategories")
        Pick("PageSizeDropDownList", "20")
        Pick("TagDropDownList", prefix)
        Assert.Equal(Titles(tickets.Take(20)), Shown())

        Click(browser.Field("TitleSortLink"))
        Assert.Equal(Titles(tickets.OrderBy(Function(t) t.Title).Take(20)), Shown())
        Assert.Equal({"Title " & ChrW(&H25B2)}, Arrows())
        Click(browser.Field("TitleSortLink"))
        Assert.Equal(Titles(tickets.OrderByDescending(Function(t) t.Title).Take(20)), Shown())
        Assert.Equal({"Title " & ChrW(&H25BC)}, Arrows())
        Click(browser.Field("TicketIdSortLink"))
        Assert.Equal({"TicketId " & ChrW(&H25B2)}, Arrows())
        Click(browser.Field("TicketIdSortLink"))
        Assert.Equal({"TicketId " & ChrW(&H25BC)}, Arrows())

        Click(PagerLink("2"))
        Assert.Equal(Titles(tickets.AsEnumerable().Reverse().Skip(20)), Shown())
        ' A pick with fewer tickets than the page shown starts at shows its first page.
        Pick("TagDropDownList", prefix & "x")
        Assert.Equal(Titles(tickets.Where(Function(t) t.TagList.Contains(prefix & "x")).Reverse()), Shown())

        Pick("TagDropDownList", prefix)
        Pick("PageSizeDropDownList", "10")
        Assert.Equal(Titles(tickets.AsEnumerable().Reverse().Take(10)), Shown())
        Click(PagerLink("3"))
        Assert.Equal(Titles(tickets.AsEnumerable().Reverse().Skip(20)), Shown())

        Dim again As New Browser(site)
        again.LogIn(userName, Password)
        again.Get("/TicketCenter.aspx?View=tagsandcategories")
        Assert.Matches("<option selected=""selected"" value=""10"">", again.Html)
        again.PostBack(New Dictionary(Of String, String) From {{"TagDropDownList", prefix}}, Nothing, again.Field("TagDropDownList"))
        Assert.Equal(10, Regex.Matches(again.Html, ">" & prefix & "-\d\d</a>").Count)
    End Sub
End Class
