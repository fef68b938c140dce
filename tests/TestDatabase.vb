Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program's connection holder at the MariaDB that .ci/run starts on this machine
''' (../shared/start-mariadb.sh; DB_NAME, DB_USER, DB_PASS as there), for tests of methods whose
''' SQL is plain. The program's own connection string is built from hidden pieces and does not open.
''' </summary>
Friend Module TestDatabase
    Friend Function Open() As MySqlConnection
        Dim builder As New MySqlConnectionStringBuilder()
        builder.Server = "localhost"
        builder.Port = 3306
        builder.Database = If(Environment.GetEnvironmentVariable("DB_NAME"), "testdb")
        builder.UserID = If(Environment.GetEnvironmentVariable("DB_USER"), "testuser")
        builder.Password = If(Environment.GetEnvironmentVariable("DB_PASS"), "testpass")
        builder.SslMode = MySqlSslMode.None
        Dim connection As New MySqlConnection(builder.ConnectionString)
        connection.Open()
        CType(Application2.AppState.ddt.Files, App.Data.MySql.MySqlConnector).Connection = connection
        Return connection
    End Function

    ''' <summary>Creates a table afresh from the program's own schema file, shipped beside App.exe.</summary>
    Friend Sub CreateTable(ByVal connection As MySqlConnection, ByVal table As String)
        Execute(connection, "DROP TABLE IF EXISTS " & table)
        Execute(connection, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, table & ".sql")))
    End Sub

    Friend Sub Execute(ByVal connection As MySqlConnection, ByVal sql As String)
        Using command As New MySqlCommand(sql, connection)
            command.ExecuteNonQuery()
        End Using
    End Sub
End Module
