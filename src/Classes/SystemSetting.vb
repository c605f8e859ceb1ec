Namespace Passwordstate

  Public Class SystemSetting

    Public Shared Sub QueryGatewayURL(ByVal SiteID As String)
      ' With no settings row for the site, Convert.ToString turns Nothing into "", which is stored
      ' as the GatewayURL.
      HttpContext.Current.Session("GatewayURL") = Convert.ToString(Database.Scalar("SELECT GatewayURL FROM SystemSettings WHERE SiteID = @SiteID", "@SiteID", SiteID))
    End Sub

  End Class

End Namespace
