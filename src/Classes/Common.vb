Namespace Passwordstate

  Public Class Common

    ' Ends the request with HTTP 401 when the session holds no signed-in user.
    Public Shared Sub QuerySessionStatus(ByVal Path As String)
      Dim Context As HttpContext = HttpContext.Current
      If Context.Session("UserID") Is Nothing OrElse Context.Session("UserID").ToString = "" Then
        Context.Response.Clear()
        Context.Response.StatusCode = 401
        Context.Response.Write("Your session has expired or you are not signed in: " & HttpUtility.HtmlEncode(Path))
        Context.Response.End()
      End If
    End Sub

    ' The styling of the session's site, as a style element for the page head.
    Public Shared Function ReturnCSSStyling() As String
      Return "<style type=""text/css"">" & Convert.ToString(Database.Scalar("SELECT CSSStyling FROM SystemSettings WHERE SiteID = @SiteID",
        "@SiteID", HttpContext.Current.Session("SiteID"))) & "</style>"
    End Function

    Public Shared Function GetSiteBaseURL() As String
      Dim Request As HttpRequest = HttpContext.Current.Request
      Return Request.Url.GetLeftPart(UriPartial.Authority) & Request.ApplicationPath.TrimEnd("/"c) & "/"
    End Function

    ' The base URL made URL-safe for the psrsl:// link.
    Public Shared Function GetEncodedBaseURL() As String
      Return Crypto.ToHexString(Encoding.UTF8.GetBytes(GetSiteBaseURL()))
    End Function

    Public Shared Function GetCurrentDateTime() As DateTime
      Return DateTime.Now
    End Function

  End Class

End Namespace
