Namespace Passwordstate

  Public Class Audit

    ''' <summary>
    ''' Writes one AuditingHosts row stamped with Common.GetCurrentDateTime, the server's local
    ''' time; a Nothing Activity, Description or HostID is stored as NULL, since Database.Command
    ''' swaps Nothing for DBNull.
    ''' </summary>
    Public Shared Sub AddHostAuditing(ByVal Activity As String, ByVal Description As String, ByVal PasswordListID As Integer, ByVal PasswordID As Integer, ByVal HostID As String)
      Database.Execute("INSERT INTO AuditingHosts (Activity, Description, PasswordListID, PasswordID, HostID, DateTime) VALUES (@Activity, @Description, @PasswordListID, @PasswordID, @HostID, @DateTime)",
        "@Activity", Activity, "@Description", Description, "@PasswordListID", PasswordListID, "@PasswordID", PasswordID, "@HostID", HostID, "@DateTime", Common.GetCurrentDateTime())
    End Sub

  End Class

End Namespace
