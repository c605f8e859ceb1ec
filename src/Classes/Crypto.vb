Namespace Passwordstate

  Public Class Crypto

    ' AES with the key of web.config's "AESKey" setting and a fresh IV, which travels in front of the cipher bytes.
    Public Shared Function AES_Encrypt(ByVal Text As String) As Byte()
      Using AES As Aes = Aes.Create()
        AES.Key = Convert.FromBase64String(ConfigurationManager.AppSettings("AESKey"))
        Dim Bytes As Byte() = Encoding.UTF8.GetBytes(Text)
        Return AES.IV.Concat(AES.CreateEncryptor().TransformFinalBlock(Bytes, 0, Bytes.Length)).ToArray()
      End Using
    End Function

    Public Shared Function ToHexString(ByVal Bytes As Byte()) As String
      Return BitConverter.ToString(Bytes).Replace("-", "")
    End Function

  End Class

End Namespace
