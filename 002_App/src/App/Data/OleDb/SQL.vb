' Wraps three database providers (Jet OLE DB files, MySQL and SQL Server) in small connector
' classes, each holding one late-bound Connection object. For each class, the caller first sets
' the parameters, which build a connection string in a private field, and then opens, checks and
' closes through that shared field. Open attempts report success as a Boolean and turn any
' exception into False. The OLE DB and SQL Server classes dispose of and recreate their connection
' on every open, while the MySQL class reuses the first connection it creates.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Namespace App.Data.OleDb
Class OleDbConnector
    ''' <summary>
    ''' Declared without a type, so it is Object and every member call on it is late-bound; it is
    ''' Public so outside code can reach the opened connection.
    ''' </summary>
    Public Connection
    Dim Pwds_mdb
    Dim mdbfile_mdb
    Dim SQLmdb
   Sub New()
    End Sub
   
    Public Sub BuildConnectionString(ByVal mdbfile_mdb1 As String, ByVal Pwd_Mdb1 As String)
        mdbfile_mdb = mdbfile_mdb1
        Pwds_mdb = Pwd_Mdb1
        ' Joins the stored path and password with a resource string into the Jet connection string
        ' that TryOpen reads, so this must run before TryOpen.
        SQLmdb = "provider=microsoft.Jet.Oledb.4.0;datasource=" & mdbfile_mdb & ";Jet OLEDB:Database Password=" & Pwds_mdb & Localization3.ResourceLookup.GetString(4328)
    End Sub

    Public Function TryOpen() As Boolean
        ' Any earlier connection is disposed before the new one replaces it, so repeated opens do
        ' not leave old connections behind.
        If Not Connection Is Nothing Then
            Connection.Dispose()
        End If
        Connection = New OleDbConnection(SQLmdb)
        Try
            Connection.Open()

            Return True
        Catch ex As Exception
            ' Assigning the function name makes it return False when the Catch block ends, and the
            ' exception itself is dropped.
            TryOpen = False
        End Try

    End Function
    '修改数据库连接,根据所给两个值
    Public Function TryConnectWithCredentials(FilePath As String, Pwds As String) As Boolean
        ' This local shadows the SQLmdb field, so connecting here leaves the stored string
        ' untouched, and a later TryOpen reconnects with the BuildConnectionString values.
        Dim SQLmdb As String = ""
        SQLmdb = "provider=microsoft.Jet.Oledb.4.0;datasource=" & FilePath & ";Jet OLEDB:Database Password=" & Pwds & Localization3.ResourceLookup.GetString(4328)
        If Not Connection Is Nothing Then
            Connection.Dispose()
        End If
        Connection = New OleDbConnection(SQLmdb)
        Try
            Connection.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when it actually closed an open connection; a missing or already closed
    ''' connection gives False.
    ''' </summary>
    Public Function CloseIfOpen() As Boolean
        If Not Connection Is Nothing Then
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Public Function IsConnected() As Boolean
        If Not Connection Is Nothing Then
            If Connection.State = ConnectionState.Open Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

End Class
End Namespace

Namespace App.Data.MySql
Class MySqlConnector
    Public Connection
    Dim SQLhost = ""
    Dim SQLuser = ""
    Dim SQLpassword = ""
    Dim SQLdatabase = ""
    Dim SQLport = ""
    Dim SQLmdb = ""
    Sub New()
    End Sub

    Public Sub SetConnectionParameters(ByVal host As String, ByVal database As String, ByVal user As String, ByVal password As String, ByVal port As String)
        SQLhost = host
        SQLuser = user
        SQLpassword = password
        SQLdatabase = database
        SQLport = port
        ' Interleaves the parameters with resource strings to form the MySQL connection string.
        SQLmdb = Localization3.ResourceLookup.GetString(7250) & SQLhost & Localization3.ResourceLookup.GetString(7268) & SQLport & Localization3.ResourceLookup.GetString(7292) & SQLuser & Localization3.ResourceLookup.GetString(7308) & SQLpassword & Localization3.ResourceLookup.GetString(7322) & SQLdatabase & ""
    End Sub
    Public Function TryOpenConnection() As Boolean
        Try
            ' The connection is created only once and then reused, so parameters set after the
            ' first open do not reach it; any exception from creating or opening yields False.
            If Connection Is Nothing Then
                Connection = New MySqlConnection(SQLmdb)
            End If
            Connection.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function CloseIfOpen() As Boolean
        If Not Connection Is Nothing Then
            ' Unlike the other two connectors, a Broken connection is also closed here and
            ' reported as True.
            If Connection.State = ConnectionState.Open Or Connection.State = ConnectionState.Broken Then
                Connection.Close()
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Public Function IsAlive() As Boolean
        If Not Connection Is Nothing Then
            ' Broken, and every state other than Open, counts as not alive.
            If Connection.State = ConnectionState.Broken Then
                Return False
            ElseIf Connection.State = ConnectionState.Open Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
End Class
End Namespace

Namespace App.Data.SqlServer
Class SqlServerConnector
    Public Connection
    Dim SQLhost = ""
    Dim SQLuser = ""
    Dim SQLpassword = ""
    Dim SQLdatabase = ""
    Dim SQLport = ""
    Dim SQLmdb = ""
    Sub New()
    End Sub
    Public Sub SetConnectionParameters(ByVal host As String, ByVal database As String, ByVal user As String, ByVal password As String, ByVal port As String)
        SQLhost = host
        SQLuser = user
        SQLpassword = password
        SQLdatabase = database
        SQLport = port
        ' Same interleaving as the MySQL string, with the user placed before the port; TryOpen
        ' reads this each time it rebuilds the connection.
        SQLmdb = Localization3.ResourceLookup.GetString(7336) & SQLhost & Localization3.ResourceLookup.GetString(7364) & SQLuser & Localization3.ResourceLookup.GetString(7370) & SQLport & Localization3.ResourceLookup.GetString(7408) & SQLpassword & Localization3.ResourceLookup.GetString(7430) & SQLdatabase & Localization3.ResourceLookup.GetString(7454)
    End Sub
    Public Function TryOpen() As Boolean
        ' Disposing and recreating on every call means each open uses the current connection
        ' string.
        If Not Connection Is Nothing Then
            Connection.Dispose()
        End If
        Connection = New SqlConnection(SQLmdb)
        Try
            Connection.Open()
            Return True
        Catch ex As Exception
            TryOpen = False
        End Try
    End Function
    Public Function CloseIfOpen() As Boolean
        If Not Connection Is Nothing Then
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Public Function IsConnected() As Boolean
        If Not Connection Is Nothing Then
            If Connection.State = ConnectionState.Open Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function


End Class
End Namespace
