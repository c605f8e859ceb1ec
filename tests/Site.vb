' Serves a copy of the built site through nginx and fastcgi-mono-server4 on free loopback ports, with a fresh
' database made from the shipped schema, holding the user that web.config signs in and its site's settings row.
<CollectionDefinition("Site")>
Public Class Site
  Implements IDisposable, ICollectionFixture(Of Site)

  ''' <summary>
  ''' Each fixture gets a new folder, which holds the site copy, its database and nginx's files and
  ''' logs; Dispose deletes it.
  ''' </summary>
  Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "site-" & Guid.NewGuid().ToString("N"))
  Public ReadOnly BaseURL As String
  Private ReadOnly Servers As New List(Of Process)

  Public Sub New()
    Dim source As String = AppDomain.CurrentDomain.BaseDirectory
    ' Climbs one folder at a time from the test binaries until a parent holds src/web.config.
    Do Until File.Exists(Path.Combine(source, "src", "web.config"))
      source = Path.GetDirectoryName(source.TrimEnd("/"c))
    Loop
    ' Leaves out .db files, so the schema run below builds App.db from scratch.
    Copy(Path.Combine(source, "src"), Root)
    AppDomain.CurrentDomain.SetData("DataDirectory", Path.Combine(Root, "App_Data"))
    ' Lets this process's own calls of the page's classes read the copy's web.config, as a hosted site does.
    AppDomain.CurrentDomain.SetData(".appPath", Root & "/")
    AppDomain.CurrentDomain.SetData(".appVPath", "/")
    AppDomain.CurrentDomain.SetData(".:!MonoAspNetHostedApp!:.", "yes")
    Execute(File.ReadAllText(Path.Combine(Root, "App_Data", "schema.sql")))
    ' The jdoe user with key test-api-key, together with site 1's CSS and gateway URL, are the
    ' values the tests assert against.
    Execute("INSERT INTO Users VALUES ('jdoe', 'Jane', 'Doe', 1, 'test-api-key'); INSERT INTO SystemSettings VALUES (1, 'body { color: #123456; }', 'https://gateway.test')")
    ' One port is for nginx, where the tests send HTTP, and one is for the FastCGI server that
    ' nginx forwards to.
    Dim port As Integer = FreePort(), fastcgiPort As Integer = FreePort()
    ' nginx stays in the foreground so that its Process can be killed, keeps its pid, log and temp
    ' folders in the copy, and passes every request to FastCGI with an empty PATH_INFO.
    File.WriteAllText(Path.Combine(Root, "nginx.conf"), "daemon off; pid " & Root & "/nginx.pid; error_log " & Root & "/nginx.log; events {} http { access_log off; " &
      "client_body_temp_path " & Root & "/body; fastcgi_temp_path " & Root & "/fastcgi; server { listen 127.0.0.1:" & port & "; root " & Root & "; " &
      "location / { include /etc/nginx/fastcgi_params; fastcgi_param SCRIPT_FILENAME $document_root$fastcgi_script_name; fastcgi_param PATH_INFO """"; " &
      "fastcgi_pass 127.0.0.1:" & fastcgiPort & "; } } }")
    Servers.Add(Process.Start(New ProcessStartInfo("fastcgi-mono-server4", "/applications=/:" & Root & "/ /socket=tcp:127.0.0.1:" & fastcgiPort) With {.UseShellExecute = False}))
    Servers.Add(Process.Start(New ProcessStartInfo("nginx", "-c " & Root & "/nginx.conf") With {.UseShellExecute = False}))
    BaseURL = "http://127.0.0.1:" & port & "/"
    Using client As New HttpClient()
      ' Polls a static image every half second for up to 120 tries, about a minute, and returns
      ' once it is served; a refused connection surfaces from .Result as an AggregateException and
      ' is ignored.
      For attempt As Integer = 1 To 120
        Try
          If client.GetAsync(BaseURL & "images/red-info-16.png").Result.IsSuccessStatusCode Then Return
        Catch ex As AggregateException
        End Try
        Threading.Thread.Sleep(500)
      Next
    End Using
    Throw New Exception("The site did not start: " & File.ReadAllText(Path.Combine(Root, "nginx.log")))
  End Sub

  Private Shared Sub Copy(ByVal from As String, ByVal target As String)
    Directory.CreateDirectory(target)
    For Each file As String In Directory.GetFiles(from)
      If Not file.EndsWith(".db") Then IO.File.Copy(file, Path.Combine(target, Path.GetFileName(file)))
    Next
    For Each folder As String In Directory.GetDirectories(from)
      If Path.GetFileName(folder) <> "obj" Then Copy(folder, Path.Combine(target, Path.GetFileName(folder)))
    Next
  End Sub

  ''' <summary>
  ''' Port 0 lets the system pick a free port, which is read and then released for a server to bind.
  ''' </summary>
  Private Shared Function FreePort() As Integer
    Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    listener.Start()
    FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
    listener.Stop()
  End Function

  ' Runs SQL on the copy's database, with values given as name and value pairs.
  Public Function Query(ByVal sql As String, ByVal ParamArray parameters() As Object) As DataTable
    Query = New DataTable
    ' Each call opens its own connection to the copy's App.db.
    Using connection As New SqliteConnection("Data Source=" & Path.Combine(Root, "App_Data", "App.db"))
      Dim command As New SqliteCommand(sql, connection)
      For i As Integer = 0 To parameters.Length - 2 Step 2
        ' Unlike Database.Command, this passes a Nothing value on as it is instead of turning it
        ' into DBNull.
        command.Parameters.AddWithValue(parameters(i), parameters(i + 1))
      Next
      ' Fill runs the command even when it returns no rows, which is how Execute runs INSERT and
      ' UPDATE.
      Call New SqliteDataAdapter(command).Fill(Query)
    End Using
  End Function

  Public Sub Execute(ByVal sql As String, ByVal ParamArray parameters() As Object)
    Query(sql, parameters)
  End Sub

  Public Function Value(ByVal sql As String, ByVal ParamArray parameters() As Object) As String
    Dim rows As DataTable = Query(sql, parameters)
    ' A NULL first cell gives "", since DBNull.ToString is empty; only a query with no rows gives
    ' Nothing.
    Return If(rows.Rows.Count = 0, Nothing, rows.Rows(0)(0).ToString())
  End Function

  ' The launch link stored under the key of a psrsl:// link, decrypted with web.config's AES key.
  Public Function StoredLink(ByVal key As String) As String
    Return Decrypt(Value("SELECT Link FROM RSLTempData WHERE RSLKey = @Key", "@Key", key))
  End Function

  Public Function Decrypt(ByVal hex As String) As String
    ' The first 16 bytes are the IV that AES_Encrypt writes in front of its cipher bytes; the key
    ' is web.config's AESKey, read from the copy as XML.
    Dim bytes As Byte() = FromHex(hex)
    Using aes As Aes = Aes.Create()
      aes.Key = Convert.FromBase64String(XDocument.Load(Path.Combine(Root, "web.config")).<configuration>.<appSettings>.<add>.First(Function(a) a.@key = "AESKey").@value)
      aes.IV = bytes.Take(16).ToArray()
      Return Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(bytes, 16, bytes.Length - 16))
    End Using
  End Function

  Public Shared Function FromHex(ByVal hex As String) As Byte()
    ' Two hex digits make one byte: "00FF1A" gives 0, 255 and 26, and an odd last digit is dropped
    ' by the integer division.
    Return Enumerable.Range(0, hex.Length \ 2).Select(Function(i) Convert.ToByte(hex.Substring(i * 2, 2), 16)).ToArray()
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    For Each server As Process In Servers
      server.Kill()
      server.WaitForExit()
    Next
    Directory.Delete(Root, True)
  End Sub

End Class

' Opens the page as a browser does and posts it back through its Launch link.
Public Class Browser

  ''' <summary>
  ''' The cookie container keeps the session cookie, so a post reuses the session of the GET.
  ''' </summary>
  Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer()})
  Private ReadOnly URL As String
  Public Page As String

  Public Sub New(ByVal site As Site, ByVal query As String)
    URL = site.BaseURL & "remotesessionlauncher/manuallaunch.aspx?" & query
    ' The GET happens in the constructor; Launch posts back whatever Page then holds.
    Page = Client.GetStringAsync(URL).Result
  End Sub

  Protected Sub New()
  End Sub

  ' Posts the page's hidden fields with __EVENTTARGET=LaunchButton and the fields given as name and value pairs.
  Public Function Launch(ByVal ParamArray fields() As String) As String
    Dim form As New Dictionary(Of String, String) From {{"__EVENTTARGET", "LaunchButton"}}
    ' Copies ASP.NET's hidden fields from the last page, HTML-decoded, skipping its own
    ' __EVENTTARGET; the pattern needs name, id and value in that order.
    For Each hidden As Match In Regex.Matches(Page, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
      If hidden.Groups(1).Value <> "__EVENTTARGET" Then form(hidden.Groups(1).Value) = HttpUtility.HtmlDecode(hidden.Groups(2).Value)
    Next
    ' Given fields go in last, so they override a hidden field of the same name.
    For i As Integer = 0 To fields.Length - 2 Step 2
      form(fields(i)) = fields(i + 1)
    Next
    ' Page becomes the reply, so a second Launch posts that page's state, as the reason test does.
    Page = Post(form)
    Return Page
  End Function

  Protected Overridable Function Post(ByVal form As Dictionary(Of String, String)) As String
    Return Client.PostAsync(URL, New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
  End Function

End Class

' Runs the page's handler in this process, with a session signed in as web.config's SignIn settings sign it in,
' so that a test can read what the page leaves in the session.
Public Class InProcessBrowser
  Inherits Browser

  ''' <summary>
  ''' The session is kept across Run calls, so the GET and later posts share one session, as a
  ''' cookie does over HTTP.
  ''' </summary>
  Public ReadOnly Session As New SessionState.SessionStateItemCollection()
  Private ReadOnly Query As String

  Public Sub New(ByVal query As String)
    Me.Query = query
    ' Fills the session from the SignIn.* settings as SignInModule does, since no module runs
    ' here.
    For Each key As String In Configuration.ConfigurationManager.AppSettings.AllKeys.Where(Function(k) k.StartsWith("SignIn."))
      Session(key.Substring("SignIn.".Length)) = Configuration.ConfigurationManager.AppSettings(key)
    Next
    Page = Run(Nothing)
  End Sub

  Protected Overrides Function Post(ByVal form As Dictionary(Of String, String)) As String
    ' Only values are URL-encoded; field names go in as they are.
    Return Run(String.Join("&", form.Select(Function(field) field.Key & "=" & HttpUtility.UrlEncode(field.Value))))
  End Function

  Private Function Run(ByVal form As String) As String
    Dim output As New StringWriter()
    ' Each call gets a fresh context, with the shared Session attached and the compiled page class
    ' run as its handler.
    HttpContext.Current = New HttpContext(New Request(Query, form, output))
    SessionState.SessionStateUtility.AddHttpSessionStateToContext(HttpContext.Current, New SessionState.HttpSessionStateContainer("in-process", Session,
      New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionState.SessionStateMode.InProc, False))
    CType(New ASP.remotesessionlauncher_manuallaunch_aspx(), IHttpHandler).ProcessRequest(HttpContext.Current)
    HttpContext.Current.Response.Flush()
    Return output.ToString()
  End Function

  ' A GET of the page, or a POST of the form when there is one.
  Private Class Request
    Inherits Hosting.SimpleWorkerRequest

    Private ReadOnly Form As Byte()

    Public Sub New(ByVal query As String, ByVal form As String, ByVal output As TextWriter)
      MyBase.New("remotesessionlauncher/manuallaunch.aspx", query, output)
      If form IsNot Nothing Then Me.Form = Encoding.UTF8.GetBytes(form)
    End Sub

    Public Overrides Function GetHttpVerbName() As String
      Return If(Form Is Nothing, "GET", "POST")
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
      Return Form
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
      ' A POST needs these two headers for ASP.NET to read the body as form fields.
      If Form IsNot Nothing AndAlso index = HeaderContentType Then Return "application/x-www-form-urlencoded"
      If Form IsNot Nothing AndAlso index = HeaderContentLength Then Return Form.Length.ToString()
      Return MyBase.GetKnownRequestHeader(index)
    End Function

  End Class

End Class
