' Site settings (Admin/Settings.aspx): the administrator edits the priorities list; the other two
' editors run the same code (SettingListEditor).
<Collection("Site")>
Public Class SettingsTests
    ''' <summary>
    ''' A new instance per test, so each test starts logged in as admin on a freshly loaded Settings
    ''' page.
    ''' </summary>
    Private ReadOnly browser As Browser

    Public Sub New(ByVal site As SiteFixture)
        browser = New Browser(site)
        browser.LogIn("admin", "admin123")
        browser.Get("/Admin/Settings.aspx")
    End Sub

    ' The priorities as the page lists them, in order.
    Private Function Priorities() As List(Of String)
        ' Reads the text of each element whose id contains "_PriorityName_" and a number, in page
        ' order; a row in edit shows a text box instead and is left out.
        Return Regex.Matches(browser.Html, "_PriorityName_\d+"">([^<]*)<").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Private Function Message() As String
        ' The editor's warning text, or "" when the element is missing or empty.
        Return Regex.Match(browser.Html, "TicketPrioritiesEditor1_Message"" class=""WarningText"">([^<]*)<").Groups(1).Value
    End Function

    Private Sub Rename(ByVal name As String)
        ' First presses row 0's Rename to open its editor, then posts the new name from row 0's
        ' text box with its Save button.
        browser.PostBack(Nothing, "Item0_RenamePriority_0")
        browser.PostBack(New Dictionary(Of String, String) From {{"Item0$PriorityNameTextBox", name}}, "Item0_SavePriority_0")
    End Sub

    <Fact>
    Public Sub AdminAddsRenamesAndMovesAPriority()
        Dim before As List(Of String) = Priorities()
        Dim name As String = "P" & Guid.NewGuid().ToString("N").Substring(0, 8)
        browser.PostBack(New Dictionary(Of String, String) From {{"AddPriorityNameTextBox", name}}, "AddPriority")
        ' A newly added priority becomes the first in the list.
        Assert.Equal(name, Priorities()(0))

        Rename(name & "x")
        Assert.Equal(name & "x", Priorities()(0))

        ' The reorder list's postback target is taken from its links' __doPostBack call, whose
        ' quotes are HTML-encoded as &#39;.
        Dim list As String = Regex.Match(browser.Html, "__doPostBack\(&#39;([^&]*TicketPrioritiesOrderList)&#39;").Groups(1).Value
        browser.PostBack(New Dictionary(Of String, String) From {{"__EVENTARGUMENT", "0:1"}}, Nothing, list)
        ' "0:1" moves row 0 to index 1: with [new, a, b, ...] on the page, the result is [a, new,
        ' b, ...], which is before.Take(1), then the new name, then before.Skip(1).
        Assert.Equal(before.Take(1).Concat({name & "x"}).Concat(before.Skip(1)), Priorities())
        Assert.Equal("", Message())
    End Sub

    <Fact>
    Public Sub EmptyOrRepeatedNameIsRefused()
        Dim before As List(Of String) = Priorities()
        ' A single space counts as no name.
        browser.PostBack(New Dictionary(Of String, String) From {{"AddPriorityNameTextBox", " "}}, "AddPriority")
        Assert.Equal("Please enter a name.", Message())

        ' Renaming row 0 to the upper-cased name of row 1 must be refused, so the duplicate check
        ' ignores case.
        Rename(before(1).ToUpperInvariant())
        Assert.Contains("already in the list", Message())
        Assert.Contains("Item0$PriorityNameTextBox", browser.Html)
        ' Row 0 is still in edit and shows no name element, so the list read is every priority
        ' after the first, unchanged.
        Assert.Equal(before.Skip(1), Priorities())
    End Sub
End Class
