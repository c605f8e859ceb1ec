Namespace Passwordstate

  ' Runs the classes' SQL on the SQLite database of web.config's "Database" connection string,
  ' with each value as a parameter, given as name and value pairs.
  Friend Class Database

    ''' <summary>
    ''' Fills a new DataTable and closes the connection before returning it, so callers get the rows
    ''' but hold no open connection.
    ''' </summary>
    Shared Function Query(ByVal SQL As String, ByVal ParamArray Parameters() As Object) As DataTable
      Dim Table As New DataTable
      Using Connection As SqliteConnection = Open(), Adapter As New SqliteDataAdapter(Command(Connection, SQL, Parameters))
        Adapter.Fill(Table)
      End Using
      Return Table
    End Function

    ''' <summary>
    ''' Gives the first column of the first row, or Nothing when there is no row; callers wrap the
    ''' result in Convert.ToString or Convert.ToBoolean.
    ''' </summary>
    Shared Function Scalar(ByVal SQL As String, ByVal ParamArray Parameters() As Object) As Object
      Using Connection As SqliteConnection = Open()
        Return Command(Connection, SQL, Parameters).ExecuteScalar()
      End Using
    End Function

    Shared Sub Execute(ByVal SQL As String, ByVal ParamArray Parameters() As Object)
      Using Connection As SqliteConnection = Open()
        Command(Connection, SQL, Parameters).ExecuteNonQuery()
      End Using
    End Sub

    ''' <summary>
    ''' Each call opens its own connection, which the caller's Using block closes; no connection is
    ''' shared between calls.
    ''' </summary>
    Private Shared Function Open() As SqliteConnection
      Dim Connection As New SqliteConnection(ConfigurationManager.ConnectionStrings("Database").ConnectionString)
      Connection.Open()
      Return Connection
    End Function

    Private Shared Function Command(ByVal Connection As SqliteConnection, ByVal SQL As String, ByVal Parameters() As Object) As SqliteCommand
      Dim Cmd As New SqliteCommand(SQL, Connection)
      For i As Integer = 0 To Parameters.Length - 2 Step 2
        Cmd.Parameters.AddWithValue(Parameters(i), If(Parameters(i + 1), DBNull.Value))
      Next
      Return Cmd
    End Function

  End Class

End Namespace
