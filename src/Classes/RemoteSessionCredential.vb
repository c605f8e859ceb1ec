Namespace Passwordstate

  Public Class RemoteSessionCredential

    ' Stores the launch link for the desktop launcher to fetch, under a new random key, which it returns URL-safe.
    Public Shared Function AddRSLTempData(ByVal Link As String, ByVal Text As String, ByVal Encrypt As Boolean) As String
      Dim KeyBytes(31) As Byte
      Using Generator As RandomNumberGenerator = RandomNumberGenerator.Create()
        Generator.GetBytes(KeyBytes)
      End Using
      Dim Key As String = Crypto.ToHexString(KeyBytes)
      If Encrypt Then Link = Crypto.ToHexString(Crypto.AES_Encrypt(Link))
      Database.Execute("INSERT INTO RSLTempData (RSLKey, Link, Text, Encrypted, DateAdded) VALUES (@RSLKey, @Link, @Text, @Encrypted, @DateAdded)",
        "@RSLKey", Key, "@Link", Link, "@Text", Text, "@Encrypted", Encrypt, "@DateAdded", Common.GetCurrentDateTime())
      Return Key
    End Function

  End Class

End Namespace
