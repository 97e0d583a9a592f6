Imports System.IO
Imports System.Net
Imports System.Net.Sockets

' Starts the site the way the README does (start.sh) on free ports, once for all tests.
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' The setsid process started in the constructor; Dispose uses its id to stop the script and
    ''' everything it started.
    ''' </summary>
    Private ReadOnly process As Process
    Public ReadOnly BaseUrl As String

    Public Sub New()
        ' Five directories up from the test assembly's folder, where start.sh is expected.
        Dim root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))
        ' setsid puts bash and all it starts into a new session whose process group id is this
        ' process's id, which lets Dispose signal the whole group at once.
        Dim info As New ProcessStartInfo("setsid", "bash " & Path.Combine(root, "start.sh"))
        ' Shell execute must be off to redirect output and to pass environment variables.
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        ' Both ports are picked just before start and handed to start.sh through these variables.
        info.EnvironmentVariables("SITE_PORT") = FreePort().ToString()
        info.EnvironmentVariables("SITE_FCGI_PORT") = FreePort().ToString()
        process = Process.Start(info)
        ' ReadLine blocks until the script prints its first line, which must contain the site's
        ' address.
        Dim line As String = process.StandardOutput.ReadLine()
        BaseUrl = Regex.Match(line, "http://\S+/").Value.TrimEnd("/"c)
        Dim started As DateTime = DateTime.Now
        ' Polls the login page once a second until it answers.
        Do
            Try
                Using client As New WebClient()
                    client.DownloadString(BaseUrl & "/Login.aspx")
                End Using
                Exit Do
            Catch ex As WebException When DateTime.Now - started < TimeSpan.FromMinutes(3)
                Threading.Thread.Sleep(1000)
            End Try
        Loop
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 makes the OS pick a free loopback port; the listener stops at once so the site
        ' can bind that port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The negative id addresses the process group, and "--" keeps "-id" from being read as an
        ' option.
        Using kill As Process = Process.Start("kill", "-TERM -- -" & process.Id)
            kill.WaitForExit()
        End Using
        ' Waits at most ten seconds for the script to exit.
        process.WaitForExit(10000)
    End Sub
End Class

''' <summary>
''' Every class marked Collection("Site") shares one SiteFixture, started before its first test and
''' disposed after its last, and xUnit does not run those classes in parallel with each other.
''' </summary>
<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class

' A browser of the running site: keeps its cookies, and posts a page's form back as a browser does.
Public Class Browser
    Private ReadOnly site As SiteFixture
    ''' <summary>
    ''' Holds the login cookie between requests, so each Browser is its own session.
    ''' </summary>
    Private ReadOnly cookies As New CookieContainer()
    ''' <summary>
    ''' The final address of the last response after redirects; PostBack resolves the form's action
    ''' against it.
    ''' </summary>
    Public Property Url As String
    ''' <summary>
    ''' The body of the last response; PostBack reads the form to post from it.
    ''' </summary>
    Public Property Html As String

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    Public Function [Get](ByVal path As String) As String
        ' A Nothing body makes Send issue a GET.
        Return Send(site.BaseUrl & path, Nothing, Nothing)
    End Function

    ' Posts the current page's form: every field with its current value, the values given (by the
    ' end of the field's name), and the button pressed (or __EVENTTARGET for a postback link or list);
    ' with upload (field name's end, file name, bytes), sent as multipart/form-data with that file.
    Public Function PostBack(ByVal values As IDictionary(Of String, String), Optional ByVal button As String = Nothing, Optional ByVal eventTarget As String = Nothing,
                             Optional ByVal upload As Tuple(Of String, String, Byte()) = Nothing) As String
        Dim fields As New List(Of KeyValuePair(Of String, String))
        ' Inputs, text areas and selects in page order; Singleline lets a text area's or select's
        ' content span lines.
        For Each m As Match In Regex.Matches(Html, "<input[^>]*>|<textarea[^>]*>(.*?)</textarea>|<select[^>]*>(.*?)</select>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            ' Only the opening tag, up to its first '>', is searched for attributes.
            Dim tag As String = m.Value.Substring(0, m.Value.IndexOf(">"c) + 1)
            Dim name As String = Attr(tag, "name")
            If name Is Nothing Then Continue For
            Dim type As String = If(Attr(tag, "type"), "text").ToLowerInvariant()
            ' Buttons are sent only when their id ends with the pressed button's name; file inputs
            ' are never sent here.
            If type = "submit" OrElse type = "image" OrElse type = "button" OrElse type = "file" Then
                If button IsNot Nothing AndAlso Attr(tag, "id") IsNot Nothing AndAlso Attr(tag, "id").EndsWith(button) Then
                    If type = "image" Then
                        ' An image button posts click coordinates as name.x and name.y instead of
                        ' a value.
                        fields.Add(New KeyValuePair(Of String, String)(name & ".x", "1"))
                        fields.Add(New KeyValuePair(Of String, String)(name & ".y", "1"))
                    Else
                        fields.Add(New KeyValuePair(Of String, String)(name, WebUtility.HtmlDecode(Attr(tag, "value"))))
                    End If
                End If
                Continue For
            End If
            ' Unchecked boxes and radios are left out, as a browser does; "checked" anywhere in
            ' the tag counts.
            If (type = "checkbox" OrElse type = "radio") AndAlso Not Regex.IsMatch(tag, "checked", RegexOptions.IgnoreCase) Then Continue For
            Dim value As String
            If m.Value.StartsWith("<textarea", StringComparison.OrdinalIgnoreCase) Then
                value = m.Groups(1).Value
            ElseIf m.Value.StartsWith("<select", StringComparison.OrdinalIgnoreCase) Then
                Dim selected As Match = Regex.Match(m.Groups(2).Value, "<option[^>]*selected[^>]*>", RegexOptions.IgnoreCase)
                ' Falls back to the first option when none is selected, and skips a select with no
                ' options.
                If Not selected.Success Then selected = Regex.Match(m.Groups(2).Value, "<option[^>]*>", RegexOptions.IgnoreCase)
                If Not selected.Success Then Continue For
                value = Attr(selected.Value, "value")
            Else
                ' A checked box with no value attribute sends "on".
                value = If(Attr(tag, "value"), If(type = "checkbox" OrElse type = "radio", "on", ""))
            End If
            fields.Add(New KeyValuePair(Of String, String)(name, WebUtility.HtmlDecode(value)))
        Next
        If values IsNot Nothing Then
            For Each pair As KeyValuePair(Of String, String) In values
                Dim key As String = pair.Key
                ' A key matches a field name exactly or as the part after its last '$', e.g.
                ' "Email" matches "ctl00$Main$Email"; the first match wins, and with none the key
                ' is used as given.
                Dim full As String = fields.Select(Function(f) f.Key).FirstOrDefault(Function(k) k = key OrElse k.EndsWith("$" & key))
                If full Is Nothing Then full = key
                fields.RemoveAll(Function(f) f.Key = full)
                ' A Nothing value removes the field, e.g. to leave a box unchecked.
                If pair.Value IsNot Nothing Then fields.Add(New KeyValuePair(Of String, String)(full, pair.Value))
            Next
        End If
        If eventTarget IsNot Nothing Then
            ' Replaces the form's hidden __EVENTTARGET value.
            fields.RemoveAll(Function(f) f.Key = "__EVENTTARGET")
            fields.Add(New KeyValuePair(Of String, String)("__EVENTTARGET", eventTarget))
        End If
        Dim action As String = WebUtility.HtmlDecode(Attr(Regex.Match(Html, "<form[^>]*>", RegexOptions.IgnoreCase).Value, "action"))
        ' A relative action resolves against the current page's address.
        Dim target As New Uri(New Uri(Url), action)
        If upload IsNot Nothing Then
            ' The file field's full name is found by its suffix through Field.
            Dim fileField As String = Field(upload.Item1)
            Dim parts As New IO.MemoryStream()
            Dim write As Action(Of String) = Sub(text) parts.Write(Encoding.UTF8.GetBytes(text), 0, Encoding.UTF8.GetByteCount(text))
            For Each f As KeyValuePair(Of String, String) In fields
                ' Each field becomes one part under the fixed boundary "b0undary", with its value
                ' written as plain text.
                write("--b0undary" & vbCrLf & "Content-Disposition: form-data; name=""" & f.Key & """" & vbCrLf & vbCrLf & f.Value & vbCrLf)
            Next
            write("--b0undary" & vbCrLf & "Content-Disposition: form-data; name=""" & fileField & """; filename=""" & upload.Item2 & """" & vbCrLf & "Content-Type: text/plain" & vbCrLf & vbCrLf)
            ' The file's bytes go in unencoded, directly after the part's headers.
            parts.Write(upload.Item3, 0, upload.Item3.Length)
            ' The closing boundary carries the trailing "--".
            write(vbCrLf & "--b0undary--" & vbCrLf)
            Return Send(target.ToString(), "multipart/form-data; boundary=b0undary", parts.ToArray())
        End If
        ' EscapeDataString encodes both names and values, e.g. a space as %20 and '$' as %24.
        Dim body As String = String.Join("&", fields.Select(Function(f) Uri.EscapeDataString(f.Key) & "=" & Uri.EscapeDataString(f.Value)))
        Return Send(target.ToString(), "application/x-www-form-urlencoded", Encoding.UTF8.GetBytes(body))
    End Function

    Public Function Send(ByVal address As String, ByVal contentType As String, ByVal body As Byte()) As String
        Dim request As HttpWebRequest = CType(WebRequest.Create(address), HttpWebRequest)
        request.CookieContainer = cookies
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = contentType
            Using stream As Stream = request.GetRequestStream()
                ' Writing a body turns the request into a POST; without one it stays a GET.
                stream.Write(body, 0, body.Length)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            ' Error statuses still give a page and an address, so tests can check error pages; a
            ' failure with no response at all is thrown.
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using response
            Using reader As New StreamReader(response.GetResponseStream())
                Html = reader.ReadToEnd()
            End Using
            ' HttpWebRequest follows redirects by default, so this is the address of the page
            ' finally shown.
            Url = response.ResponseUri.ToString()
        End Using
        Return Html
    End Function

    Public Sub LogIn(ByVal userName As String, ByVal password As String)
        ' Loads the login page first so PostBack has its form and hidden fields to send.
        [Get]("/Login.aspx")
        PostBack(New Dictionary(Of String, String) From {{"LoginForm$UserName", userName}, {"LoginForm$Password", password}}, "LoginButton")
    End Sub

    ' Fills in the register form on Login.aspx and presses Create User.
    Public Sub Register(ByVal userName As String, ByVal displayName As String, ByVal password As String, Optional ByVal confirm As String = Nothing)
        ' The name prefix of the fields in the register wizard's current step.
        Const wizard As String = "CreateUserForm$ctl03$"
        [Get]("/Login.aspx")
        ' The e-mail is built from the user name, and Create User is pressed through the button
        ' whose id ends in "StepNextButtonButton".
        PostBack(New Dictionary(Of String, String) From {
            {wizard & "UserName", userName}, {wizard & "DisplayName", displayName}, {wizard & "Password", password},
            {wizard & "ConfirmPassword", If(confirm, password)}, {wizard & "Email", userName & "@example.org"},
            {wizard & "Question", "Pet?"}, {wizard & "Answer", "Cat"}}, "StepNextButtonButton")
    End Sub

    ' The page's text without scripts, tags and runs of white space.
    Public Function Text() As String
        ' Scripts are removed together with tags before decoding, so no script text ends up in the
        ' result.
        Return Regex.Replace(WebUtility.HtmlDecode(Regex.Replace(Html, "<script.*?</script>|<[^>]+>", " ", RegexOptions.Singleline)), "\s+", " ")
    End Function

    ' The postback name of the control whose name ends with $key: a field's name, or the target
    ' of a link's __doPostBack.
    Public Function Field(ByVal key As String) As String
        ' Matches a name="...$key" attribute or a __doPostBack(&#39;...$key&#39; call and returns
        ' the name without the quote; with no match the result is "".
        Return Regex.Match(Html, "(?:name=""|__doPostBack\(&#39;)([^""&]*\$" & Regex.Escape(key) & ")[""&]").Groups(1).Value
    End Function

    Public Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        ' Only double-quoted attributes preceded by white space are found, in any case; the name
        ' goes into the pattern as given, and no match gives Nothing.
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function
End Class
