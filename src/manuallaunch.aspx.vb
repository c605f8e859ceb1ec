Imports System.Web

Partial Public Class remotesessionlauncher_manuallaunch
  Inherits System.Web.UI.Page

  'Mono's System.Web has no Control.ValidateRequestMode: the compiled page's FrameworkInitialize sets it here instead
  Protected Shadows Property ValidateRequestMode As System.Web.UI.ValidateRequestMode

  ''' <summary>
  ''' Runs on every request, postbacks included, so the search box is bound again each time to the
  ''' user's remote-session credentials for the current site; matching uses Contains, so typing part
  ''' of the tree path, title, user name or description finds an entry, and the chosen entry's value
  ''' is its PasswordID.
  ''' </summary>
  Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    RadSearchBox1.DataSource = Passwordstate.Password.QueryPasswordsforRemoteSessionCredentials(Session("UserID"), "", Session("SiteID"))
    RadSearchBox1.Filter = Telerik.Web.UI.SearchBoxFilter.Contains
    RadSearchBox1.DataTextField = "TreePathTitleUserNameDescription"
    RadSearchBox1.DataValueField = "PasswordID"

    ' Only on the first request: set up styling, the host description and the API key check, which
    ' postbacks then keep through view state.
    If Page.IsPostBack = False Then

      Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)
      litHead.Text = System.Environment.NewLine & Passwordstate.Common.ReturnCSSStyling()

      ' The host name comes straight from the query string, so it is HTML-encoded before being
      ' placed inside the label's markup.
      DescriptionLabal.Text = "Please search, or manually supply credentials below to initiated a Remote Session connection to Host <strong>'" & HttpUtility.HtmlEncode(Request.QueryString("HostName")) & "'</strong>."

      RadSearchBox1.Focus()

      RemoteSessionAPIKey.Text = Passwordstate.Authenticate.QueryUsersRemoteSessionAPIKey(System.Web.HttpContext.Current.Session("UserID"))

      ' Without a remote-session API key, the manual credential fields are hidden and the launch
      ' button is disabled with its client click removed, so no launch can start from this page.
      If RemoteSessionAPIKey.Text = "" Then
        DescriptionLabal.Text = "Before you can use the Remote Session Launcher, you need to go to your Preferences page and create an API Key, and also install the Passwordstate Remote Session Launcher utility."
        ManualCredentials.Visible = False
        LaunchButton.Enabled = False
        LaunchButton.OnClientClick = Nothing
        LaunchButton.CssClass = "stLink2_Disabled"
        Exit Sub
      End If

    End If

  End Sub

  ''' <summary>
  ''' Returns True unless the selected credential needs check-out and is already checked out to
  ''' someone else; in that case it disables the button, shows the alert and returns False. It is
  ''' called from LaunchRemoteSession before any check-out is attempted.
  ''' </summary>
  Function QueryIfPasswordCheckedOut() As Boolean

    ' Default result: no selection, no check-out requirement or no current holder all count as
    ' launchable.
    QueryIfPasswordCheckedOut = True

    Dim SelectedPasswordID As String = PasswordID.Text
    CredentialsCheckedOutAlert.Visible = False

    ' Reset the button to its enabled look on every call, so a warning left by an earlier
    ' selection does not stay on a new one.
    LaunchButton.ToolTip = ""
    LaunchButton.Attributes("OnClick") = ""
    LaunchButton.CssClass = "stLink2"

    If Not SelectedPasswordID = "" Then

      ' The checks below read RequiresCheckOut and CheckOutUserID from the session right after
      ' this call, so they reflect whatever this call left there.
      Passwordstate.Password.QueryPasswordCheckeSettings(SelectedPasswordID, False)

      If Session("RequiresCheckOut") = "True" Then
        If Session("CheckOutUserID") <> "" Then

          ' The holder's ID is lowercased before it is compared with the current UserID. For
          ' example, holder "5" against user "5" passes, while holder "7" against user "5" blocks
          ' the launch.
          If Session("CheckOutUserID").ToString.ToLower <> Session("UserID") Then
            LaunchButton.ToolTip = "The selected Credential is checked out to another user, and you cannot authenticate with it until it's checked back in."
            LaunchButton.OnClientClick = Nothing
            LaunchButton.CssClass = "stLink2_Disabled"
            CredentialsCheckedOutAlert.Visible = True

            Return False
          End If

        End If

      End If

    End If

  End Function

  ''' <summary>
  ''' Decides between three paths: with neither a selection nor a full manual user name and
  ''' password, it shows an alert; with no selection, it launches with the typed credentials; with a
  ''' saved credential, it may first ask for a reason.
  ''' </summary>
  Protected Sub LaunchButton_Click(sender As Object, e As EventArgs) Handles LaunchButton.Click

    Dim SelectedPasswordID As String = PasswordID.Text

    ' PasswordID "0" or empty means nothing was chosen from the search box. Example: "0" with user
    ' "admin" but an empty password hits this alert.
    If (SelectedPasswordID = "0" Or SelectedPasswordID = "") And (UserName.Text = "" Or Password.Text = "") Then 'If no selection/manual credentials have been selected/supplied
      RadAjaxManager1.Alert("Please specify the account you would like to authenticate with.")
      Exit Sub
    ElseIf SelectedPasswordID = "0" Or SelectedPasswordID = "" Then 'If user has chosen to manually authenticate
      LaunchRemoteSession()
      Exit Sub
    End If

    Dim SelectedPasswordListID As String = PasswordListID.Text

    If Not SelectedPasswordListID = "" Then

      ' When the credential's list demands a reason and none was typed, the reason panel replaces
      ' the manual fields and nothing launches. The next click, with Reason filled in, reaches
      ' LaunchRemoteSession.
      If Passwordstate.PasswordList.GetProvideAReason(SelectedPasswordListID) = True Then
        If Reason.Text = "" Then
          ProvideReason.Visible = True
          ManualCredentials.Visible = False
          Reason.Focus()
        Else
          LaunchRemoteSession()
        End If
      Else
        LaunchRemoteSession()
      End If
    Else
      LaunchRemoteSession()
    End If

  End Sub

  Sub LaunchRemoteSession()

    Dim CanLaunchConnection As Boolean = True
    Dim SelectedPasswordID As String = PasswordID.Text
    Dim ConnectionPassword As String = ""
    Dim AccountType As String = ""
    Dim Private_Key As String = ""
    Dim MyPasswordPrivateID As String = ""

    Dim HostID As String = Request.QueryString("HostID")
    Dim HostName As String = Request.QueryString("HostName")
    Dim Title As String = Request.QueryString("Title")
    Dim ConnectionUserName As String = UserName.Text
    Dim RemoteConnectionType As String = Request.QueryString("RemoteConnectionType")
    Dim RemoteConnectionPortNumber As String = Request.QueryString("RemoteConnectionPortNumber")
    Dim RemoteConnectionParameters As String = Request.QueryString("RemoteConnectionParameters")
    Dim FileTransfer As String = Request.QueryString("FileTransfer")
    Dim width As String = Request.QueryString("width")
    Dim height As String = Request.QueryString("height")
    Dim top As String = Request.QueryString("top")
    Dim left As String = Request.QueryString("left")

    Dim link As String = ""
    Dim encodedLink As String = ""

    ' An RDP user name with no domain part is prefixed with the host, e.g. host "SRV01" and user
    ' "admin" give "SRV01\admin". For stored credentials this value is replaced from the database
    ' row below.
    If RemoteConnectionType = "RDP" AndAlso Not ConnectionUserName.Contains("\") AndAlso Not ConnectionUserName.Contains("@") Then
      ConnectionUserName = HostName & "\" & ConnectionUserName
    End If

    If SelectedPasswordID = "0" Or SelectedPasswordID = "" Then 'If user has chosen to manually authenticate
      ConnectionPassword = Me.Password.Text
      ' Manual link: tilde-separated type, host, port and parameters, then empty account type and
      ' private ID, the user, an empty key field, then the typed password.
      link = RemoteConnectionType.ToLower & "~" & HostName & "~" & RemoteConnectionPortNumber & "~" & RemoteConnectionParameters & "~~~" & ConnectionUserName & "~~" & Me.Password.Text & "~"
    Else
      ' The result only gates the launch further down; the stored credential is still read and the
      ' link built either way.
      CanLaunchConnection = QueryIfPasswordCheckedOut()

      Dim SelectedPasswordListID As String = PasswordListID.Text
      Dim Passwords As DataTable = Passwordstate.Password.QueryPassword(SelectedPasswordListID, SelectedPasswordID)

      ' Each row overwrites the values, so the last row wins; an empty table leaves the password,
      ' user name, account type and key empty.
      For Each dr As DataRow In Passwords.Rows
        ConnectionPassword = dr("Password").ToString
        ConnectionUserName = dr("UserName").ToString
        AccountType = dr("AccountType").ToString
        Private_Key = dr("PrivateKey").ToString
        MyPasswordPrivateID = dr("PasswordID").ToString
        ' The PasswordID is sent on only when the credential carries a private key.
        If Private_Key = "" Then MyPasswordPrivateID = ""
        ' An RDP user with no "@" or "\" gets the row's NetBIOS domain as a prefix, e.g. "CORP"
        ' and "svc" give "CORP\svc".
        If RemoteConnectionType = "RDP" AndAlso Not dr("ADDomainNetBIOS").ToString = "" AndAlso (Not ConnectionUserName.Contains("@") And Not ConnectionUserName.Contains("\")) Then
          ConnectionUserName = dr("ADDomainNetBIOS").ToString & "\" & ConnectionUserName
        End If
      Next

      Passwords.Dispose()

      link = RemoteConnectionType.ToLower & "~" & HostName & "~" & RemoteConnectionPortNumber & "~" & RemoteConnectionParameters & "~" & AccountType & "~" & MyPasswordPrivateID & "~" & ConnectionUserName & "~" & Private_Key & "~" & ConnectionPassword

      If Session("RequiresCheckOut") = "True" Then
        ' Check-out happens only when the credential needs it and nobody holds it yet. In that
        ' case QueryIfPasswordCheckedOut has already returned True.
        If Session("CheckOutUserID") = "" Then
          Passwordstate.Password.CheckOutPassword(SelectedPasswordID, Session("PasswordListID"), Session("CheckInHour"), Session("CheckInMin"), Session("LinkID"))
        End If
      End If

    End If

    If CanLaunchConnection Then

      If Request.QueryString("BrowserBased") = "True" Then

        SetRemoteSessionLaunchParamaters(RemoteConnectionType, HostName, RemoteConnectionPortNumber, ConnectionUserName, ConnectionPassword, FileTransfer)

        System.Web.UI.ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", "Close_WebWindow();", True)
        Exit Sub

      Else

        Dim encodedParams As String = Passwordstate.RemoteSessionCredential.AddRSLTempData(link, "", True)

        Dim encodedBaseURL As String = Passwordstate.Common.GetEncodedBaseURL()
        encodedLink = "psrsl://" & encodedParams & ":" & encodedBaseURL

        ' Every argument is JavaScript-string-encoded because it is placed inside single-quoted
        ' literals in the startup script.
        Dim Script As String = "openConnection('" & HttpUtility.JavaScriptStringEncode(encodedLink) & "','" & HttpUtility.JavaScriptStringEncode(width) & "','" & HttpUtility.JavaScriptStringEncode(height) & "','" & HttpUtility.JavaScriptStringEncode(top) & "','" & HttpUtility.JavaScriptStringEncode(left) & "');"

        Dim AuditDetails As String = ""
        If Not Title = "" Then
          AuditDetails = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection to Host '" & HostName & "' (" & Title & ") using the manual credentials of '" & ConnectionUserName & "'."
        Else
          AuditDetails = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection to Host '" & HostName & "' using the manual credentials of '" & ConnectionUserName & "'."
        End If

        ' A typed reason is added to the audit text, so the reason requested in LaunchButton_Click
        ' ends up in the host audit.
        If Not Reason.Text = "" Then AuditDetails = AuditDetails & " Reason = " & Reason.Text

        Passwordstate.Audit.AddHostAuditing("Remote Session Connection", AuditDetails, 0, 0, HostID)

        System.Web.UI.ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", Script, True)

      End If
    End If
  End Sub

  ''' <summary>
  ''' Builds the gateway's JSON for RDP or SSH, audits the launch, encrypts the timestamp and JSON
  ''' as hex strings, and leaves them and related values in WRSL_ session keys for the browser-based
  ''' window.
  ''' </summary>
  Sub SetRemoteSessionLaunchParamaters(ByVal RemoteConnectionType As String, ByVal HostName As String, ByVal RemoteConnectionPortNumber As String, ByVal MyUserName As String, ByVal MyPassword As String, FileTransfer As Boolean)

    'get details the main window requires
    Dim HostID As String = Request.QueryString("HostID")
    Dim Title As String = Request.QueryString("Title")

    Dim MyLink_P1 As String = ""
    Dim MyLink_P2 As String = ""

    Dim GatewayJSON As String = ""
    Dim RecordSessions As String = "0"

    ' Session("GatewayURL") is read after this call, for this site.
    Passwordstate.SystemSetting.QueryGatewayURL(System.Web.HttpContext.Current.Session("SiteID"))

    If Session("RecordSessions") = "True" Then RecordSessions = "1"

    ' The JSON below is built by string joins, so backslashes and double quotes in the user name
    ' and password are escaped by hand. For example, the password a"b\c becomes a\"b\\c.
    If RemoteConnectionType = "RDP" Then
      MyUserName = MyUserName.Replace("\", "\\")
      MyPassword = MyPassword.Replace("\", "\\")
      MyPassword = MyPassword.Replace("""", "\""")  'escape double quotes for the JSON string - this value cannot be url encoded

      Dim RDPKeyboard As String = "1033"
      ' A "0" setting means unset: the user's keyboard wins, then the system-wide value, and
      ' otherwise the fixed default.
      If Session("RDPKeyboard") <> "0" Then
        RDPKeyboard = Session("RDPKeyboard")
      ElseIf Session("SystemWideRDPKeyboard") <> "0" Then
        RDPKeyboard = Session("SystemWideRDPKeyboard")
      End If

      GatewayJSON = "{ ""gateway"": """ & Session("GatewayURL") & """, ""server"": """ & HttpUtility.JavaScriptStringEncode(HostName) & """, ""hosttitle"": """ & HttpUtility.JavaScriptStringEncode(Title) & """, ""port"": """ & HttpUtility.JavaScriptStringEncode(RemoteConnectionPortNumber) & """, ""user"": """ & MyUserName & """, ""pwd"": """ & MyPassword & """, ""keyboard"": """ & RDPKeyboard & """, ""mapClipboard"": ""on"", ""mapDisk"": ""on"", ""sessionRecord"": """ & RecordSessions & """, ""passwordstateURL"": """ & Passwordstate.Common.GetSiteBaseURL() & """ }"
    End If

    If RemoteConnectionType = "SSH" Then

      Dim ssh_connect_string As String = ""
      MyUserName = MyUserName.Replace("\", "\\")
      ' The SSH password goes into a URL-style query string, so it is URL-encoded first and then
      ' escaped for the JSON string that wraps that query string.
      MyPassword = System.Web.HttpUtility.UrlEncode(MyPassword)
      MyPassword = MyPassword.Replace("\", "\\")
      MyPassword = MyPassword.Replace("""", "\""") 'escape double quotes for the JSON string
      ssh_connect_string = "server=" & HttpUtility.UrlEncode(HostName) & "&port=" & HttpUtility.UrlEncode(RemoteConnectionPortNumber) & "&user=" & MyUserName & "&pwd=" & MyPassword & "&fontSize=13&terminalType=xterm&mapClipboard=on&mapDisk=on&sessionRecord=" & RecordSessions
      GatewayJSON = "{ ""gateway"":   """ & Session("GatewayURL") & """, ""server"": """ & HttpUtility.JavaScriptStringEncode(HostName) & """, ""hosttitle"": """ & HttpUtility.JavaScriptStringEncode(Title) & """, ""sshconnectionstring"": """ & ssh_connect_string & """, ""passwordstateURL"": """ & Passwordstate.Common.GetSiteBaseURL() & """ }"
    End If

    Dim AuditDetails As String = ""

    If Not Title = "" Then
      AuditDetails = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection to Host '" & HostName & "' (" & Title & ") using the manual credentials of '" & MyUserName & "'."
    Else
      AuditDetails = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection to Host '" & HostName & "' using the manual credentials of '" & MyUserName & "'."
    End If

    If Not Reason.Text = "" Then
      AuditDetails = AuditDetails & " Reason = " & Reason.Text
    End If

    Passwordstate.Audit.AddHostAuditing("Remote Session Connection", AuditDetails, 0, 0, HostID)

    ' The current time and the JSON are encrypted separately and hex-encoded so they can be kept
    ' as plain strings in the session.
    Dim CurrentDateTime As String = Passwordstate.Common.GetCurrentDateTime().ToString()

    Dim EncryptedDateTime As Byte() = Passwordstate.Crypto.AES_Encrypt(CurrentDateTime)
    Dim EncryptedGatewayJSON As Byte() = Passwordstate.Crypto.AES_Encrypt(GatewayJSON)

    MyLink_P1 = Passwordstate.Crypto.ToHexString(EncryptedDateTime)
    MyLink_P2 = Passwordstate.Crypto.ToHexString(EncryptedGatewayJSON)

    ' Session.Timeout is in minutes, so the session lasts 1440 minutes (24 hours) while a remote
    ' session may be running.
    Session.Timeout = 1440

    If Session("RecordSessions") = "True" Then
      ' Undoes the RDP backslash doubling so recording gets the real name, e.g. "CORP\\svc" goes
      ' back to "CORP\svc".
      MyUserName = MyUserName.Replace("\\", "\")
      Passwordstate.SessionRecording.StartSessionRecording(HostName, Session("UserID"), MyUserName, RemoteConnectionType, Session("SiteID"))
    End If

    Session("WRSL_P1") = MyLink_P1
    Session("WRSL_P2") = MyLink_P2
    Session("WRSL_RemoteConnectionType") = RemoteConnectionType
    Session("WRSL_FileTransfer") = FileTransfer


    ' The window is labelled with the host's title when one was passed, and with the host name
    ' otherwise.
    If Title = "" Then
      Session("WRSL_HostName") = HostName
    Else
      Session("WRSL_HostName") = Title
    End If

    Session("WRSL_KeySleep") = Session("KeySleep")

  End Sub

End Class
