' The rules of the page's own classes, called in this process with a signed-in session.
<Collection("Site")>
Public Class RuleTests

  Public Sub New(ByVal site As Site)
    Me.Site = site
    ' A bare HttpContext with a session lets the Passwordstate classes, which read
    ' HttpContext.Current.Session, run outside a request, signed in as jdoe.
    HttpContext.Current = New HttpContext(New Hosting.SimpleWorkerRequest("", "", TextWriter.Null))
    SessionState.SessionStateUtility.AddHttpSessionStateToContext(HttpContext.Current, New SessionState.HttpSessionStateContainer("rules",
      New SessionState.SessionStateItemCollection(), New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionState.SessionStateMode.InProc, False))
    Session("UserID") = "jdoe"
  End Sub

  Private ReadOnly Site As Site

  Private ReadOnly Property Session As SessionState.HttpSessionState
    Get
      Return HttpContext.Current.Session
    End Get
  End Property

  <Fact>
  Public Sub CredentialsAreTheSitesPermittedListsNarrowedByText()
    ' List 101 gives jdoe no permission and list 102 belongs to site 2, so only Alpha and Beta of
    ' list 100 can appear.
    Site.Execute("INSERT INTO PasswordLists (PasswordListID, SiteID, TreePath) VALUES (100, 1, '\Rules\Mine'), (101, 1, '\Rules\NotMine'), (102, 2, '\Rules\OtherSite');" &
      "INSERT INTO PasswordListPermissions VALUES (100, 'jdoe'), (102, 'jdoe');" &
      "INSERT INTO Passwords (PasswordID, PasswordListID, Title, UserName, Description) VALUES (100, 100, 'Alpha', 'alpha', 'first'), (101, 100, 'Beta', 'beta', 'second')," &
      " (102, 101, 'Gamma', 'gamma', ''), (103, 102, 'Delta', 'delta', '')")
    ' Rows outside \Rules\ are dropped, since other tests' records share the database.
    Dim Titles As Func(Of String, String()) = Function(text) Passwordstate.Password.QueryPasswordsforRemoteSessionCredentials("jdoe", text, "1").Rows.Cast(Of DataRow)() _
      .Where(Function(row) row("TreePathUserName").ToString().StartsWith("\Rules\")).Select(Function(row) row("Title").ToString()).ToArray()
    Assert.Equal({"Alpha", "Beta"}, Titles(""))
    Assert.Equal({"Beta"}, Titles("SECOND"))
    ' The search spans path, title and user name: "rules\MINE alpha" lies across Alpha's TreePath
    ' and Title, and case is ignored.
    Assert.Equal({"Alpha"}, Titles("rules\MINE alpha"))
  End Sub

  <Fact>
  Public Sub CheckOutCoversLinkedRecordsAndEndsAtItsCheckInTime()
    ' OTHER's check-out of 110 ended a minute ago; 111 shares its LinkID from another list, and
    ' 112 has an empty one.
    Site.Execute("INSERT INTO PasswordLists (PasswordListID, SiteID, TreePath, RequiresCheckOut, CheckInMin) VALUES (110, 1, '\Rules\CheckOut', 1, 30), (111, 1, '\Rules\Linked', 0, 0);" &
      "INSERT INTO Passwords (PasswordID, PasswordListID, LinkID, CheckOutUserID, CheckInTime) VALUES (110, 110, 'L110', 'OTHER', @Past), (111, 111, 'L110', '', NULL), (112, 110, '', '', NULL)",
      "@Past", Now.AddMinutes(-1))
    Passwordstate.Password.QueryPasswordCheckeSettings("110", False)
    Assert.Equal("True", Session("RequiresCheckOut"))
    Assert.Equal("", Session("CheckOutUserID"))
    ' Takes the list, duration and LinkID that the settings call just stored, so that call must
    ' come first.
    Passwordstate.Password.CheckOutPassword("110", Session("PasswordListID"), Session("CheckInHour"), Session("CheckInMin"), Session("LinkID"))
    Passwordstate.Password.QueryPasswordCheckeSettings("110", False)
    Assert.Equal("jdoe", Session("CheckOutUserID"))
    ' 111 is checked out through LinkID L110, while 112, in the same list but with no LinkID, is
    ' not.
    Assert.Equal({"jdoe", "jdoe", ""}, Site.Query("SELECT CheckOutUserID FROM Passwords WHERE PasswordID IN (110, 111, 112) ORDER BY PasswordID").Rows.Cast(Of DataRow)().Select(Function(row) row(0).ToString()))
  End Sub

  <Fact>
  Public Sub HexStringOfKnownBytes()
    ' Each byte gives two upper-case hex digits with no separator.
    Assert.Equal("00FF1A", Passwordstate.Crypto.ToHexString(New Byte() {0, 255, 26}))
  End Sub

End Class
