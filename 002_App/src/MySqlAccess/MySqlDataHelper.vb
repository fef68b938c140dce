' Runs queries and commands against MySQL, with each method taking its connection from
' Application2.AppState.ddt.GetFirstValue() and its SQL text from ResourceLookup.GetString numeric
' keys. The reader methods copy column 0 of every row into a caller's String array. GetDataTable
' and FetchDataTable pass their built SQL to FillDataTable, and the record methods map
' SessionState fields to and from six columns or five parameters. Caller text is spliced into SQL
' through MySqlHelper.EscapeString, Doubles through invariant-culture formatting, while the saving
' methods also bind values as parameters. No method opens or closes the shared connection, so it
' must be open before any reader or non-query call.
Imports System.Globalization
Imports MySql.Data.MySqlClient
Imports App.State
Imports Localization3
Namespace MySqlAccess
Friend Class MySqlDataHelper
    ''' <summary>
    ''' Returns True and fills rows when the fixed query from resource 39272 yields at least one
    ''' row; on an empty result rows is left exactly as passed and False comes back.
    ''' </summary>
    Public Shared Function ReadRowsIntoArray(ByRef rows() As String) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim index As Long
        Dim sql As String
        Dim hasData As Boolean
        connection = Application2.AppState.ddt.GetFirstValue()
        sql = ResourceLookup.GetString(39272)
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader()
        ' index starts at -1 so the first increment targets element 0; after three rows the array
        ' has length 3, and any longer array the caller passed is cut down to the row count.
        index = -1
        hasData = reader.HasRows
        If hasData Then
            hasData = reader.Read()
            While hasData
                index += 1
                ' ReDim Preserve copies the whole array on every row, growing it one element at a
                ' time.
                ReDim Preserve rows(CInt(index))
                ' Only column 0 is read; CStr on a DBNull value throws InvalidCastException, so a
                ' null in that column ends the loop with an exception.
                rows(CInt(index)) = CStr(reader.GetValue(0))
                hasData = reader.Read()
            End While
            ' Closing the reader before returning matters because a MySqlClient connection allows
            ' only one open reader at a time, and every method here shares the same connection.
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same loop as ReadRowsIntoArray, but filter is escaped and placed between the texts of
    ''' resources 44924 and 37556, so a quote inside filter stays part of the value instead of
    ''' ending it.
    ''' </summary>
    Public Shared Function QueryRowsIntoArray(ByRef rows() As String, ByVal filter As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim index As Long
        Dim sql As String
        Dim hasData As Boolean
        connection = Application2.AppState.ddt.GetFirstValue()
        sql = ResourceLookup.GetString(44924) & MySqlHelper.EscapeString(CStr(filter)) & ResourceLookup.GetString(37556)
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader()
        index = -1
        hasData = reader.HasRows
        If hasData Then
            hasData = reader.Read()
            While hasData
                index += 1
                ReDim Preserve rows(CInt(index))
                rows(CInt(index)) = CStr(reader.GetValue(0))
                hasData = reader.Read()
            End While
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' GetDataTable and FetchDataTable differ only in the prefix and suffix around the escaped
    ''' filter; both name the result table from resource 14102 and rely on FillDataTable for error
    ''' handling.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal filter As Object) As DataTable
        Dim connection As MySqlConnection
        Dim table As DataTable
        Dim tableName, sql As String
        connection = Application2.AppState.ddt.GetFirstValue()
        sql = ResourceLookup.GetString(45032) & MySqlHelper.EscapeString(CStr(filter)) & ResourceLookup.GetString(4328)
        tableName = ResourceLookup.GetString(14102)
        table = FillDataTable(sql, tableName, connection)
        Return table
    End Function
    Public Shared Function FetchDataTable(ByVal filter As Object) As DataTable
        Dim connection As MySqlConnection
        Dim table As DataTable
        Dim tableName, sql As String
        connection = Application2.AppState.ddt.GetFirstValue()
        sql = ResourceLookup.GetString(45156) & MySqlHelper.EscapeString(CStr(filter)) & ResourceLookup.GetString(37556)
        tableName = ResourceLookup.GetString(14102)
        table = FillDataTable(sql, tableName, connection)
        Return table
    End Function
    ''' <summary>
    ''' Builds a command on the given connection, lets the adapter fill a new DataSet under
    ''' tableName, then takes that named table back out; connection must be a MySqlConnection or the
    ''' CType conversion throws before the Try.
    ''' </summary>
    Public Shared Function FillDataTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
        Dim command As MySqlCommand
        Dim adapter As MySqlDataAdapter
        Dim tableSet As DataSet
        Dim table, result As DataTable
        Dim sql As String
        adapter = New MySqlDataAdapter
        tableSet = New DataSet
        table = New DataTable
        sql = CStr(sqlText)
        command = New MySqlCommand(sql, CType(connection, MySqlConnection))
        Try
            adapter.SelectCommand = command
            adapter.Fill(tableSet, CStr(tableName))
            table = tableSet.Tables(CStr(tableName))
            result = table
        Catch ex As Exception
            MsgBox(ex.ToString)
            result = table
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns True when the query, with key, firstValue and secondValue joined by the separators
    ''' from resources 43974 and 44000, returns at least one row; only the first row is read.
    ''' </summary>
    Public Shared Function BuildAndRunRecordQuery(ByVal key As Object, ByVal firstValue As Double, ByVal secondValue As Double) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim sql As String
        Dim hasData As Boolean
        connection = Application2.AppState.ddt.GetFirstValue()
        ' The two Double values are turned into text with the invariant culture; only the key
        ' goes through EscapeString.
        sql = ResourceLookup.GetString(45292) & MySqlHelper.EscapeString(CStr(key)) & ResourceLookup.GetString(43974) & firstValue.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44000) & secondValue.ToString(CultureInfo.InvariantCulture)
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader()
        hasData = reader.Read()
        If hasData Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    Public Shared Function HasRowsForId(ByVal id As Long) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim sql As String
        Dim hasData As Boolean
        connection = Application2.AppState.ddt.GetFirstValue()
        ' id is a Long, so concatenation yields plain digits, for example 42 becomes the text 42,
        ' with no quoting or escaping involved.
        sql = ResourceLookup.GetString(45370) & id
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader()
        hasData = reader.Read()
        If hasData Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Always returns a SessionState: when a row matches, its fields hold that row's values,
    ''' otherwise the object keeps the defaults of a new instance.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal key As Object, ByVal firstValue As Double, ByVal secondValue As Double) As SessionState
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim record As SessionState
        Dim sql As String
        Dim hasData As Boolean
        record = New SessionState
        connection = Application2.AppState.ddt.GetFirstValue()
        ' Invariant formatting keeps the decimal point fixed: firstValue 2.5 becomes 2.5 under any
        ' culture, where a decimal-comma culture would otherwise give 2,5.
        sql = ResourceLookup.GetString(21484) & MySqlHelper.EscapeString(CStr(key)) & ResourceLookup.GetString(43974) & firstValue.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44000) & secondValue.ToString(CultureInfo.InvariantCulture)
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader()
        hasData = reader.Read()
        If hasData Then
            ' Columns are read by position, so the query text must return Position, Label, Ratio,
            ' Scale, Title and Source in this order; a null in any of them makes the conversion
            ' throw.
            record.Position = CLng(reader.GetValue(0))
            record.Label = CStr(reader.GetValue(1))
            record.Ratio = CDbl(reader.GetValue(2))
            record.Scale = CDbl(reader.GetValue(3))
            record.Title = CStr(reader.GetValue(4))
            record.Source = CStr(reader.GetValue(5))
            reader.Close()
            Return record
        Else
            reader.Close()
            Return record
        End If
    End Function
    ''' <summary>
    ''' Binds Label, Ratio, Scale, Title and Source as parameters in that order and returns True
    ''' only when ExecuteNonQuery reports more than zero affected rows; Position is not sent.
    ''' </summary>
    Public Shared Function SaveRecordWithParameters(ByVal record As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim parameters As MySqlParameter()
        Dim sql As String
        sql = ResourceLookup.GetString(45442)
        ' Parameter names come from resources 38274, 44358, 44372, 38298 and 38312 and must match
        ' the placeholders in the SQL text; the same five definitions are repeated in
        ' UpdateRecordParameters and RunRecordCommand.
        parameters = New MySqlParameter() {
            New MySqlParameter(ResourceLookup.GetString(38274), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44358), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(44372), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(38298), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(38312), MySqlDbType.VarChar)}
        connection = Application2.AppState.ddt.GetFirstValue()
        command = New MySqlCommand(sql, connection)
        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If
        ' Values are set on the same parameter objects that were passed to AddRange, after they
        ' were added; a record that is not a SessionState makes CType throw InvalidCastException
        ' here.
        parameters(0).Value = CType(record, SessionState).Label
        parameters(1).Value = CType(record, SessionState).Ratio
        parameters(2).Value = CType(record, SessionState).Scale
        parameters(3).Value = CType(record, SessionState).Title
        parameters(4).Value = CType(record, SessionState).Source
        If command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Uses both styles at once: Label, Ratio and Scale are spliced into the SQL text with the
    ''' separators used by ReadRecord, and all five fields are also bound as parameters.
    ''' </summary>
    Public Shared Function UpdateRecordParameters(ByVal record As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim parameters As MySqlParameter()
        Dim sql As String
        sql = ResourceLookup.GetString(45612) & MySqlHelper.EscapeString(CStr(CType(record, SessionState).Label)) & ResourceLookup.GetString(43974) & CType(record, SessionState).Ratio.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44000) & CType(record, SessionState).Scale.ToString(CultureInfo.InvariantCulture)
        parameters = New MySqlParameter() {
            New MySqlParameter(ResourceLookup.GetString(38274), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44358), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(44372), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(38298), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(38312), MySqlDbType.VarChar)}
        connection = Application2.AppState.ddt.GetFirstValue()
        command = New MySqlCommand(sql, connection)
        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, SessionState).Label
        parameters(1).Value = CType(record, SessionState).Ratio
        parameters(2).Value = CType(record, SessionState).Scale
        parameters(3).Value = CType(record, SessionState).Title
        parameters(4).Value = CType(record, SessionState).Source
        If command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Position is appended to the SQL text after resource 45794, while the other five fields go in
    ''' as parameters; returns True only if more than zero rows were affected.
    ''' </summary>
    Public Shared Function RunRecordCommand(ByVal record As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim parameters As MySqlParameter()
        Dim sql As String
        sql = ResourceLookup.GetString(45794) & CType(record, SessionState).Position
        parameters = New MySqlParameter() {
            New MySqlParameter(ResourceLookup.GetString(38274), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44358), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(44372), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(38298), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(38312), MySqlDbType.VarChar)}
        connection = Application2.AppState.ddt.GetFirstValue()
        command = New MySqlCommand(sql, connection)
        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, SessionState).Label
        parameters(1).Value = CType(record, SessionState).Ratio
        parameters(2).Value = CType(record, SessionState).Scale
        parameters(3).Value = CType(record, SessionState).Title
        parameters(4).Value = CType(record, SessionState).Source
        If command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The result depends only on the affected-row count that ExecuteNonQuery reports for the text
    ''' built from resource 45970 plus key, firstValue and secondValue; no rows are read.
    ''' </summary>
    Public Shared Function CheckRowExists(ByVal key As Object, ByVal firstValue As Double, ByVal secondValue As Double) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim sql As String
        sql = ResourceLookup.GetString(45970) & MySqlHelper.EscapeString(CStr(key)) & ResourceLookup.GetString(43974) & firstValue.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44000) & secondValue.ToString(CultureInfo.InvariantCulture)
        connection = Application2.AppState.ddt.GetFirstValue()
        command = New MySqlCommand(sql, connection)
        If command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Shares the 45970 prefix with CheckRowExists but matches on key alone, closing with the
    ''' resource 4328 suffix that GetDataTable also uses.
    ''' </summary>
    Public Shared Function HasMatchingRows(ByVal key As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim sql As String
        sql = ResourceLookup.GetString(45970) & MySqlHelper.EscapeString(CStr(key)) & ResourceLookup.GetString(4328)
        connection = Application2.AppState.ddt.GetFirstValue()
        command = New MySqlCommand(sql, connection)
        If command.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' filter selects one of six fixed query texts; the first Case whose resource string equals
    ''' filter wins, and the last case runs the same text as ReadRowsIntoArray.
    ''' </summary>
    Public Shared Function ReadFilteredRows(ByVal filter As Object, ByRef rows() As String) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim index As Long
        Dim sql, key As String
        Dim hasData As Boolean
        connection = Application2.AppState.ddt.GetFirstValue()
        ' sql starts empty, so a filter that matches no Case leaves the command with empty text.
        sql = ""
        key = CStr(filter)
        Select Case key
            Case ResourceLookup.GetString(12418)
                sql = ResourceLookup.GetString(38934)
            Case ResourceLookup.GetString(20890)
                sql = ResourceLookup.GetString(39002)
            Case ResourceLookup.GetString(20898)
                sql = ResourceLookup.GetString(39070)
            Case ResourceLookup.GetString(20906)
                sql = ResourceLookup.GetString(39138)
            Case ResourceLookup.GetString(12282)
                sql = ResourceLookup.GetString(39208)
            Case ResourceLookup.GetString(12242)
                sql = ResourceLookup.GetString(39272)
        End Select
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader()
        ' From here the loop matches ReadRowsIntoArray: one array element per row from column 0,
        ' and False with rows untouched when nothing comes back.
        index = -1
        hasData = reader.HasRows
        If hasData Then
            hasData = reader.Read()
            While hasData
                index += 1
                ReDim Preserve rows(CInt(index))
                rows(CInt(index)) = CStr(reader.GetValue(0))
                hasData = reader.Read()
            End While
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
End Class
End Namespace
