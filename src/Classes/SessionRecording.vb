Namespace Passwordstate

  Public Class SessionRecording

    Public Shared Sub StartSessionRecording(ByVal HostName As String, ByVal UserID As String, ByVal UserName As String, ByVal RemoteConnectionType As String, ByVal SiteID As String)
      ' Records only the start, timed by Common.GetCurrentDateTime; a Nothing argument is stored
      ' as NULL, and nothing about the new row is returned to the caller.
      Database.Execute("INSERT INTO SessionRecordings (HostName, UserID, UserName, RemoteConnectionType, SiteID, StartTime) VALUES (@HostName, @UserID, @UserName, @RemoteConnectionType, @SiteID, @StartTime)",
        "@HostName", HostName, "@UserID", UserID, "@UserName", UserName, "@RemoteConnectionType", RemoteConnectionType, "@SiteID", SiteID, "@StartTime", Common.GetCurrentDateTime())
    End Sub

  End Class

End Namespace
