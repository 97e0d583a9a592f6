' New ticket (job 5) with the tags service, view ticket (job 6) and attachments (job 16), by a
' newly registered submitter.
<Collection("Site")>
Public Class TicketTests
    Private ReadOnly site As SiteFixture
    Private ReadOnly browser As Browser
    ''' <summary>
    ''' A new instance per test means a new user "tt" plus the suffix for each test.
    ''' </summary>
    Private ReadOnly suffix As String = Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
        browser = New Browser(site)
        browser.Register("tt" & suffix, "Tess " & suffix, "secret1!")
    End Sub

    ' Posts the new ticket form; returns the page's path and query.
    Private Function CreateTicket(ByVal title As String, ByVal details As String, ByVal type As String, ByVal category As String, ByVal tags As String) As String
        browser.Get("/NewTicket.aspx")
        ' The priority is posted as empty on purpose, so the ticket starts without one.
        browser.PostBack(New Dictionary(Of String, String) From {{"TitleTextBox", title}, {"DetailsTextBox", details}, {"TypeDropDownList", type},
            {"CategoryDropDownList", category}, {"PriorityDropDownList", ""}, {"TagsTextBox", tags}}, "CreateTicketButton")
        ' After a refused post the page stays at /NewTicket.aspx. A created ticket lands on
        ' /ViewTicket.aspx?id=N.
        Return New Uri(browser.Url).PathAndQuery
    End Function

    <Fact>
    Public Sub EmptyTitleOrDetailsAreRefusedThenTicketsOpenOnTheirIds()
        ' A title of only spaces counts as empty.
        Assert.Equal("/NewTicket.aspx", CreateTicket("   ", "It jams.", "Problem", "Hardware", "printer"))
        Assert.Contains("Please enter a title.", browser.Html)
        Assert.Equal("/NewTicket.aspx", CreateTicket("Printer " & suffix, "", "Problem", "Hardware", "printer"))
        Assert.Contains("Please include some details.", browser.Html)

        Dim path As String = CreateTicket("Printer " & suffix, "It jams.", "Problem", "Hardware", "printer")
        Assert.Matches("^/ViewTicket\.aspx\?id=\d+$", path)
        ' Split on "=" takes the id, so "/ViewTicket.aspx?id=42" gives "42" and the heading reads
        ' "Printer <suffix> (#42)".
        Assert.Contains("Printer " & suffix & " (#" & path.Split("="c)(1) & ")", browser.Text())
    End Sub

    ' What a user types beyond ASCII comes back as typed, on a page that declares UTF-8.
    <Fact>
    Public Sub NonAsciiTitleIsShownAsTyped()
        CreateTicket("Café naïve € " & suffix, "Ça marche.", "Problem", "Software", "")
        Assert.Contains("Café naïve € " & suffix & " (#", browser.Text())
        ' (?s) lets .* cross lines inside the head.
        Assert.Matches("(?s)<head[^>]*>.*charset=utf-8.*</head>", browser.Html)
    End Sub

    <Fact>
    Public Sub TagServiceOffersKnownTagsStartingWithTheText()
        CreateTicket("Tags " & suffix, "Some.", "Problem", "Hardware", "x" & suffix & "b, x" & suffix & "a, other")
        ' The JSON body carries prefixText and count. The script service wraps its result in "d".
        Dim ask As Func(Of String, Integer, String) = Function(prefix, count) browser.Send(site.BaseUrl & "/Services/TagsAutoComplete.asmx/GetTagCompletionList",
            "application/json; charset=utf-8", Encoding.UTF8.GetBytes("{""prefixText"":""" & prefix & """,""count"":" & count & "}"))
        ' An upper-case prefix still matches, and results come back sorted: "a" before "b", though
        ' entered the other way round. "other" is left out.
        Assert.Equal("{""d"":[""x" & suffix & "a"",""x" & suffix & "b""]}", ask("X" & suffix.ToUpperInvariant(), 10))
        ' A count of 1 keeps only the first match.
        Assert.Equal("{""d"":[""x" & suffix & "a""]}", ask("x" & suffix, 1))
    End Sub

    <Fact>
    Public Sub TicketShowsItsFieldsAndUnknownIdsShowAMessage()
        Dim path As String = CreateTicket("Screen " & suffix, "It flickers" & vbLf & "a lot & often.", "Request", "Software", "screen")
        ' Empty Priority and Assigned to leave nothing between their labels.
        Assert.Contains("Screen " & suffix & " (#" & path.Split("="c)(1) & ") Type: Request Status: Active Category: Software Owned by: Tess " & suffix &
            " Priority: Assigned to: Created by: Tess " & suffix, browser.Text())
        Assert.Contains("Tags: screen ", browser.Text())
        ' The line feed stays and the ampersand is HTML-encoded as &amp;.
        Assert.Contains("It flickers" & vbLf & "a lot &amp; often.", browser.Html)
        Assert.Contains("History Tess " & suffix & " created the ticket - ", browser.Text())

        browser.Get("/ViewTicket.aspx?id=999999")
        Assert.Contains("The ticket could not be found.", browser.Html)
        ' An unknown id shows no history section.
        Assert.DoesNotContain("History", browser.Html)
    End Sub

    <Fact>
    Public Sub FilesAreUploadedListedDownloadedAndDeleted()
        CreateTicket("Files " & suffix, "See the logs.", "Problem", "Software", "")
        ' CRLF and é check that the bytes round-trip unchanged.
        Dim one As Byte() = Encoding.UTF8.GetBytes("first log" & vbCrLf & "é" & suffix)
        ' Above ASP.NET's default 4 MB request limit, within the 20 MB the site takes.
        Dim two As Byte() = Encoding.UTF8.GetBytes("second log " & suffix & New String("."c, 5000000))
        ' The tuple holds the field name, the file name and the bytes. The angle brackets test
        ' that the name is shown as text.
        browser.PostBack(Nothing, "UploadFile", upload:=Tuple.Create("FileUploader", "one <draft>.log", one))
        browser.PostBack(Nothing, "UploadFile", upload:=Tuple.Create("FileUploader", "two.log", two))
        Dim page As String = browser.Url
        Assert.Matches("one <draft>\.log - Tess " & suffix & " : \d+/\d+/\d+ two\.log - Tess " & suffix & " : \d+/\d+/\d+ History Tess " & suffix &
            " added the attachment two\.log - .* Tess " & suffix & " added the attachment one <draft>\.log - .* created the ticket", browser.Text())

        ' The links come in list order, so links(0) is one and links(1) is two.
        Dim links As List(Of String) = Regex.Matches(browser.Html, "href=""(/Attachment\.ashx\?fileId=\d+)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
        browser.Get(links(0))
        ' Re-encoding the downloaded text as UTF-8 gives back the uploaded bytes, since both files
        ' are UTF-8.
        Assert.Equal(one, Encoding.UTF8.GetBytes(browser.Html))
        browser.Get(links(1))
        Assert.Equal(two, Encoding.UTF8.GetBytes(browser.Html))

        ' Fetches the ticket page again before the remove post.
        browser.Send(page, Nothing, Nothing)
        ' Index 0 is the first listed attachment, one.
        browser.PostBack(Nothing, "AttachmentRemoveButton_0")
        Assert.DoesNotContain("one <draft>.log - Tess", browser.Text())
        Assert.Contains("two.log - Tess", browser.Text())
        browser.Get(links(0))
        ' The deleted file's id no longer returns its contents.
        Assert.DoesNotContain("first log", browser.Html)
    End Sub
End Class
