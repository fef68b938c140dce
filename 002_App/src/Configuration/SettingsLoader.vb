' Holds connection settings for three database back ends and sends each connection operation to
' the connector that a numeric mode selects. Settings come from resource strings, caller arguments
' or INI files read through IniFile.ReadValue. Each path passes values through AppState.des with
' resource string 6972 before handing them to a connector. LoadStrings, SetPaths and TryLoad
' always configure the MySqlConnector. ApplyRecord and the later methods choose by _mode: 1 for
' SqlServerConnector, 2 for MySqlConnector, 3 for OleDbConnector. GetFirstValue stamps _startTime,
' and IsStale compares that stamp against the clock.
Imports App.Data.MySql
Imports App.Data.OleDb
Imports App.Data.SqlServer
Imports Application2
Imports IniFileNative
Imports Localization3
Imports Startup2

Namespace Configuration
Partial Friend Class SettingsLoader
    ''' <summary>
    ''' The five connection fields are Object-typed and are converted with CStr only when passed to
    ''' a connector; the constructor sets each to an empty string.
    ''' </summary>
    Dim _server As Object
    Dim _database As Object
    Dim _userName As Object
    Dim _password As Object
    Dim _port As Object
    Dim _databasePath As Object
    ''' <summary>
    ''' Every Select Case below switches on this value; any value other than 1, 2 or 3 makes those
    ''' methods return False.
    ''' </summary>
    Dim _mode As Long
    ''' <summary>
    ''' The constructor creates all three connectors regardless of mode, and the DirectCasts below
    ''' depend on the types assigned there.
    ''' </summary>
    Public PrimaryStore As Object
    Public Files As Object
    Public Index As Object
    ''' <summary>
    ''' Set at construction and again on each GetFirstValue call; IsStale measures elapsed time from
    ''' it.
    ''' </summary>
    Dim _startTime As DateTime

    Public Sub New(Optional ByVal mode As LoadMode = LoadMode.有缓存模式)
        ' Bootstrapper.Initialize and dsu run before any field is assigned, so they see the
        ' instance with default field values.
        Bootstrapper.Initialize()
        dsu(Me)
        _server = ""
        _database = ""
        _userName = ""
        _password = ""
        _port = ""

        PrimaryStore = New SqlServerConnector
        Files = New MySqlConnector
        Index = New OleDbConnector

        _startTime = Now
        ' The LoadMode argument is stored as a Long, so the Select Case arms compare its numeric
        ' value against 1, 2 and 3.
        _mode = mode
    End Sub

    Public Sub LoadStrings()
        _server = ResourceLookup.GetString(5800)
        _database = ResourceLookup.GetString(6220)
        _userName = ResourceLookup.GetString(6352)
        _password = ResourceLookup.GetString(6516)
        _port = ResourceLookup.GetString(6712)
        ' Each value is replaced by the result of AppState.des applied to it with resource string
        ' 6972; SetPaths and TryLoad repeat the same pairing.
        _server = AppState.des(_server, ResourceLookup.GetString(6972))
        _database = AppState.des(_database, ResourceLookup.GetString(6972))
        _userName = AppState.des(_userName, ResourceLookup.GetString(6972))
        _port = AppState.des(_port, ResourceLookup.GetString(6972))
        _password = AppState.des(_password, ResourceLookup.GetString(6972))
        ' Only the MySqlConnector receives these values, whatever _mode holds.
        DirectCast(Files, MySqlConnector).SetConnectionParameters(CStr(_server), CStr(_database), CStr(_userName), CStr(_password), CStr(_port))
    End Sub

    ''' <summary>
    ''' Runs the same pipeline as LoadStrings, but takes the raw values from the caller instead of
    ''' from resources.
    ''' </summary>
    Public Sub SetPaths(ByVal server As String, ByVal database As String, ByVal userName As String, ByVal password As String, ByVal port As String)
        _server = server
        _database = database
        _userName = userName
        _password = password
        _port = port
        _server = AppState.des(_server, ResourceLookup.GetString(6972))
        _database = AppState.des(_database, ResourceLookup.GetString(6972))
        _userName = AppState.des(_userName, ResourceLookup.GetString(6972))
        _port = AppState.des(_port, ResourceLookup.GetString(6972))
        _password = AppState.des(_password, ResourceLookup.GetString(6972))
        DirectCast(Files, MySqlConnector).SetConnectionParameters(CStr(_server), CStr(_database), CStr(_userName), CStr(_password), CStr(_port))
    End Sub

    Public Function TryLoad() As Boolean
        Dim loaded As Boolean
        Dim database, userName, port, password As String
        Try
            ' All five reads use the file at Application.StartupPath plus resource string 3586 and
            ' the section named by resource 3828; a missing key yields the "" default.
            Dim server As String = CStr(IniFile.ReadValue(Application.StartupPath & ResourceLookup.GetString(3586), ResourceLookup.GetString(3828), ResourceLookup.GetString(3852), ""))
            database = CStr(IniFile.ReadValue(Application.StartupPath & ResourceLookup.GetString(3586), ResourceLookup.GetString(3828), ResourceLookup.GetString(3860), ""))
            userName = CStr(IniFile.ReadValue(Application.StartupPath & ResourceLookup.GetString(3586), ResourceLookup.GetString(3828), ResourceLookup.GetString(3872), ""))
            port = CStr(IniFile.ReadValue(Application.StartupPath & ResourceLookup.GetString(3586), ResourceLookup.GetString(3828), ResourceLookup.GetString(3892), ""))
            password = CStr(IniFile.ReadValue(Application.StartupPath & ResourceLookup.GetString(3586), ResourceLookup.GetString(3828), ResourceLookup.GetString(3912), ""))

            ' Fields are assigned only after all five reads finish, so an exception while reading
            ' leaves the previous settings in place; a failure in des or SetConnectionParameters
            ' can leave them partly replaced.
            _server = server
            _database = database
            _userName = userName
            _password = password
            _port = port
            _server = AppState.des(_server, ResourceLookup.GetString(6972))
            _database = AppState.des(_database, ResourceLookup.GetString(6972))
            _userName = AppState.des(_userName, ResourceLookup.GetString(6972))
            _port = AppState.des(_port, ResourceLookup.GetString(6972))
            _password = AppState.des(_password, ResourceLookup.GetString(6972))
            DirectCast(Files, MySqlConnector).SetConnectionParameters(CStr(_server), CStr(_database), CStr(_userName), CStr(_password), CStr(_port))
            loaded = True
        Catch ex As Exception
            loaded = False
        End Try
        Return loaded
    End Function

    Public Function ApplyRecord(ByVal iniPath As Object) As Boolean
        Dim useDefaultPath As String
        ' When AppState.dem rejects the path, the method returns False before reading anything or
        ' changing any field.
        If Not AppState.dem(CStr(iniPath)) Then
            Return False
        End If

        Select Case _mode
            Case 1
                ' Unlike TryLoad, this reads the section named by resource 7006 and stores server,
                ' database, user and port as read; only the password goes through AppState.des.
                _server = IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3852), "")
                _database = IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3860), "")
                _userName = IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3872), "")
                _port = IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3892), "")
                _password = AppState.des(IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3912), ""), ResourceLookup.GetString(6972))
                DirectCast(PrimaryStore, SqlServerConnector).SetConnectionParameters(CStr(_server), CStr(_database), CStr(_userName), CStr(_password), CStr(_port))
            ' Makes the same reads as case 1, but the values configure the MySqlConnector.
            Case 2
                _server = IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3852), "")
                _database = IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3860), "")
                _userName = IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3872), "")
                _port = IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3892), "")
                _password = AppState.des(IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3912), ""), ResourceLookup.GetString(6972))
                DirectCast(Files, MySqlConnector).SetConnectionParameters(CStr(_server), CStr(_database), CStr(_userName), CStr(_password), CStr(_port))
            Case 3
                _databasePath = IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(7022), "")
                _password = AppState.des(IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(3912), ""), ResourceLookup.GetString(6972))
                ' CDbl below raises an exception for a value that is not numeric, and ApplyRecord
                ' does not catch it.
                useDefaultPath = CStr(IniFile.ReadValue(CStr(iniPath), ResourceLookup.GetString(7006), ResourceLookup.GetString(7034), ""))
                ' A value of 1 builds the connection from Application.StartupPath plus resource
                ' string 7052 and ignores _databasePath; any other number uses the path read from
                ' the file.
                If CDbl(useDefaultPath) = 1 Then
                    DirectCast(Index, OleDbConnector).BuildConnectionString(Application.StartupPath & ResourceLookup.GetString(7052), CStr(_password))
                Else
                    DirectCast(Index, OleDbConnector).BuildConnectionString(CStr(_databasePath), CStr(_password))
                End If
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' The userName and password arguments are used only in mode 3; modes 1 and 2 open with the
    ''' parameters already stored in the connector.
    ''' </summary>
    Public Function CheckIndex(ByVal userName As String, ByVal password As String) As Boolean
        Select Case _mode
            Case 1
                Return DirectCast(PrimaryStore, SqlServerConnector).TryOpen()
            Case 2
                Return DirectCast(Files, MySqlConnector).TryOpenConnection()
            Case 3
                Return DirectCast(Index, OleDbConnector).TryConnectWithCredentials(userName, password)
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Uses the same dispatch as CheckIndex, except that mode 3 calls TryOpen without credentials.
    ''' </summary>
    Public Function IsReady() As Boolean
        Select Case _mode
            Case 1
                Return DirectCast(PrimaryStore, SqlServerConnector).TryOpen()
            Case 2
                Return DirectCast(Files, MySqlConnector).TryOpenConnection()
            Case 3
                Return DirectCast(Index, OleDbConnector).TryOpen()
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Returns the result of the active connector's CloseIfOpen.
    ''' </summary>
    Public Function HasPendingItems() As Boolean
        Select Case _mode
            Case 1
                Return DirectCast(PrimaryStore, SqlServerConnector).CloseIfOpen()
            Case 2
                Return DirectCast(Files, MySqlConnector).CloseIfOpen()
            Case 3
                Return DirectCast(Index, OleDbConnector).CloseIfOpen()
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Reports the active connector's connection state, using IsConnected for modes 1 and 3 and
    ''' IsAlive for mode 2.
    ''' </summary>
    Public Function HasChanges() As Boolean
        Select Case _mode
            Case 1
                Return DirectCast(PrimaryStore, SqlServerConnector).IsConnected()
            Case 2
                Return DirectCast(Files, MySqlConnector).IsAlive()
            Case 3
                Return DirectCast(Index, OleDbConnector).IsConnected()
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Each call resets _startTime, so IsStale measures from the last time a connection was handed
    ''' out. The return is the connector's Connection object, or the Boolean False for an unknown
    ''' mode.
    ''' </summary>
    Public Function GetFirstValue() As Object
        _startTime = Now
        Select Case _mode
            Case 1
                Return DirectCast(PrimaryStore, SqlServerConnector).Connection
            Case 2
                Return DirectCast(Files, MySqlConnector).Connection
            Case 3
                Return DirectCast(Index, OleDbConnector).Connection
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Returns True only when strictly more than the given seconds have passed since _startTime.
    ''' With _startTime at 10:00:00 and the default of 20, it stays False through 10:00:20 and
    ''' becomes True just after.
    ''' </summary>
    Public Function IsStale(Optional ByVal seconds As Long = 20) As Boolean
        Select Case True
            Case Now > _startTime.AddSeconds(seconds)
                Return True
            Case Else
                Return False
        End Select
    End Function

End Class
End Namespace
