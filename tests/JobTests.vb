' One test a job of the page, through HTTP as a browser uses it, and in this process for what only the session holds.
<Collection("Site")>
Public Class JobTests

  ''' <summary>
  ''' Every test of the collection shares the Site fixture and its database, so each test uses its
  ''' own host and record IDs.
  ''' </summary>
  Private ReadOnly Site As Site

  Public Sub New(ByVal site As Site)
    Me.Site = site
  End Sub

  ''' <summary>
  ''' For example, Query(4, "RDP") gives HostID=4, HostName=HOST4 and port 3389, while any other
  ''' type gets port 22; the 800 by 600 window at top 10, left 20 is what LaunchKey's pattern
  ''' expects.
  ''' </summary>
  Private Shared Function Query(ByVal hostID As Integer, ByVal type As String) As String
    Return "HostID=" & hostID & "&HostName=HOST" & hostID & "&Title=&RemoteConnectionType=" & type & "&RemoteConnectionPortNumber=" & If(type = "RDP", "3389", "22") &
      "&RemoteConnectionParameters=&FileTransfer=False&width=800&height=600&top=10&left=20"
  End Function

  ''' <summary>
  ''' Gives the host's newest audit description by AuditID, or Nothing when it has none, which the
  ''' refused launches assert.
  ''' </summary>
  Private Function LastAudit(ByVal hostID As Integer) As String
    Return Site.Value("SELECT Description FROM AuditingHosts WHERE HostID = @HostID ORDER BY AuditID DESC LIMIT 1", "@HostID", hostID.ToString())
  End Function

  ' The key of the psrsl:// link in the page's startup script, after checking the rest of the script.
  Private Function LaunchKey(ByVal page As String) As String
    Dim script As Match = Regex.Match(page, "openConnection\('psrsl://(\w+):(\w+)','800','600','10','20'\);")
    Assert.True(script.Success, page)
    ' The decoded URL must equal the address the tests reach the site at, since GetSiteBaseURL
    ' builds it from the request.
    Assert.Equal(Site.BaseURL, Encoding.UTF8.GetString(Site.FromHex(script.Groups(2).Value)))
    Return script.Groups(1).Value
  End Function

  ' The browser gateway's JSON that the page left in the session, decrypted.
  Private Function Gateway(ByVal browser As InProcessBrowser) As Dictionary(Of String, String)
    ' WRSL_P2 holds the hex of an IV followed by AES bytes, the layout Site.Decrypt reads.
    Return New Script.Serialization.JavaScriptSerializer().Deserialize(Of Dictionary(Of String, String))(Site.Decrypt(browser.Session("WRSL_P2")))
  End Function

  <Fact>
  Public Sub OpenShowsTheHostTheUsersCredentialsItsKeyAndTheSiteStyling()
    ' Only list 10 grants jdoe permission, so Forbidden Record in list 11 must stay off the page;
    ' account type Job1 supplies the image job1.png.
    Site.Execute("INSERT INTO PasswordLists (PasswordListID, SiteID, TreePath) VALUES (10, 1, '\Job1\Allowed'), (11, 1, '\Job1\Forbidden');" &
      "INSERT INTO PasswordListPermissions VALUES (10, 'jdoe');" &
      "INSERT INTO AccountTypes VALUES ('Job1', 'job1.png');" &
      "INSERT INTO Passwords (PasswordID, PasswordListID, Title, UserName, AccountType) VALUES (10, 10, 'Allowed Record', 'admin1', 'Job1'), (11, 11, 'Forbidden Record', 'admin2', '')")
    Dim page As String = New Browser(Site, "HostID=1&HostName=%3CWeb%2601%3E").Page
    ' The host name is sent URL-encoded as <Web&01> and must come back HTML-encoded.
    Assert.Contains("Host <strong>'&lt;Web&amp;01&gt;'</strong>", page)
    Assert.Matches("<img src=""/images/lookupimages/job1.png""[^>]*>&nbsp;\s*\\Job1\\Allowed\\admin1&nbsp;\(&nbsp;Allowed Record &nbsp;\)", page)
    Assert.DoesNotContain("Forbidden Record", page)
    Assert.Contains("value=""test-api-key"" name=""RemoteSessionAPIKey""", page)
    ' The CSS is site 1's row from Site's setup, and it must sit inside head.
    Assert.Matches("<head[^>]*>[\s\S]*<style type=""text/css"">body { color: #123456; }</style>[\s\S]*</head>", page)
  End Sub

  <Fact>
  Public Sub OpenWithoutAnAPIKeyDisablesTheLaunch()
    ' The Users row is shared with the other tests, so Finally puts the key back even when an
    ' assert fails.
    Site.Execute("UPDATE Users SET RemoteSessionAPIKey = '' WHERE UserID = 'jdoe'")
    Try
      Dim page As String = New Browser(Site, Query(2, "RDP")).Page
      Assert.Contains("Before you can use the Remote Session Launcher", page)
      Assert.DoesNotContain("id=""ManualCredentials""", page)
      Assert.Contains("<a id=""LaunchButton"" class=""aspNetDisabled stLink2_Disabled"">Launch</a>", page)
    Finally
      Site.Execute("UPDATE Users SET RemoteSessionAPIKey = 'test-api-key' WHERE UserID = 'jdoe'")
    End Try
  End Sub

  <Fact>
  Public Sub LaunchWithManualCredentialsStoresTheLinkForTheLauncher()
    ' The '<' in the password checks that the stored link keeps it raw.
    Dim page As String = New Browser(Site, Query(4, "RDP")).Launch("UserName", "bob", "Password", "p<ss")
    ' A manual account is prefixed with the host name, giving HOST4\bob, and the fields of a
    ' chosen record stay empty between the '~' separators.
    Assert.Equal("rdp~HOST4~3389~~~~HOST4\bob~~p<ss~", Site.StoredLink(LaunchKey(page)))
    Assert.EndsWith("initiated a Remote Session connection to Host 'HOST4' using the manual credentials of 'HOST4\bob'.", LastAudit(4))
  End Sub

  <Fact>
  Public Sub LaunchWithAChosenCredentialStoresItAndChecksItOut()
    ' RequiresCheckOut 1 with CheckInHour 2 makes the launch check record 50 out for two hours.
    Site.Execute("INSERT INTO PasswordLists (PasswordListID, SiteID, TreePath, RequiresCheckOut, CheckInHour) VALUES (50, 1, '\Job5', 1, 2);" &
      "INSERT INTO PasswordListPermissions VALUES (50, 'jdoe');" &
      "INSERT INTO Passwords (PasswordID, PasswordListID, Title, UserName, Password, AccountType, PrivateKey, ADDomainNetBIOS) VALUES (50, 50, 'Job5', 'admin5', 'pw5', 'Windows', 'KEY5', 'CORP')")
    Dim page As String = New Browser(Site, Query(5, "RDP")).Launch("PasswordListID", "50", "PasswordID", "50", "TreePathUserName", "\Job5\admin5")
    ' A chosen record's account is its ADDomainNetBIOS and UserName, CORP\admin5, followed by its
    ' PrivateKey and Password.
    Assert.Equal("rdp~HOST5~3389~~Windows~50~CORP\admin5~KEY5~pw5", Site.StoredLink(LaunchKey(page)))
    Dim record As DataRow = Site.Query("SELECT CheckOutUserID, CheckInTime FROM Passwords WHERE PasswordID = 50").Rows(0)
    Assert.Equal("jdoe", record("CheckOutUserID"))
    ' The check-out starts during the post, before Now is read here, so its CheckInTime, which is
    ' the start plus 2 hours, lies between 1.9 and 2 hours after this Now.
    Assert.InRange(CDate(record("CheckInTime")), Now.AddHours(1.9), Now.AddHours(2))
    Assert.Contains("'CORP\admin5'", LastAudit(5))
  End Sub

  <Fact>
  Public Sub LaunchOnAListThatRequiresAReasonAsksForItThenAuditsIt()
    Site.Execute("INSERT INTO PasswordLists (PasswordListID, SiteID, TreePath, ProvideAReason) VALUES (60, 1, '\Job6', 1);" &
      "INSERT INTO PasswordListPermissions VALUES (60, 'jdoe');" &
      "INSERT INTO Passwords (PasswordID, PasswordListID, Title, UserName, Password) VALUES (60, 60, 'Job6', 'admin6', 'pw6')")
    Dim browser As New Browser(Site, Query(6, "RDP"))
    ' The first post carries no Reason, so it must stop at the reason prompt without a launch
    ' script.
    Dim page As String = browser.Launch("PasswordListID", "60", "PasswordID", "60")
    Assert.Contains("id=""ProvideReason""", page)
    Assert.DoesNotContain("id=""ManualCredentials""", page)
    Assert.DoesNotContain("openConnection('", page)
    ' LaunchKey asserts that the second post, which has a Reason, emits the launch link.
    LaunchKey(browser.Launch("PasswordListID", "60", "PasswordID", "60", "Reason", "patching"))
    Assert.EndsWith(" Reason = patching", LastAudit(6))
  End Sub

  <Fact>
  Public Sub LaunchWithACredentialCheckedOutToAnotherUserIsRefused()
    ' Record 70 stays checked out to SomeOne for another hour, so jdoe's launch must be refused.
    Site.Execute("INSERT INTO PasswordLists (PasswordListID, SiteID, TreePath, RequiresCheckOut, CheckInHour) VALUES (70, 1, '\Job7', 1, 1);" &
      "INSERT INTO PasswordListPermissions VALUES (70, 'jdoe');" &
      "INSERT INTO Passwords (PasswordID, PasswordListID, Title, UserName, CheckOutUserID, CheckInTime) VALUES (70, 70, 'Job7', 'admin7', 'SomeOne', @CheckInTime)",
      "@CheckInTime", Now.AddHours(1))
    ' Counts the RSLTempData rows before the post; an unchanged count afterwards shows that no
    ' link was stored.
    Dim stored As String = Site.Value("SELECT COUNT(*) FROM RSLTempData")
    Dim page As String = New Browser(Site, Query(7, "RDP")).Launch("PasswordListID", "70", "PasswordID", "70")
    Assert.Contains("<span id=""CredentialsCheckedOutAlert""", page)
    Assert.Matches("<a id=""LaunchButton"" title=""The selected Credential is checked out to another user[^""]*"" class=""stLink2_Disabled""", page)
    Assert.DoesNotContain("openConnection('", page)
    Assert.Equal(stored, Site.Value("SELECT COUNT(*) FROM RSLTempData"))
    Assert.Null(LastAudit(7))
    Assert.Equal("SomeOne", Site.Value("SELECT CheckOutUserID FROM Passwords WHERE PasswordID = 70"))
  End Sub

  <Fact>
  Public Sub LaunchInTheBrowserRecordsAndAuditsTheConnection()
    ' The two types use hosts 81 and 82 so that their recording and audit rows don't mix.
    For Each type As String In {"RDP", "SSH"}
      Dim hostID As Integer = If(type = "RDP", 81, 82)
      ' BrowserBased=True must start a session recording for the host and make the page close its
      ' window.
      Dim page As String = New Browser(Site, Query(hostID, type) & "&BrowserBased=True").Launch("UserName", "bob", "Password", "pw8")
      Assert.Contains("Close_WebWindow();", page)
      Dim recording As DataRow = Site.Query("SELECT UserID, RemoteConnectionType FROM SessionRecordings WHERE HostName = @HostName", "@HostName", "HOST" & hostID).Rows(0)
      Assert.Equal("jdoe", recording("UserID"))
      Assert.Equal(type, recording("RemoteConnectionType"))
      Assert.Contains("connection to Host 'HOST" & hostID & "'", LastAudit(hostID))
    Next
    ' The gateway's JSON, which only the session holds, keeps the quotes of a title and, in SSH's connection string, the backslash and quote of a password.
    Dim rdp As New InProcessBrowser(Query(83, "RDP").Replace("Title=", "Title=Web+%22One%22") & "&BrowserBased=True")
    rdp.Launch("UserName", "bob", "Password", "pw8")
    Assert.Equal("Web ""One""", Gateway(rdp)("hosttitle"))
    Dim ssh As New InProcessBrowser(Query(84, "SSH") & "&BrowserBased=True")
    ssh.Launch("UserName", "bob", "Password", "p\w""8")
    ' The SSH connection string is itself a query string, so its pwd value is parsed out before
    ' comparing.
    Assert.Equal("p\w""8", HttpUtility.ParseQueryString(Gateway(ssh)("sshconnectionstring"))("pwd"))
  End Sub

  <Fact>
  Public Sub LaunchWithNoAccountAsksForOne()
    Dim stored As String = Site.Value("SELECT COUNT(*) FROM RSLTempData")
    Dim page As String = New Browser(Site, Query(9, "RDP")).Launch()
    Assert.Contains("alert(""Please specify the account you would like to authenticate with."");", page)
    Assert.Equal(stored, Site.Value("SELECT COUNT(*) FROM RSLTempData"))
    Assert.Null(LastAudit(9))
  End Sub

End Class
