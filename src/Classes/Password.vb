Namespace Passwordstate

  Public Class Password

    ' The records of the site's lists that the user has permission to, whose searchable text holds SearchText ("" for all).
    Public Shared Function QueryPasswordsforRemoteSessionCredentials(ByVal UserID As String, ByVal SearchText As String, ByVal SiteID As String) As DataTable
      ' The inner query pairs each record with its list, the user's permission row and an optional
      ' account-type image (IFNULL gives ''), and joins TreePath, Title, UserName and Description
      ' with spaces; the outer filter lowercases both sides, so "rules\MINE alpha" matches
      ' "\Rules\Mine Alpha alpha first".
      Return Database.Query("SELECT * FROM (SELECT p.PasswordListID, p.PasswordID, p.Title, IFNULL(a.ImageFileName, '') AS ImageFileName, " &
        "l.TreePath || '\' || p.UserName AS TreePathUserName, " &
        "l.TreePath || ' ' || p.Title || ' ' || p.UserName || ' ' || p.Description AS TreePathTitleUserNameDescription " &
        "FROM Passwords p JOIN PasswordLists l ON l.PasswordListID = p.PasswordListID " &
        "JOIN PasswordListPermissions pp ON pp.PasswordListID = l.PasswordListID " &
        "LEFT JOIN AccountTypes a ON a.AccountType = p.AccountType " &
        "WHERE pp.UserID = @UserID AND l.SiteID = @SiteID) " &
        "WHERE instr(lower(TreePathTitleUserNameDescription), lower(@SearchText)) > 0 ORDER BY TreePathUserName",
        "@UserID", UserID, "@SiteID", SiteID, "@SearchText", SearchText)
    End Function

    ' Puts the record's check-out settings into the session; a check-out past its check-in time counts as checked in.
    Public Shared Sub QueryPasswordCheckeSettings(ByVal PasswordID As String, ByVal Flag As Boolean)
      Dim Session As SessionState.HttpSessionState = HttpContext.Current.Session
      ' When no record matches, the loop does nothing and the session keeps the values an earlier
      ' call left.
      For Each dr As DataRow In Database.Query("SELECT l.RequiresCheckOut, l.CheckInHour, l.CheckInMin, p.PasswordListID, p.CheckOutUserID, p.CheckInTime, p.LinkID " &
        "FROM Passwords p JOIN PasswordLists l ON l.PasswordListID = p.PasswordListID WHERE p.PasswordID = @PasswordID", "@PasswordID", PasswordID).Rows
        Session("RequiresCheckOut") = If(CBool(dr("RequiresCheckOut")), "True", "False")
        ' A row naming OTHER whose CheckInTime was a minute ago, or is NULL, gives ""; a future
        ' CheckInTime gives the user ID lowercased.
        Session("CheckOutUserID") = If(IsDBNull(dr("CheckInTime")) OrElse CDate(dr("CheckInTime")) <= Common.GetCurrentDateTime(), "", dr("CheckOutUserID").ToString.ToLower)
        Session("PasswordListID") = dr("PasswordListID").ToString
        ' Hour, minute and LinkID are kept as text so that CheckOutPassword can read them back
        ' from the session.
        Session("CheckInHour") = dr("CheckInHour").ToString
        Session("CheckInMin") = dr("CheckInMin").ToString
        Session("LinkID") = dr("LinkID").ToString
      Next
    End Sub

    ''' <summary>
    ''' Both IDs must match, so a PasswordID that belongs to another list gives an empty table.
    ''' </summary>
    Public Shared Function QueryPassword(ByVal PasswordListID As String, ByVal PasswordID As String) As DataTable
      Return Database.Query("SELECT Password, UserName, AccountType, PrivateKey, PasswordID, ADDomainNetBIOS FROM Passwords " &
        "WHERE PasswordListID = @PasswordListID AND PasswordID = @PasswordID", "@PasswordListID", PasswordListID, "@PasswordID", PasswordID)
    End Function

    ' Checks the record, and the records sharing its LinkID, out to the session's user for the list's check-out duration.
    Public Shared Sub CheckOutPassword(ByVal PasswordID As String, ByVal PasswordListID As String, ByVal CheckInHour As String, ByVal CheckInMin As String, ByVal LinkID As String)
      ' At 10:00, CheckInHour "2" and CheckInMin "30" give 12:30; CInt throws on "" or any other
      ' non-numeric text.
      Dim CheckInTime As DateTime = Common.GetCurrentDateTime().AddHours(CInt(CheckInHour)).AddMinutes(CInt(CheckInMin))
      ' An empty LinkID switches off the second clause; otherwise every record with that LinkID,
      ' in any list, gets the same check-out.
      Database.Execute("UPDATE Passwords SET CheckOutUserID = @UserID, CheckInTime = @CheckInTime " &
        "WHERE (PasswordID = @PasswordID AND PasswordListID = @PasswordListID) OR (@LinkID <> '' AND LinkID = @LinkID)",
        "@UserID", HttpContext.Current.Session("UserID"), "@CheckInTime", CheckInTime, "@PasswordID", PasswordID, "@PasswordListID", PasswordListID, "@LinkID", LinkID)
    End Sub

  End Class

End Namespace
