' The start page, log in, register, my account, users and roles, and the admin home, driven
' through the running site.
<Collection("Site")>
Public Class AccountTests
    ''' <summary>
    ''' The single SiteFixture that xUnit shares across the "Site" collection; each test makes its
    ''' own Browser from it, so every browser starts with an empty cookie jar.
    ''' </summary>
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    ' A new browser that registers the user.
    Private Function Register(ByVal userName As String, ByVal password As String, Optional ByVal confirm As String = Nothing) As Browser
        ' Browser.Register fills the wizard with confirm Nothing replaced by the password, and
        ' with the display name "Name of " plus the user name, which the register test later reads
        ' back.
        Dim browser As New Browser(site)
        browser.Register(userName, "Name of " & userName, password, confirm)
        Return browser
    End Function

    Private Shared Function NewName() As String
        ' "acct" plus the first 8 hex digits of a new GUID, e.g. "acct3f2a9c1b", so each test
        ' registers a name not yet taken on the shared running site.
        Return "acct" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    Private Shared Function FieldValue(ByVal html As String, ByVal id As String) As String
        ' Finds the input whose id ends with "_" plus id, e.g. "..._DisplayName", and returns its
        ' value attribute; with no such input the empty match gives Attr no value to find, so the
        ' result is Nothing.
        Return Browser.Attr(Regex.Match(html, "<input[^>]*id=""[^""]*_" & id & """[^>]*>").Value, "value")
    End Function

    <Fact>
    Public Sub StartAddressLeadsTheVisitorThroughTheLoginToTheTicketCenter()
        Dim browser As New Browser(site)
        browser.Get("/")
        ' An anonymous visitor to the start address is redirected to the login page with a return
        ' address.
        Assert.Contains("/Login.aspx?ReturnUrl=", browser.Url)
        ' The short keys are matched against the ends of the form's field names, and "LoginButton"
        ' against the ends of button ids.
        browser.PostBack(New Dictionary(Of String, String) From {{"LoginForm$UserName", "admin"}, {"LoginForm$Password", "admin123"}}, "LoginButton")
        Assert.EndsWith("/TicketCenter.aspx", browser.Url)
    End Sub

    <Fact>
    Public Sub LoginPageShowsBothFormsInTheLayoutAndLogsInOnlyWithTheRightPassword()
        Dim browser As New Browser(site)
        browser.Get("/MyAccount.aspx")
        Assert.Contains("/Login.aspx?ReturnUrl=", browser.Url)
        ' (?s) lets . cross lines; the pattern demands this order: the layout's header, the login
        ' user name, the "Register:" text, then the register wizard's display name field.
        Assert.Matches("(?s)class=""HeaderContainer"".*LoginForm\$UserName.*Register:.*CreateUserForm\$ctl03\$DisplayName", browser.Html)

        ' A wrong password keeps the visitor on the login page and shows the failure text.
        browser.PostBack(New Dictionary(Of String, String) From {{"LoginForm$UserName", "admin"}, {"LoginForm$Password", "wrong"}}, "LoginButton")
        Assert.Contains("Your login attempt was not successful.", browser.Html)

        ' The post goes from the page the failed try returned, whose form still carries the return
        ' address, so success lands on My Account.
        browser.PostBack(New Dictionary(Of String, String) From {{"LoginForm$UserName", "admin"}, {"LoginForm$Password", "admin123"}}, "LoginButton")
        Assert.EndsWith("/MyAccount.aspx", browser.Url)
    End Sub

    <Fact>
    Public Sub RegisterRefusesDifferingPasswordsThenMakesTheAccountAndLogsIn()
        Dim name As String = NewName()
        Dim browser As Browser = Register(name, "secret1", "secret2")
        Assert.Contains("The Password and Confirmation Password must match.", browser.Html)

        ' The refused try made no account, so the name is still free.
        browser = Register(name, "secret1")
        ' A successful registration also logs the new user in and lands on the Ticket Center.
        Assert.EndsWith("/TicketCenter.aspx", browser.Url)
        browser.Get("/MyAccount.aspx")
        Assert.Equal("Name of " & name, FieldValue(browser.Html, "DisplayName"))
    End Sub

    <Fact>
    Public Sub MyAccountSavesDisplayNameAndEmailButNotABadEmail()
        Dim browser As Browser = Register(NewName(), "secret1")
        browser.Get("/MyAccount.aspx")
        ' "DisplayName" and "Email" are resolved to the page's full field names by suffix; the
        ' malformed address must block the whole save.
        browser.PostBack(New Dictionary(Of String, String) From {{"DisplayName", "Changed"}, {"Email", "not-an-address"}}, "SaveDetails")
        Assert.Contains("Must be a valid E-Mail address", browser.Html)
        Assert.DoesNotContain("have been saved", browser.Html)

        browser.PostBack(New Dictionary(Of String, String) From {{"DisplayName", "Changed"}, {"Email", "changed@example.org"}}, "SaveDetails")
        Assert.Contains("Your account details have been saved.", browser.Html)
        ' A fresh GET proves the values were stored, not merely echoed back in the posted form.
        browser.Get("/MyAccount.aspx")
        Assert.Equal({"Changed", "changed@example.org"}, {FieldValue(browser.Html, "DisplayName"), FieldValue(browser.Html, "Email")})
    End Sub

    <Fact>
    Public Sub PasswordChangesOnlyWithTheRightOldPasswordAndAMatchingConfirmation()
        Dim name As String = NewName()
        Dim browser As Browser = Register(name, "secret1")
        browser.Get("/MyAccount.aspx")
        ' Every call posts from whatever page the previous call returned, so the three tries run
        ' in order against the re-rendered My Account page; the new password is always "secret2".
        Dim change As Func(Of String, String, String) = Function(oldPassword, confirm) browser.PostBack(New Dictionary(Of String, String) From {
            {"OldPassword", oldPassword}, {"Password", "secret2"}, {"ConfirmPassword", confirm}}, "SavePassword")

        ' Order matters: the first two tries must fail and leave "secret1" in place, so the third
        ' one can change it.
        Assert.Contains("The old password is wrong.", change("wrong1", "secret2"))
        Assert.Contains("The new password and its confirmation do not match.", change("secret1", "secret3"))
        Assert.Contains("Your password has been changed.", change("secret1", "secret2"))

        ' A second browser with no cookies shows that the new password works for a fresh login.
        Dim again As New Browser(site)
        again.LogIn(name, "secret2")
        Assert.EndsWith("/TicketCenter.aspx", again.Url)
    End Sub

    ' Picks the user in the page's list: the role check list shows; returns the roles checked.
    Private Shared Function PickUser(ByVal browser As Browser, ByVal userName As String) As String()
        ' The list box's full postback name, found by the "$UserListBox" suffix.
        Dim list As String = browser.Field("UserListBox")
        ' Posting the list as __EVENTTARGET without a button stands in for the list's
        ' selection-change postback.
        browser.PostBack(New Dictionary(Of String, String) From {{list, userName}}, Nothing, list)
        Return CheckedRoles(browser)
    End Function

    Private Shared Function CheckedRoles(ByVal browser As Browser) As String()
        ' The pattern needs checked="checked" before value in the tag and captures role names of
        ' word characters only, in page order.
        Return Regex.Matches(browser.Html, "<input[^>]*checked=""checked""[^>]*value=""(\w+)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    <Fact>
    Public Sub AdministratorChangesRolesAndDeletesUsersOnBothUserRolesPages()
        Dim staff As String = NewName(), other As String = NewName()
        Dim staffBrowser As Browser = Register(staff, "secret1")
        Register(other, "secret1")
        staffBrowser.Get("/UserRoles.aspx")
        ' A newly registered user, holding no staff role, is sent to the login page from the users
        ' and roles page.
        Assert.Contains("/Login.aspx?ReturnUrl=", staffBrowser.Url)

        Dim admin As New Browser(site)
        admin.LogIn("admin", "admin123")
        admin.Get("/Admin/UserRoles.aspx")
        ' A fresh registration holds only the TicketSubmitters role.
        Assert.Equal({"TicketSubmitters"}, PickUser(admin, staff))
        ' The check box is found by its value "HelpDesk"; posting it with that value and as event
        ' target acts like ticking it and triggering its postback.
        Dim helpDesk As String = Regex.Match(admin.Html, "<input[^>]*name=""([^""]*)""[^>]*value=""HelpDesk""").Groups(1).Value
        admin.PostBack(New Dictionary(Of String, String) From {{helpDesk, "HelpDesk"}}, Nothing, helpDesk)
        Assert.Equal({"HelpDesk", "TicketSubmitters"}, CheckedRoles(admin))

        admin.Get("/UserRoles.aspx")
        ' The second users and roles page shows the same roles for the staff member as the first.
        Assert.Equal({"HelpDesk", "TicketSubmitters"}, PickUser(admin, staff))

        ' Each page's Delete User deletes once: the newer page wires it itself, the older one does not.
        For Each page As String In {"/Admin/UserRoles.aspx", "/UserRoles.aspx"}
            ' The staff member is deleted on the older page and the other user on the newer one,
            ' so each page's Delete User is exercised once.
            Dim user As String = If(page = "/UserRoles.aspx", staff, other)
            admin.Get(page)
            PickUser(admin, user)
            ' With no values, the form goes back as rendered with the picked user still selected,
            ' plus the Delete User button.
            admin.PostBack(Nothing, "DeleteUserButton")
            Assert.Contains("UserListBox", admin.Html)
            Assert.DoesNotContain("could not be deleted", admin.Html)
            ' The user name must no longer appear as an element's text, e.g. a list option.
            Assert.DoesNotContain(">" & user & "<", admin.Html)
        Next
        ' The deleted staff member's roles went with the account: the name can register again.
        Assert.EndsWith("/TicketCenter.aspx", Register(staff, "secret1").Url)
    End Sub

    <Fact>
    Public Sub AdminHomeShowsTheUsersToolAndLinkInSqlMode()
        Dim admin As New Browser(site)
        admin.LogIn("admin", "admin123")
        admin.Get("/Admin/Default.aspx")
        ' The ids are matched by suffix only; the users tool's container must directly follow the
        ' element whose id ends in "_UsersTool".
        Assert.Matches("_UsersTool"">\s*<div class=""AdminItemContainer_Users"">", admin.Html)
        Assert.Matches("_UsersLinkContainer"">\|\s*<a[^>]*>Users &", admin.Html)
    End Sub
End Class
