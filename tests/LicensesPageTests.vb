''' <summary>
''' The licences page's jobs, through the site as it is served, then the rules that they rest on.
''' </summary>
Public Class LicensesPageTests
    Implements IClassFixture(Of Site)

    Private ReadOnly Site As Site
    Private ReadOnly Browser As Browser

    ''' <summary>
    ''' xUnit builds the class anew for each test, so each test gets its own Browser. The Site
    ''' fixture, and with it the database, is shared by every test of the class, which is why tests
    ''' that change rows put them back in Finally.
    ''' </summary>
    Public Sub New(site As Site)
        Me.Site = site
        Browser = New Browser(site)
    End Sub

    ''' <summary>
    ''' Counts grid rows by the postback references to each row's LinkButton1, whose closing quote
    ''' is HTML-encoded as &amp;#39;.
    ''' </summary>
    Private Shared Function Rows(html As String) As Integer
        Return Regex.Matches(html, "\$LinkButton1&#39;").Count
    End Function

    Private Shared Function TrialButtons(html As String) As String()
        ' Names of the trial buttons in row order, taken from the r<n> segment that each row gives
        ' its controls' IDs.
        Return Regex.Matches(html, "\$r\d+\$(\w+TrialButton)&#39;").Cast(Of Match)().Select(Function(found) found.Groups(1).Value).ToArray()
    End Function

    <Fact>
    Public Sub AdministratorOpensThePage()
        Site.Sql("UPDATE Licenses SET RegistrationKey = 'KEY-FROM-DB' WHERE LicenseID = 4; UPDATE SystemSettings SET LicenseReminder = 0")
        Browser.SignIn("admin", "&FIPSMode=True")
        Dim html As String = Browser.Open("/admin/licenses/default.aspx?LicenseType=Bob's%20Type")
        Assert.Equal(4, Rows(html))
        Assert.Contains("KEY-FROM-DB", html)
        Assert.Contains("value=""False"" checked", html)
        Assert.Contains("var UpdatedLicenseType = 'Bob\u0027s Type';", html)
        Assert.Equal(6, Regex.Matches(html, "&FIPSMode=True';").Count)
    End Sub

    <Fact>
    Public Sub SessionWithoutUserIsSentToSignIn()
        Browser.Open("/admin/licenses/default.aspx")
        ' Server.UrlEncode writes lowercase hex escapes, so "/" becomes %2f in the ReturnUrl.
        Assert.Equal("/signin.aspx?ReturnUrl=%2fadmin%2flicenses%2fdefault.aspx", Browser.Redirects.Single())
    End Sub

    <Fact>
    Public Sub UserWithoutTheRoleIsSentToTheErrorPage()
        Browser.SignIn("auditor")
        ' Last, since the page's redirect to the error page comes after the sign-in's own redirect
        ' to ReturnUrl.
        Assert.Equal("/error/nonsecurityadmin.aspx", Browser.Redirects.Last())
        Assert.Contains("Access Denied", Browser.Html)
    End Sub

    <Fact>
    Public Sub LicenceTypeLinkOpensItsEditPage()
        Browser.SignIn("admin")
        ' r3 is the row with ItemIndex 3, the fourth on the page; the space in the licence type
        ' reaches the URL as %20.
        Browser.PostBack("RadGrid1$r3$LinkButton1")
        Assert.Equal("/admin/licenses/edit.aspx?LicenseType=High%20Availability", Browser.Redirects.Single())
    End Sub

    <Fact>
    Public Sub ReminderSwitchIsSaved()
        Site.Sql("UPDATE SystemSettings SET LicenseReminder = 1")
        Browser.SignIn("admin")
        Browser.PostBack("LicenseReminder_1", "", "LicenseReminder", "False")
        ' SQLite holds the Boolean as an integer, read back as the Long 0.
        Assert.Equal(0L, Site.Sql("SELECT LicenseReminder FROM SystemSettings"))
        Assert.Contains("value=""False"" checked", Browser.Open("/admin/licenses/default.aspx"))
    End Sub

    <Fact>
    Public Sub GridLayoutIsSavedAndApplied()
        Site.Sql("DELETE FROM GridSettings")
        Browser.SignIn("admin", "&ScreenResolution=1280x720")
        Browser.PostBack("GridActionsComboBox", "", "GridActionsComboBox", "Save")
        ' No setting is saved after the DELETE above, so the grid is still at its default page
        ' size of 10, and that is what Save stores.
        Assert.Equal(10L, Site.Sql("SELECT PageSize FROM GridSettings WHERE UserID = 'admin' AND GridName = 'Licenses' AND ScreenResolution = '1280x720'"))
        Assert.Contains("displayPopupMessage('Grid Settings Successfully Saved.');", Browser.Html)

        Site.Sql("UPDATE GridSettings SET PageSize = 3")
        ' A saved page size of 3 shows 3 of the 4 rows on the first page.
        Assert.Equal(3, Rows(Browser.Open("/admin/licenses/default.aspx")))
        ' A page size of 0 turns paging off, so all 4 + 7 = 11 rows are shown.
        Site.Sql("UPDATE GridSettings SET PageSize = 0; INSERT INTO Licenses (LicenseType) VALUES ('5'), ('6'), ('7'), ('8'), ('9'), ('10'), ('11')")
        Try
            Assert.Equal(11, Rows(Browser.Open("/admin/licenses/default.aspx")))
        Finally
            Site.Sql("DELETE FROM Licenses WHERE LicenseID > 4")
        End Try
    End Sub

    <Fact>
    Public Sub QueryAvailableLicensesKeepsTheClientAccessCount()
        ' The new application domain loads InSite from the site's bin folder, so the test assembly
        ' must be copied there first.
        File.Copy(GetType(InSite).Assembly.Location, Path.Combine(Site.Root, "bin", "Tests.dll"), True)
        Dim host As InSite = CType(Hosting.ApplicationHost.CreateApplicationHost(GetType(InSite), "/", Site.Root), InSite)
        Assert.Equal({"5", Nothing}, host.QueryAvailableLicenses())

        ' When the licences can't be read, the error is recorded and the earlier count stays.
        Dim logged As Object = Site.Sql("SELECT COUNT(*) FROM DebugInfo")
        Site.Sql("ALTER TABLE Licenses RENAME TO Unreadable")
        Try
            Assert.Equal({"5", "SQLite error" & vbCrLf & "no such table: Licenses"}, host.QueryAvailableLicenses())
        Finally
            Site.Sql("ALTER TABLE Unreadable RENAME TO Licenses")
        End Try
        ' ReportError writes exactly one DebugInfo row through AddDebugInfoData.
        Assert.Equal(CLng(logged) + 1, Site.Sql("SELECT COUNT(*) FROM DebugInfo"))
    End Sub

    ''' <summary>
    ''' With no TrialDaysLeft the text has no leading space. 0 keeps the space but drops the count,
    ''' 1 says "day", and 12 says "days".
    ''' </summary>
    <Theory>
    <InlineData(Nothing, ">(Request Trial Extension)<")>
    <InlineData("1", "> (Request Trial Extension - 1 day left)<")>
    <InlineData("0", "> (Request Trial Extension)<")>
    <InlineData("12", "> (Request Trial Extension - 12 days left)<")>
    Public Sub TrialExtensionWordsTheDaysLeft(daysLeft As String, text As String)
        Assert.Contains(text, Browser.SignIn("admin", If(daysLeft Is Nothing, "", "&TrialDaysLeft=" & daysLeft)))
    End Sub

    <Fact>
    Public Sub TrialButtonsFollowEachRowsLicence()
        Assert.Equal({"ExtendEntTrialButton", "ExtendPasswordResetTrialButton", "RequestRemoteSiteTrialButton", "HATrialButton"}, TrialButtons(Browser.SignIn("admin")))
        ' Client access licences beyond the trial's 5, a portal not installed, remote sites on trial.
        Site.Sql("UPDATE Licenses SET NoLicenses = 25 WHERE LicenseID = 1; UPDATE Licenses SET NoLicenses = NULL, RegistrationName = NULL WHERE LicenseID = 2; UPDATE Licenses SET NoLicenses = 5, RegistrationName = 'Trial License' WHERE LicenseID = 3")
        Try
            Assert.Equal({"RequestPasswordResetTrialButton", "ExtendRemoteSiteTrialButton", "HATrialButton"}, TrialButtons(Browser.Open("/admin/licenses/default.aspx")))
        Finally
            Site.Sql("UPDATE Licenses SET NoLicenses = 5 WHERE LicenseID = 1; UPDATE Licenses SET NoLicenses = 5, RegistrationName = 'Trial License' WHERE LicenseID = 2; UPDATE Licenses SET NoLicenses = NULL, RegistrationName = NULL WHERE LicenseID = 3")
        End Try
    End Sub

    <Fact>
    Public Sub HideElementsAndPassiveNodeLimitThePage()
        Dim html As String = Browser.SignIn("admin")
        Assert.Contains("id=""ReminderDiv""", html)
        Assert.DoesNotContain("disabled", html)

        ' Each SignIn clears the session, so HideElements here does not carry on to the
        ' PassiveNode sign-in below.
        html = Browser.SignIn("admin", "&HideElements=True")
        Assert.DoesNotContain("id=""BottomControls""", html)
        Assert.DoesNotContain("id=""ReminderDiv""", html)

        Assert.Matches("<select name=""GridActionsComboBox""[^>]*disabled", Browser.SignIn("admin", "&PassiveNode=True"))
    End Sub

End Class

''' <summary>Runs QueryAvailableLicenses in an application domain of the site, in one session.</summary>
Public Class InSite
    Inherits MarshalByRefObject

    ''' <summary>
    ''' One session outlives every call, so a later call still sees the TotalLicenseCount set by an
    ''' earlier one, which the failing read in the test relies on.
    ''' </summary>
    Private ReadOnly Session As New SessionState.HttpSessionStateContainer("test", New SessionState.SessionStateItemCollection(), New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionState.SessionStateMode.InProc, False)

    Public Function QueryAvailableLicenses() As String()
        ' Each call gets a new HttpContext whose output is thrown away, and then the same session
        ' is attached to it.
        HttpContext.Current = New HttpContext(New Hosting.SimpleWorkerRequest("default.aspx", "", TextWriter.Null))
        SessionState.SessionStateUtility.AddHttpSessionStateToContext(HttpContext.Current, Session)
        admin_licenses_default.QueryAvailableLicenses()
        Return {CStr(HttpContext.Current.Session("TotalLicenseCount")), CStr(HttpContext.Current.Session("ErrorCode"))}
    End Function

End Class
