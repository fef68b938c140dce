' Builds MySQL statements from numbered text fragments, a caller's filter string and the dates of
' two DateTimePicker controls, then runs them on the connection obtained from shared application
' settings. Two methods copy the first column of each result row into a caller's string array,
' three fill a DataTable through FetchDataTable, one reads a single two-column record, and one
' runs a parameterized statement and reports whether any rows changed. Each method that builds SQL
' first calls GetConnection with the same application state object and formats both picker dates
' with one shared format string.
Imports MySql.Data.MySqlClient

Namespace DataAccess13
Friend Class DatabaseHelper
    ''' <summary>
    ''' Casts the settings object to SettingsLoader and hands back its first value; callers then
    ''' cast that result to MySqlConnection, so it must hold one or the cast throws.
    ''' </summary>
    Friend Shared Function GetConnection(ByVal settings As Object) As Object
        Return DirectCast(settings, Global.Configuration.SettingsLoader).GetFirstValue()
    End Function

    ''' <summary>
    ''' Every SQL fragment, table name, parameter name and date format in this class comes through
    ''' here by numeric index, so changing a query means changing the looked-up text, not this code.
    ''' </summary>
    Friend Shared Function GetResourceString(ByVal index As Integer) As String
        Return CStr(Global.Localization3.ResourceLookup.GetString(index))
    End Function

#Region "快递出账易方法集 函数 无类型 无返类型"
    ''' <summary>
    ''' Returns True when the query yields rows, with ThisArrayString resized to exactly the row
    ''' count; with no rows it returns False and leaves the caller's array as it was.
    ''' </summary>
    Public Shared Function FillValues(ByRef ThisArrayString As String(), ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
        Dim myConne As MySqlConnection
        Dim myCommand As MySqlCommand
        Dim myDataReader As MySqlDataReader
        Dim arrayLong As Long
        Dim loadSQL As String
        Dim bLoad As Boolean
        myConne = DirectCast(GetConnection(Global.Application2.AppState.ddt), MySqlConnection)
        ' The start date goes before fragment 16446 and the end date after it, both formatted with
        ' the same pattern, so swapping the pickers swaps the range bounds in the SQL.
        loadSQL = GetResourceString(65172) & Format(DirectCast(startPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(65280)
        myCommand = New MySqlCommand(loadSQL, myConne)
        ' ExecuteReader needs an already open connection; this method never opens one.
        myDataReader = myCommand.ExecuteReader()
        Try
        ' Starting at -1 makes the first row land at index 0; with three rows the counter becomes
        ' 0, 1, 2 and the array ends with length 3.
        arrayLong = -1
        If myDataReader.HasRows = True Then
            Do While myDataReader.Read()
                arrayLong = arrayLong + 1
                ' Preserve keeps the rows already copied while growing by one slot, and any longer
                ' contents the caller passed in are cut to the new size.
                ReDim Preserve ThisArrayString(arrayLong)
                ThisArrayString(arrayLong) = CStr(myDataReader.GetValue(0))
            Loop
            myDataReader.Close()
            bLoad = True
        Else
            myDataReader.Close()
            bLoad = False
        End If
        Finally
            myDataReader.Close()
        End Try
        Return bLoad
    End Function

    ''' <summary>
    ''' Same row-to-array copy as FillValues, but the query also embeds the escaped condition text
    ''' ahead of the date range.
    ''' </summary>
    Public Shared Function LoadRowsInto(ByVal condition As Object, ByRef ThisArrayString As String(), ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
        Dim myConne As MySqlConnection
        Dim myCommand As MySqlCommand
        Dim myDataReader As MySqlDataReader
        Dim arrayLong As Long
        Dim loadSQL As String
        Dim bLoad As Boolean
        myConne = DirectCast(GetConnection(Global.Application2.AppState.ddt), MySqlConnection)
        ' Appending an empty string turns a Nothing condition into an empty string before
        ' escaping, so a missing condition becomes an empty value in the SQL instead of failing.
        loadSQL = GetResourceString(31706) & MySqlHelper.EscapeString(DirectCast(condition, String) & "") & GetResourceString(16574) & Format(DirectCast(startPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(65280)
        myCommand = New MySqlCommand(loadSQL, myConne)
        myDataReader = myCommand.ExecuteReader()
        Try
        arrayLong = -1
        If myDataReader.HasRows = True Then
            Do While myDataReader.Read()
                arrayLong = arrayLong + 1
                ReDim Preserve ThisArrayString(arrayLong)
                ThisArrayString(arrayLong) = CStr(myDataReader.GetValue(0))
            Loop
            myDataReader.Close()
            bLoad = True
        Else
            myDataReader.Close()
            bLoad = False
        End If
        Finally
            myDataReader.Close()
        End Try
        Return bLoad
    End Function

    ''' <summary>
    ''' Fills a DataTable for the date range alone; the filtered variants below differ only in their
    ''' leading fragment and in inserting the escaped condition.
    ''' </summary>
    Public Shared Function QueryTable(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
        Dim myConne As MySqlConnection
        Dim myTable As DataTable
        Dim loadSQL As String, tableName As String
        myConne = DirectCast(GetConnection(Global.Application2.AppState.ddt), MySqlConnection)
        loadSQL = GetResourceString(65342) & Format(DirectCast(startPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(65280)
        ' All three table queries use the same table name, which FetchDataTable uses both to fill
        ' and to pick the table back out of the DataSet.
        tableName = GetResourceString(14102)
        myTable = FetchDataTable(loadSQL, tableName, myConne)
        Return myTable
    End Function

    Public Shared Function QueryTableFiltered(ByVal condition As Object, ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
        Dim myConne As MySqlConnection
        Dim myTable As DataTable
        Dim loadSQL As String, tableName As String
        myConne = DirectCast(GetConnection(Global.Application2.AppState.ddt), MySqlConnection)
        loadSQL = GetResourceString(32184) & MySqlHelper.EscapeString(DirectCast(condition, String) & "") & GetResourceString(17252) & Format(DirectCast(startPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(65280)
        tableName = GetResourceString(14102)
        myTable = FetchDataTable(loadSQL, tableName, myConne)
        Return myTable
    End Function

    Public Shared Function QueryTableByKey(ByVal condition As Object, ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
        Dim myConne As MySqlConnection
        Dim myTable As DataTable
        Dim loadSQL As String, tableName As String
        myConne = DirectCast(GetConnection(Global.Application2.AppState.ddt), MySqlConnection)
        loadSQL = GetResourceString(32540) & MySqlHelper.EscapeString(DirectCast(condition, String) & "") & GetResourceString(16574) & Format(DirectCast(startPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(65280)
        tableName = GetResourceString(14102)
        myTable = FetchDataTable(loadSQL, tableName, myConne)
        Return myTable
    End Function

    ''' <summary>
    ''' On any error it shows the exception text in a message box and returns an empty new
    ''' DataTable, so callers get no exception and cannot tell failure from an empty result.
    ''' </summary>
    Public Shared Function FetchDataTable(ByVal mySQL As Object, ByVal tableName As Object, ByVal myConnection As Object) As DataTable
        Dim myAdapter As New MySqlDataAdapter()
        Dim myDataSet As New DataSet()
        Dim myTable As New DataTable()
        Dim loadSQL As String
        Dim myCommand As MySqlCommand
        loadSQL = DirectCast(mySQL, String)
        myCommand = New MySqlCommand(loadSQL, DirectCast(myConnection, MySqlConnection))
        Try
            myAdapter.SelectCommand = myCommand
            ' The data adapter opens a closed connection for the fill and closes it again, so
            ' unlike the reader methods this path does not need the connection open beforehand.
            myAdapter.Fill(myDataSet, CStr(tableName))
            myTable = myDataSet.Tables(CStr(tableName))
            Return myTable
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
            Return myTable
        End Try
    End Function

    ''' <summary>
    ''' Only the first result row is read: column 0 as a 32-bit integer into CurrentValue and column
    ''' 1 converted to Double into PreviousValue.
    ''' </summary>
    Public Shared Function LoadRecord(ByVal condition As Object, ByVal startPicker As Object, ByVal endPicker As Object) As z.ChartDataRecord
        Dim myDataReader As MySqlDataReader = Nothing
        Dim loadBankInfor As New z.ChartDataRecord()
        Dim loadSQL As String
        Dim myCommand As MySqlCommand
        Dim myConne As MySqlConnection
        Try
            myConne = DirectCast(GetConnection(Global.Application2.AppState.ddt), MySqlConnection)
            loadSQL = GetResourceString(17970) & Format(DirectCast(startPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(18108) & MySqlHelper.EscapeString(DirectCast(condition, String) & "") & GetResourceString(65670)
            myCommand = New MySqlCommand(loadSQL, myConne)
            myDataReader = myCommand.ExecuteReader()
            If myDataReader.Read() Then
                loadBankInfor.CurrentValue = myDataReader.GetInt32(0)
                loadBankInfor.PreviousValue = CDbl(myDataReader.GetValue(1))
                myDataReader.Close()
                Return loadBankInfor
            End If
            ' With no row the record comes back with its initial values, the same as after an
            ' error.
            myDataReader.Close()
            Return loadBankInfor
        Catch ex As Exception
            ' The reader is still Nothing if the failure came before ExecuteReader, so Close is
            ' wrapped to swallow that second exception and still return the default record.
            Try
                myDataReader.Close()
            Catch closeEx As Exception
            End Try
            Return loadBankInfor
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the statement reports at least one affected row; values travel as
    ''' three parameters while the condition and date range are built into the statement text.
    ''' </summary>
    Public Shared Function SaveRecord(ByVal condition As Object, ByVal newValue As Object, ByVal recordDate As DateTime, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
        Dim tempStr As String
        Dim MySQLParameter As MySqlParameter()
        Dim myConne As MySqlConnection
        Dim myCommand As MySqlCommand
        Dim hasData As Boolean
        tempStr = GetResourceString(65734) & MySqlHelper.EscapeString(DirectCast(condition, String) & "") & GetResourceString(17252) & Format(DirectCast(startPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(16446) & Format(DirectCast(endPicker, DateTimePicker).Value, GetResourceString(16046)) & GetResourceString(65280)
        ' The parameter names come from the resource lookup, so they must match the placeholders
        ' inside the fragments used to build tempStr.
        MySQLParameter = New MySqlParameter() {
            New MySqlParameter(GetResourceString(19640), MySqlDbType.VarChar),
            New MySqlParameter(GetResourceString(19658), MySqlDbType.DateTime),
            New MySqlParameter(GetResourceString(19676), MySqlDbType.VarChar)
        }
        myConne = DirectCast(GetConnection(Global.Application2.AppState.ddt), MySqlConnection)
        myCommand = New MySqlCommand(tempStr, myConne)
        hasData = Not MySQLParameter Is Nothing
        If hasData Then
            myCommand.Parameters.AddRange(MySQLParameter)
        End If
        ' Values are set after AddRange on the same parameter objects the command now holds, so
        ' the command sees them at execution.
        MySQLParameter(0).Value = GetResourceString(13134)
        ' The record date is sent as text in the shared date format, not as a DateTime value, even
        ' though the parameter is typed DateTime.
        MySQLParameter(1).Value = Format(recordDate, GetResourceString(16046))
        MySQLParameter(2).Value = newValue
        If myCommand.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region
End Class
End Namespace
