' Stand-in for the larger application's sign-in, which signs the user in and fills the session before
' this dialog opens: once a request's session holds no UserID, it fills each session key from the
' web.config appSettings named "SignIn.<key>".
Public Class SignInModule
  Implements IHttpModule

  Public Sub Init(ByVal application As HttpApplication) Implements IHttpModule.Init
    AddHandler application.PostAcquireRequestState, AddressOf SignIn
  End Sub

  Private Sub SignIn(ByVal sender As Object, ByVal e As EventArgs)
    Dim session As SessionState.HttpSessionState = HttpContext.Current.Session
    If session Is Nothing OrElse session("UserID") IsNot Nothing Then Return
    For Each key As String In System.Configuration.ConfigurationManager.AppSettings.AllKeys
      If key.StartsWith("SignIn.") Then session(key.Substring("SignIn.".Length)) = System.Configuration.ConfigurationManager.AppSettings(key)
    Next
  End Sub

  Public Sub Dispose() Implements IHttpModule.Dispose
  End Sub

End Class
