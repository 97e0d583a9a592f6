/*
 * Runs the site end to end and checks the admin home page. It reads web.config's appSettings for
 * the security mode and admin credentials, starts the site through start.sh on free ports, and
 * waits for the login page. It then posts the login form and fetches /Admin/AdminHome, asserting
 * the link URLs and the title. A single cookie container is used for every request, so the login
 * cookie carries over to the admin request, and the finally block stops the whole process group.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Xml.Linq;
using Xunit;

public class AdminHomeTests {
    /// <summary>
    /// Five levels above the test binaries' directory, where web.config and start.sh are found.
    /// </summary>
    static readonly string Root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."));
    readonly CookieContainer cookies = new CookieContainer();

    // Job 21: the administrator opens the MVC admin home; its links are the Admin area's route
    // URLs, and Security Management shows, as web.config's SecurityMode is SQL.
    [Fact]
    public void TheAdministratorSeesTheAdminLinksAsRouteUrls() {
        // ToDictionary throws if appSettings holds two entries with the same key.
        var settings = XDocument.Load(Path.Combine(Root, "005_ASP/src/web.config")).Descendants("appSettings").Elements("add")
            .ToDictionary(e => (string)e.Attribute("key"), e => (string)e.Attribute("value"));
        Assert.Equal("SQL", settings["SecurityMode"]);

        // setsid starts the script in a new session whose process group id equals site.Id, which
        // is what the kill in the finally block targets.
        var info = new ProcessStartInfo("setsid", "bash " + Path.Combine(Root, "start.sh")) { UseShellExecute = false, RedirectStandardOutput = true };
        info.EnvironmentVariables["SITE_PORT"] = FreePort().ToString();
        info.EnvironmentVariables["SITE_FCGI_PORT"] = FreePort().ToString();
        using (var site = Process.Start(info)) {
            try {
                string baseUrl = Regex.Match(site.StandardOutput.ReadLine() ?? "", @"http://\S+/").Value.TrimEnd('/');
                string login = WaitFor(baseUrl + "/Login.aspx");

                // Log in through the Login control: the page's fields posted back with the name,
                // the password and the control's button.
                var fields = Regex.Matches(login, "<input[^>]*>", RegexOptions.IgnoreCase).Cast<Match>()
                    .Select(m => m.Value)
                    .Where(tag => Attr(tag, "name") != null && Attr(tag, "type") != "checkbox"
                        && (Attr(tag, "type") != "submit" || Attr(tag, "name").EndsWith("LoginForm$LoginButton")))
                    .ToDictionary(tag => Attr(tag, "name"), tag => WebUtility.HtmlDecode(Attr(tag, "value") ?? ""));
                string form = fields.Keys.First(k => k.EndsWith("LoginForm$UserName"));
                fields[form] = settings["AdminUserName"];
                // The password field's name is derived from the user name field's, e.g.
                // "...LoginForm$UserName" becomes "...LoginForm$Password".
                fields[form.Replace("$UserName", "$Password")] = settings["AdminPassword"];
                string body = string.Join("&", fields.Select(f => Uri.EscapeDataString(f.Key) + "=" + Uri.EscapeDataString(f.Value)));
                Send(baseUrl + "/Login.aspx", Encoding.UTF8.GetBytes(body));

                // Sent with the cookies from the login post, so the request is made as the
                // logged-in administrator.
                string home = Send(baseUrl + "/Admin/AdminHome", null);
                Assert.Contains("<a href=\"/Admin/ApplicationSettings/List\">Change Application Settings</a>", home);
                Assert.Contains("<a href=\"/Admin/SecurityManagement\">Security Management</a>", home);
                Assert.Contains("<a href=\"/Admin/EmailTemplate\">Email Diagnostics</a>", home);
                Assert.Matches(@"<title>\s*Admin Home\s*</title>", home);
            } finally {
                // The leading "-" on the id makes kill signal the whole process group, so
                // processes started by the script stop too.
                using (var kill = Process.Start("kill", "-TERM -- -" + site.Id)) kill.WaitForExit();
                site.WaitForExit(10000);
            }
        }
    }

    static int FreePort() {
        var listener = new TcpListener(IPAddress.Loopback, 0);
        listener.Start();
        // Port 0 lets the OS choose an unused port, which is read back before the listener is
        // released.
        int port = ((IPEndPoint)listener.LocalEndpoint).Port;
        listener.Stop();
        return port;
    }

    string WaitFor(string url) {
        var started = DateTime.Now;
        while (true) {
            try {
                return Send(url, null);
            } catch (WebException) when (DateTime.Now - started < TimeSpan.FromMinutes(3)) {
                Thread.Sleep(1000);
            }
        }
    }

    // A GET, or a form POST when a body is given; keeps the cookies and follows redirects.
    string Send(string url, byte[] body) {
        var request = (HttpWebRequest)WebRequest.Create(url);
        request.CookieContainer = cookies;
        if (body != null) {
            request.Method = "POST";
            request.ContentType = "application/x-www-form-urlencoded";
            using (var stream = request.GetRequestStream()) stream.Write(body, 0, body.Length);
        }
        using (var response = request.GetResponse())
        using (var reader = new StreamReader(response.GetResponseStream()))
            return reader.ReadToEnd();
    }

    static string Attr(string tag, string name) {
        // Only double-quoted attributes preceded by whitespace match; Attr(tag, "value") on
        // value="" returns "", while a missing attribute returns null.
        var m = Regex.Match(tag, "\\s" + name + "=\"([^\"]*)\"", RegexOptions.IgnoreCase);
        return m.Success ? m.Groups[1].Value : null;
    }
}
