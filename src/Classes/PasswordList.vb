Namespace Passwordstate

  Public Class PasswordList

    Public Shared Function GetProvideAReason(ByVal PasswordListID As String) As Boolean
      ' A missing list makes Scalar return Nothing, which Convert.ToBoolean reads as False.
      Return Convert.ToBoolean(Database.Scalar("SELECT ProvideAReason FROM PasswordLists WHERE PasswordListID = @PasswordListID", "@PasswordListID", PasswordListID))
    End Function

  End Class

End Namespace
