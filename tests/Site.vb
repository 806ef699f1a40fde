''' <summary>
''' The site as the start command serves it (fastcgi-mono-server4 behind nginx, on free 127.0.0.1
''' ports), from a copy of the built site with its own database made from the schema.
''' </summary>
Public Class Site
    Implements IDisposable

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "licenses-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly BaseUrl As String
    Private ReadOnly Hosts As New List(Of Process)

    Public Sub New()
        Dim repo As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test binaries' folder until it finds a folder holding a file named
        ' start; the trailing slash is trimmed first, because Path.GetDirectoryName of "/a/b/"
        ' gives "/a/b" and the loop would not climb.
        While Not File.Exists(Path.Combine(repo, "start"))
            repo = Path.GetDirectoryName(repo.TrimEnd("/"c))
        End While
        ' Root gets its own bin and App_Data folders, and App_Data has to exist before the schema
        ' is run so the database file can be created in it.
        Directory.CreateDirectory(Path.Combine(Root, "bin"))
        Directory.CreateDirectory(Path.Combine(Root, "App_Data"))
        For Each built As String In Directory.GetFiles(Path.Combine(repo, "src", "bin"))
            File.Copy(built, Path.Combine(Root, "bin", Path.GetFileName(built)))
        Next
        File.Copy(Path.Combine(repo, "src", "web.config"), Path.Combine(Root, "web.config"))
        Sql(File.ReadAllText(Path.Combine(repo, "src", "App_Data", "schema.sql")))

        Dim port As Integer = FreePort(), fastCgiPort As Integer = FreePort()
        ' Fills the placeholders in the repository's nginx template with the two chosen ports and
        ' the copy's root folder.
        File.WriteAllText(Path.Combine(Root, "nginx.conf"), File.ReadAllText(Path.Combine(repo, "conf", "nginx.conf")).Replace("@PORT@", CStr(port)).Replace("@FASTCGI_PORT@", CStr(fastCgiPort)).Replace("@ROOT@", Root))
        Hosts.Add(Process.Start(New ProcessStartInfo("fastcgi-mono-server4", "/applications=/:" & Root & " /socket=tcp:127.0.0.1:" & fastCgiPort) With {.UseShellExecute = False}))
        ' With master_process off, nginx runs as this single process, so killing it in Dispose
        ' stops the server; -p makes Root its prefix for relative paths.
        Hosts.Add(Process.Start(New ProcessStartInfo("nginx", "-g ""master_process off;"" -c " & Root & "/nginx.conf -p " & Root) With {.UseShellExecute = False}))
        BaseUrl = "http://127.0.0.1:" & port

        ' Polls every half second for up to 90 seconds until the error page answers with Access
        ' Denied, meaning nginx and the application both respond. Exceptions are swallowed only
        ' before the deadline; after it, the exception propagates. If the deadline passes with no
        ' match, construction simply finishes.
        Dim deadline As DateTime = DateTime.Now.AddSeconds(90)
        Do
            Threading.Thread.Sleep(500)
            Try
                If New Browser(Me).Open("/error/nonsecurityadmin.aspx").Contains("Access Denied") Then Exit Do
            Catch ex As Exception When DateTime.Now < deadline
            End Try
        Loop While DateTime.Now < deadline
    End Sub

    Private Shared Function FreePort() As Integer
        ' Binding to port 0 lets the operating system pick an unused loopback port, which is read
        ' back and then released for nginx or the FastCGI server to take.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>Runs SQL on the site's database and returns the first value it selects.</summary>
    Public Function Sql(text As String) As Object
        ' Opens a new connection for each call, so nothing is held open between statements.
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(Root, "App_Data", "app.db"))
            connection.Open()
            Using command As New SqliteCommand(text, connection)
                ' For the multi-statement schema this runs every statement; the result is the
                ' first column of the first row returned, or Nothing if no row comes back.
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each host As Process In Hosts
            ' Each host is waited on after the kill so its files are released before Root is
            ' deleted.
            host.Kill()
            host.WaitForExit()
        Next
        Directory.Delete(Root, True)
    End Sub

End Class

''' <summary>
''' A browser's session with the site: it keeps its cookies, follows redirects (noting each
''' Location) and posts the form back with every hidden field and the fields' current values.
''' </summary>
Public Class Browser

    Private ReadOnly Site As Site
    Private ReadOnly Client As HttpClient
    Public ReadOnly Redirects As New List(Of String)
    Public Html As String
    Private Url As Uri

    Public Sub New(site As Site)
        Me.Site = site
        ' Redirects are not followed automatically so Follow can record each Location, and the
        ' cookie container keeps the session between requests.
        Client = New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer()})
    End Sub

    Private Function Follow(response As HttpResponseMessage) As String
        Redirects.Clear()
        ' Only 302 responses are followed. Each Location is resolved against Url, which stays the
        ' first request's address until the loop ends, and is then replaced by the final request's
        ' address so PostBack posts to the page actually shown.
        While response.StatusCode = HttpStatusCode.Found
            Redirects.Add(response.Headers.GetValues("Location").First())
            response = Client.GetAsync(New Uri(Url, Redirects.Last())).Result
        End While
        Url = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    Public Function Open(path As String) As String
        Url = New Uri(Site.BaseUrl & path)
        Return Follow(Client.GetAsync(Url).Result)
    End Function

    ''' <summary>Signs in through the sign-in stand-in and opens the licences page.</summary>
    Public Function SignIn(user As String, Optional values As String = "") As String
        Return Open("/signin.aspx?UserID=" & user & "&ReturnUrl=/admin/licenses/default.aspx" & values)
    End Function

    Public Function PostBack(target As String, Optional argument As String = "", Optional field As String = Nothing, Optional value As String = Nothing) As String
        Dim form As New Dictionary(Of String, String)
        ' Three alternatives: hidden inputs, checked inputs and selects with their selected
        ' option. Attributes must appear in exactly this order.
        For Each found As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""|<input [^>]*name=""([^""]+)"" value=""([^""]*)"" checked|<select name=""([^""]+)""(?:(?!</select>)[\s\S])*?<option value=""([^""]*)"" selected")
            ' Skip(1) drops the whole-match group. Only the alternative that matched has
            ' successful groups, so this yields just its name and its decoded value.
            Dim groups As String() = found.Groups.Cast(Of Group)().Skip(1).Where(Function(group) group.Success).Select(Function(group) WebUtility.HtmlDecode(group.Value)).ToArray()
            ' Later fields with the same name overwrite earlier ones.
            form(groups(0)) = groups(1)
        Next
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = argument
        ' The explicit field is set last, so it overrides any value read from the page.
        If field IsNot Nothing Then form(field) = value
        Return Follow(Client.PostAsync(Url, New FormUrlEncodedContent(form)).Result)
    End Function

End Class
