Imports MySql.Data.MySqlClient
Imports Application2
Imports Localization3
Imports Metrics
Imports App.Timing

Namespace Database
    Friend Class DatabaseHelper

        Public Shared Function ReadRecordValues(ByRef values As String(), ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            ' Five pieces, indices 0 to 4, alternate fixed resource text with the start and end
            ' dates. They are joined with no separators, so any spacing or quoting around the
            ' dates must come from the resource strings.
            Dim parts As String() = New String(4) {}
            parts(0) = CStr(ResourceLookup.GetString(28642))
            ' Both dates use the same resource format string, so changing that string changes
            ' every date-bounded query in this class at once. The Object arguments must be
            ' DateTimePicker instances at run time or CType throws.
            parts(1) = Format(CType(startPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(2) = CStr(ResourceLookup.GetString(16446))
            parts(3) = Format(CType(endPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(4) = CStr(ResourceLookup.GetString(4328))
            Dim sql As String = String.Concat(parts)
            Dim command As New MySqlCommand(sql, conn)
            ' ExecuteReader needs the shared connection to be open already. The connector allows
            ' only one open reader per connection, so the reader is closed before returning and
            ' the next query can run.
            Using reader As MySqlDataReader = command.ExecuteReader()
            ' Starts at -1 so that the first row bumps it to 0, the first array index.
            Dim count As Long = -1
            ' With no rows the method returns False and leaves the caller's values array exactly
            ' as it was passed in.
            If reader.HasRows Then
                While reader.Read()
                    count += 1
                    ' The array grows by one slot per row: after three rows it has upper bound 2
                    ' and length 3. A longer array from the caller is cut down to the row count,
                    ' and its leading entries are overwritten.
                    ReDim Preserve values(CInt(count))
                    values(CInt(count)) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            End Using
        End Function

        ''' <summary>
        ''' Follows the same read loop as ReadRecordValues. The query text also carries an escaped
        ''' key, placed before the two dates.
        ''' </summary>
        Public Shared Function FetchRecordValues(ByVal key As Object, ByRef values As String(), ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            Dim parts As String() = New String(6) {}
            parts(0) = CStr(ResourceLookup.GetString(28752))
            ' EscapeString escapes quote and backslash characters in the key before it is spliced
            ' into the SQL text. key must be a String at run time or DirectCast throws.
            parts(1) = MySqlHelper.EscapeString(DirectCast(key, String))
            parts(2) = CStr(ResourceLookup.GetString(28854))
            parts(3) = Format(CType(startPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(4) = CStr(ResourceLookup.GetString(16446))
            parts(5) = Format(CType(endPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(6) = CStr(ResourceLookup.GetString(4328))
            Dim sql As String = String.Concat(parts)
            Dim command As New MySqlCommand(sql, conn)
            Using reader As MySqlDataReader = command.ExecuteReader()
            Dim count As Long = -1
            If reader.HasRows Then
                While reader.Read()
                    count += 1
                    ReDim Preserve values(CInt(count))
                    values(CInt(count)) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            End Using
        End Function

        ''' <summary>
        ''' Runs a fixed query with no inputs, fills values the same way as the date-range readers,
        ''' and returns whether any row was found.
        ''' </summary>
        Public Shared Function ReadStringRows(ByRef values As String()) As Boolean
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            Dim sql As String = CStr(ResourceLookup.GetString(28904))
            Dim command As New MySqlCommand(sql, conn)
            Using reader As MySqlDataReader = command.ExecuteReader()
            Dim count As Long = -1
            If reader.HasRows Then
                While reader.Read()
                    count += 1
                    ReDim Preserve values(CInt(count))
                    values(CInt(count)) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            End Using
        End Function

        ''' <summary>
        ''' Builds a key-filtered query and hands it to FillDataTable. Errors therefore show a
        ''' message box and yield an empty table instead of throwing to the caller.
        ''' </summary>
        Public Shared Function QueryTable(ByVal key As Object) As DataTable
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            Dim sql As String = CStr(ResourceLookup.GetString(28968)) & MySqlHelper.EscapeString(DirectCast(key, String)) & CStr(ResourceLookup.GetString(4328))
            ' Every table loader passes this same resource name. FillDataTable uses it both to
            ' name the filled table and to look that table back up.
            Dim name As String = CStr(ResourceLookup.GetString(14102))
            Dim dt As DataTable = FillDataTable(sql, name, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Date-range version of the table loaders. The pieces are joined the same way as in
        ''' ReadRecordValues, but the opening and closing resource texts are different.
        ''' </summary>
        Public Shared Function LoadTable(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            Dim parts As String() = New String(4) {}
            parts(0) = CStr(ResourceLookup.GetString(29280))
            parts(1) = Format(CType(startPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(2) = CStr(ResourceLookup.GetString(16446))
            parts(3) = Format(CType(endPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(4) = CStr(ResourceLookup.GetString(29562))
            Dim sql As String = String.Concat(parts)
            Dim name As String = CStr(ResourceLookup.GetString(14102))
            Dim dt As DataTable = FillDataTable(sql, name, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Unfiltered table load; the whole query text is one resource string.
        ''' </summary>
        Public Shared Function LoadAllTable() As DataTable
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            Dim sql As String = CStr(ResourceLookup.GetString(29604))
            Dim name As String = CStr(ResourceLookup.GetString(14102))
            Dim dt As DataTable = FillDataTable(sql, name, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Key-filtered table load. It shares its closing text with LoadTable and its opening text
        ''' with LoadFilteredTable.
        ''' </summary>
        Public Shared Function QueryTableByKey(ByVal key As Object) As DataTable
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            Dim sql As String = CStr(ResourceLookup.GetString(29876)) & MySqlHelper.EscapeString(DirectCast(key, String)) & CStr(ResourceLookup.GetString(29562))
            Dim name As String = CStr(ResourceLookup.GetString(14102))
            Dim dt As DataTable = FillDataTable(sql, name, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Combines the key filter of QueryTableByKey with the date range, joined in the order key,
        ''' start date, end date.
        ''' </summary>
        Public Shared Function LoadFilteredTable(ByVal key As Object, ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            Dim parts As String() = New String(6) {}
            parts(0) = CStr(ResourceLookup.GetString(29876))
            parts(1) = MySqlHelper.EscapeString(DirectCast(key, String))
            parts(2) = CStr(ResourceLookup.GetString(30138))
            parts(3) = Format(CType(startPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(4) = CStr(ResourceLookup.GetString(16446))
            parts(5) = Format(CType(endPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(6) = CStr(ResourceLookup.GetString(29562))
            Dim sql As String = String.Concat(parts)
            Dim name As String = CStr(ResourceLookup.GetString(14102))
            Dim dt As DataTable = FillDataTable(sql, name, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Same shape as LoadFilteredTable, but it has its own opening text and uses the
        ''' key-to-date joiner that FetchRecordValues uses.
        ''' </summary>
        Public Shared Function SearchTable(ByVal key As Object, ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            Dim parts As String() = New String(6) {}
            parts(0) = CStr(ResourceLookup.GetString(30186))
            parts(1) = MySqlHelper.EscapeString(DirectCast(key, String))
            parts(2) = CStr(ResourceLookup.GetString(28854))
            parts(3) = Format(CType(startPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(4) = CStr(ResourceLookup.GetString(16446))
            parts(5) = Format(CType(endPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
            parts(6) = CStr(ResourceLookup.GetString(29562))
            Dim sql As String = String.Concat(parts)
            Dim name As String = CStr(ResourceLookup.GetString(14102))
            Dim dt As DataTable = FillDataTable(sql, name, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Shared loader for all the DataTable methods. Fill opens the connection itself if it is
        ''' closed and restores its state afterwards, so unlike the reader methods this path does
        ''' not need an open connection.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim adapter As New MySqlDataAdapter()
            Dim dataSet As New DataSet()
            ' Created up front so there is something to return if Fill fails. In that case the
            ' caller gets an empty table with no columns, because the assignment after Fill never
            ' runs.
            Dim table As New DataTable()
            Dim text As String = DirectCast(sql, String)
            Dim command As New MySqlCommand(text, DirectCast(connection, MySqlConnection))
            Dim result As DataTable
            Try
                adapter.SelectCommand = command
                adapter.Fill(dataSet, DirectCast(tableName, String))
                ' The table is looked up by the same name that was passed to Fill, so the two must
                ' stay identical.
                table = dataSet.Tables(DirectCast(tableName, String))
                result = table
            Catch ex As Exception
                ' Errors are shown to the user with the full exception text and then swallowed.
                ' Callers can only tell a failure from an empty result by the missing columns.
                MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
                result = table
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Reads the first three columns of the first row as doubles into X, Y and Z, and never
        ''' throws to the caller. With no row or any error it returns the Vector3 as far as it had
        ''' been filled, so a failure converting the second column leaves only X set.
        ''' </summary>
        Public Shared Function FindRecordByFilters(ByVal key As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Vector3
            Dim reader As MySqlDataReader = Nothing
            Dim result As New Vector3()
            Try
                Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
                Dim parts As String() = New String(6) {}
                parts(0) = CStr(ResourceLookup.GetString(30460))
                ' Unlike the other keyed queries, the dates come first here and the escaped key is
                ' spliced in after them.
                parts(1) = Format(CType(startPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
                parts(2) = CStr(ResourceLookup.GetString(16446))
                parts(3) = Format(CType(endPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046)))
                parts(4) = CStr(ResourceLookup.GetString(18108))
                parts(5) = MySqlHelper.EscapeString(DirectCast(key, String))
                parts(6) = CStr(ResourceLookup.GetString(4328))
                Dim sql As String = String.Concat(parts)
                Dim command As New MySqlCommand(sql, conn)
                reader = command.ExecuteReader()
                ' Only the first row is read; any further rows are ignored.
                If reader.Read() Then
                    result.X = CDbl(reader.GetValue(0))
                    result.Y = CDbl(reader.GetValue(1))
                    result.Z = CDbl(reader.GetValue(2))
                    reader.Close()
                    Return result
                End If
                reader.Close()
                Return result
            Catch ex As Exception
                ' reader is still Nothing if the failure happened before ExecuteReader, so Close
                ' itself can throw here. That inner error is swallowed as well.
                Try
                    reader.Close()
                Catch closeEx As Exception
                End Try
                Return result
            End Try
        End Function

        ''' <summary>
        ''' Key-only form of FindRecordByFilters, with the same behaviour: first row only, three
        ''' columns, no exception reaches the caller.
        ''' </summary>
        Public Shared Function FindRecordByKey(ByVal key As Object) As Vector3
            Dim reader As MySqlDataReader = Nothing
            Dim result As New Vector3()
            Try
                Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
                Dim sql As String = CStr(ResourceLookup.GetString(30644)) & MySqlHelper.EscapeString(DirectCast(key, String)) & CStr(ResourceLookup.GetString(4328))
                Dim command As New MySqlCommand(sql, conn)
                reader = command.ExecuteReader()
                If reader.Read() Then
                    result.X = CDbl(reader.GetValue(0))
                    result.Y = CDbl(reader.GetValue(1))
                    result.Z = CDbl(reader.GetValue(2))
                    reader.Close()
                    Return result
                End If
                reader.Close()
                Return result
            Catch ex As Exception
                Try
                    reader.Close()
                Catch closeEx As Exception
                End Try
                Return result
            End Try
        End Function

        ''' <summary>
        ''' Runs a parameterised command for one TimestampRecord and returns True only when at least
        ''' one row was affected. Zero affected rows gives False, and database errors are not caught
        ''' here. item must be a TimestampRecord or CType throws.
        ''' </summary>
        Public Shared Function SaveRecord(ByVal item As Object) As Boolean
            Dim record As TimestampRecord = CType(item, TimestampRecord)
            ' The record's Ticks value is appended as text to the end of the command, outside the
            ' parameter list.
            Dim sql As String = CStr(ResourceLookup.GetString(30808)) & CStr(record.Ticks)
            ' Seventeen parameters, indices 0 to 16, each named by a resource string and typed as
            ' text, decimal or date-time. Their names must match the placeholders in the command
            ' text, since the command binds them by name.
            Dim parameters As MySqlParameter() = New MySqlParameter(16) {}
            parameters(0) = New MySqlParameter(CStr(ResourceLookup.GetString(19518)), MySqlDbType.VarString)
            parameters(1) = New MySqlParameter(CStr(ResourceLookup.GetString(31284)), MySqlDbType.Decimal)
            parameters(2) = New MySqlParameter(CStr(ResourceLookup.GetString(31298)), MySqlDbType.Decimal)
            parameters(3) = New MySqlParameter(CStr(ResourceLookup.GetString(31312)), MySqlDbType.VarString)
            parameters(4) = New MySqlParameter(CStr(ResourceLookup.GetString(31326)), MySqlDbType.DateTime)
            parameters(5) = New MySqlParameter(CStr(ResourceLookup.GetString(31344)), MySqlDbType.VarString)
            parameters(6) = New MySqlParameter(CStr(ResourceLookup.GetString(31360)), MySqlDbType.VarString)
            parameters(7) = New MySqlParameter(CStr(ResourceLookup.GetString(31378)), MySqlDbType.Decimal)
            parameters(8) = New MySqlParameter(CStr(ResourceLookup.GetString(31394)), MySqlDbType.DateTime)
            parameters(9) = New MySqlParameter(CStr(ResourceLookup.GetString(31408)), MySqlDbType.VarString)
            parameters(10) = New MySqlParameter(CStr(ResourceLookup.GetString(19728)), MySqlDbType.VarString)
            parameters(11) = New MySqlParameter(CStr(ResourceLookup.GetString(31422)), MySqlDbType.DateTime)
            parameters(12) = New MySqlParameter(CStr(ResourceLookup.GetString(31440)), MySqlDbType.DateTime)
            parameters(13) = New MySqlParameter(CStr(ResourceLookup.GetString(31458)), MySqlDbType.DateTime)
            parameters(14) = New MySqlParameter(CStr(ResourceLookup.GetString(31476)), MySqlDbType.VarString)
            parameters(15) = New MySqlParameter(CStr(ResourceLookup.GetString(31492)), MySqlDbType.VarString)
            parameters(16) = New MySqlParameter(CStr(ResourceLookup.GetString(19690)), MySqlDbType.VarString)
            Dim values As MySqlParameter() = parameters
            Dim conn As MySqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
            Dim command As New MySqlCommand(sql, conn)
            If values IsNot Nothing Then
                ' The parameter objects are added to the command before their values are set.
                ' Because values and parameters refer to the same array, the assignments below
                ' still reach the command.
                command.Parameters.AddRange(values)
            End If
            ' Index order here must match the order of creation above. For example, index 1 is
            ' created as Decimal and receives Weight, and index 4 is created as DateTime and
            ' receives StartedAt.
            values(0).Value = record.Label
            values(1).Value = record.Weight
            values(2).Value = record.Offset
            values(3).Value = record.Notes
            values(4).Value = record.StartedAt
            values(5).Value = record.Prefix
            values(6).Value = record.Suffix
            values(7).Value = record.Scale
            values(8).Value = record.CheckedAt
            values(9).Value = record.Title
            values(10).Value = record.Summary
            values(11).Value = record.CreatedAt
            values(12).Value = record.UpdatedAt
            values(13).Value = record.LastSeenAt
            values(14).Value = record.Owner
            values(15).Value = record.Marker
            values(16).Value = record.Tag
            ' ExecuteNonQuery reports the affected row count, and the shared connection must
            ' already be open for it to run.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

    End Class
End Namespace
