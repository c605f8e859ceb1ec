Namespace Passwordstate

  Public Class Authenticate

    ' The user's Remote Session API key; "" when it has none.
    Public Shared Function QueryUsersRemoteSessionAPIKey(ByVal UserID As String) As String
      Return Convert.ToString(Database.Scalar("SELECT RemoteSessionAPIKey FROM Users WHERE UserID = @UserID", "@UserID", UserID))
    End Function

  End Class

End Namespace
