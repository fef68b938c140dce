Imports App.Timing
Imports MySql.Data.MySqlClient

Namespace Database2

    Partial Friend Class DataAccess16

        ''' <summary>
        ''' Runs the shared bootstrap through Initialize before passing this new instance to
        ''' Register, so the bootstrap has already run by the time Register sees the instance.
        ''' </summary>
        Public Sub New()
            Initialize()
            Register(Me)
        End Sub

        ''' <summary>
        ''' Fills the caller's array with column 0 of every row returned for the date range between
        ''' the two pickers, and returns whether there was at least one row. Both pickers must be
        ''' DateTimePicker controls, or the CType casts throw InvalidCastException. The query text
        ''' is the resource prefix, the formatted start date, a middle segment, the formatted end
        ''' date and a closing segment, joined in that order.
        ''' </summary>
        Public Shared Function ReadStringRows(ByRef values As String(), ByVal fromPicker As Object, ByVal toPicker As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result As Boolean
            Dim index As Long
            Dim sql As String
            Dim parts As String()

            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            parts = New String(4) {}
            parts(0) = CStr(GetResourceString(31506))
            ' Both bounds use the same format pattern from resource 16046, so the start and end
            ' dates are written into the SQL the same way.
            parts(1) = Format(CType(fromPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(2) = CStr(GetResourceString(16446))
            parts(3) = Format(CType(toPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(4) = CStr(GetResourceString(31614))
            sql = String.Concat(parts)
            command = New MySqlCommand(sql, connection)
            ' ExecuteReader is called before the Try, so an error from GetConnection, the casts or
            ' the query goes straight to the caller without reaching the Finally.
            reader = command.ExecuteReader()
            Try
            ' The index starts at -1 so the first row increments it to 0. For example, three rows
            ' resize values to lengths 1, 2 and 3 and fill indexes 0, 1 and 2.
            index = -1
            If reader.HasRows Then
                While reader.Read()
                    index += 1
                    ' ReDim Preserve resizes the caller's array by one slot per row and keeps the
                    ' earlier entries. Because values is ByRef, the caller ends up holding the
                    ' resized array.
                    ReDim Preserve values(CInt(index))
                    ' CStr raises InvalidCastException on a database NULL. That leaves the array
                    ' already grown but with its last slot unset, and the Finally still closes the
                    ' reader.
                    values(CInt(index)) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                result = True
            Else
                ' When there are no rows, values is never touched, so the caller keeps whatever
                ' array it passed in. Only the False result shows that nothing was read.
                reader.Close()
                result = False
            End If
            Finally
                ' The Finally closes the reader again, so it is released even if Read or a
                ' conversion inside the loop throws.
                reader.Close()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Reads column 0 of each returned row into the caller's array in the same way as
        ''' ReadStringRows, growing it one slot per row. The difference is the SQL: the escaped key
        ''' text sits between the resource prefix and segment 31810, and the two picker dates
        ''' follow. The result is True when at least one row came back. The array is left unchanged
        ''' when no rows come back.
        ''' </summary>
        Public Shared Function InsertParameterizedRow(ByVal keyText As Object, ByRef values As String(), ByVal fromPicker As Object, ByVal toPicker As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result As Boolean
            Dim index As Long
            Dim sql As String
            Dim parts As String()

            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            parts = New String(6) {}
            parts(0) = CStr(GetResourceString(31706))
            ' The key text is passed through MySqlHelper.EscapeString before it is joined into the
            ' SQL. This is the only caller input besides the two formatted dates.
            parts(1) = MySqlHelper.EscapeString(CStr(keyText))
            parts(2) = CStr(GetResourceString(31810))
            parts(3) = Format(CType(fromPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(4) = CStr(GetResourceString(16446))
            parts(5) = Format(CType(toPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(6) = CStr(GetResourceString(31614))
            sql = String.Concat(parts)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            Try
            index = -1
            If reader.HasRows Then
                While reader.Read()
                    index += 1
                    ReDim Preserve values(CInt(index))
                    values(CInt(index)) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                result = True
            Else
                reader.Close()
                result = False
            End If
            Finally
                reader.Close()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Builds a date-range query for the two pickers and hands it to FillDataTable. The result
        ''' is whatever table FillDataTable returns, including its empty fallback on error.
        ''' </summary>
        Public Shared Function QueryDataTable(ByVal fromPicker As Object, ByVal toPicker As Object) As DataTable
            Dim connection As MySqlConnection
            Dim table As DataTable
            Dim tableName As String
            Dim sql As String
            Dim parts As String()

            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            parts = New String(4) {}
            parts(0) = CStr(GetResourceString(31856))
            parts(1) = Format(CType(fromPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(2) = CStr(GetResourceString(16446))
            parts(3) = Format(CType(toPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(4) = CStr(GetResourceString(31614))
            sql = String.Concat(parts)
            ' All three QueryDataTable variants use the same table name from resource 14102, so
            ' each returned table has that name whichever query filled it.
            tableName = CStr(GetResourceString(14102))
            table = FillDataTable(sql, tableName, connection)
            Return table
        End Function

        ''' <summary>
        ''' Same as QueryDataTable, but the escaped field text goes between resource 32184 and
        ''' segment 32496, ahead of the date range. The date bounds are formatted with the same
        ''' pattern as in the other queries.
        ''' </summary>
        Public Shared Function QueryDataTableByKey(ByVal fieldText As Object, ByVal fromPicker As Object, ByVal toPicker As Object) As DataTable
            Dim connection As MySqlConnection
            Dim table As DataTable
            Dim tableName As String
            Dim sql As String
            Dim parts As String()

            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            parts = New String(6) {}
            parts(0) = CStr(GetResourceString(32184))
            parts(1) = MySqlHelper.EscapeString(CStr(fieldText))
            parts(2) = CStr(GetResourceString(32496))
            parts(3) = Format(CType(fromPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(4) = CStr(GetResourceString(16446))
            parts(5) = Format(CType(toPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(6) = CStr(GetResourceString(31614))
            sql = String.Concat(parts)
            tableName = CStr(GetResourceString(14102))
            table = FillDataTable(sql, tableName, connection)
            Return table
        End Function

        ''' <summary>
        ''' Uses the same layout as QueryDataTableByKey, with resource 32540 as the prefix and
        ''' segment 31810 after the escaped field text. That middle segment is also the one
        ''' InsertParameterizedRow uses.
        ''' </summary>
        Public Shared Function QueryDataTableFiltered(ByVal fieldText As Object, ByVal fromPicker As Object, ByVal toPicker As Object) As DataTable
            Dim connection As MySqlConnection
            Dim table As DataTable
            Dim tableName As String
            Dim sql As String
            Dim parts As String()

            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            parts = New String(6) {}
            parts(0) = CStr(GetResourceString(32540))
            parts(1) = MySqlHelper.EscapeString(CStr(fieldText))
            parts(2) = CStr(GetResourceString(31810))
            parts(3) = Format(CType(fromPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(4) = CStr(GetResourceString(16446))
            parts(5) = Format(CType(toPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(6) = CStr(GetResourceString(31614))
            sql = String.Concat(parts)
            tableName = CStr(GetResourceString(14102))
            table = FillDataTable(sql, tableName, connection)
            Return table
        End Function

        ''' <summary>
        ''' Runs the SQL through a MySqlDataAdapter into a new DataSet and returns the table stored
        ''' under tableName. All parameters are Object, so sqlText and tableName pass through CStr
        ''' and connection must be a MySqlConnection.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim command As MySqlCommand
            Dim adapter As MySqlDataAdapter
            Dim dataSet As System.Data.DataSet
            Dim table, result As DataTable
            Dim sql As String

            adapter = New MySqlDataAdapter
            dataSet = New System.Data.DataSet
            ' The fresh empty table is the fallback result. If Fill throws, the caller gets this
            ' table with no columns or rows instead of an exception.
            table = New DataTable
            sql = CStr(sqlText)
            command = New MySqlCommand(sql, CType(connection, MySqlConnection))
            Try
                adapter.SelectCommand = command
                ' Fill creates the table inside the DataSet under the given name. The next line
                ' finds it again by that same name.
                adapter.Fill(dataSet, CStr(tableName))
                table = dataSet.Tables(CStr(tableName))
                result = table
            Catch ex As Exception
                ' Any failure is shown to the user as a message box with the full exception text.
                ' The error is then absorbed, so callers cannot tell a failed query from an empty
                ' one.
                MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
                result = table
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Reads two values from the first row of a query filtered by the date range and then the
        ''' escaped key. It returns a ChartDataRecord that holds only default values when no row
        ''' matches or when anything throws.
        ''' </summary>
        Public Shared Function LoadRecord(ByVal keyText As Object, ByVal fromPicker As Object, ByVal toPicker As Object) As z.ChartDataRecord
            ' The reader starts as Nothing so the Catch can refer to it even when the failure
            ' happens before ExecuteReader. In that case Close throws NullReferenceException,
            ' which the inner empty Catch absorbs.
            Dim reader As MySqlDataReader = Nothing
            Dim record As New z.ChartDataRecord
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim sql As String
            Try
                connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
                Dim parts As String() = New String(6) {}
                ' Unlike the other keyed queries, the dates come first here and the escaped key
                ' comes after segment 18108, with segment 33002 closing the text.
                parts(0) = CStr(GetResourceString(32864))
                parts(1) = Format(CType(fromPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
                parts(2) = CStr(GetResourceString(16446))
                parts(3) = Format(CType(toPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
                parts(4) = CStr(GetResourceString(18108))
                parts(5) = MySqlHelper.EscapeString(CStr(keyText))
                parts(6) = CStr(GetResourceString(33002))
                sql = String.Concat(parts)
                command = New MySqlCommand(sql, connection)
                reader = command.ExecuteReader()
                If reader.Read() Then
                    ' Column 0 must already be a 32-bit integer for GetInt32. Column 1 goes
                    ' through CDbl, so any numeric type converts, but a NULL throws and ends in
                    ' the Catch with whatever was assigned so far.
                    record.CurrentValue = reader.GetInt32(0)
                    record.PreviousValue = CDbl(reader.GetValue(1))
                    reader.Close()
                    Return record
                End If
                reader.Close()
                Return record
            Catch ex As Exception
                Try
                    reader.Close()
                Catch closeEx As Exception
                End Try
                Return record
            End Try
        End Function

        ''' <summary>
        ''' Runs a non-query whose text embeds the escaped key and the date range, and binds three
        ''' named parameters. It returns True only when the server reports at least one affected
        ''' row.
        ''' </summary>
        Public Shared Function SaveParameterizedRecord(ByVal keyText As Object, ByVal keyValue As Object, ByVal changedAt As Date, ByVal fromPicker As Object, ByVal toPicker As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim parameters As MySqlParameter()
            Dim sql As String
            Dim parts As String()
            Dim newParameters As MySqlParameter()
            Dim hasParameters As Boolean

            parts = New String(6) {}
            parts(0) = CStr(GetResourceString(33096))
            parts(1) = MySqlHelper.EscapeString(CStr(keyText))
            parts(2) = CStr(GetResourceString(32496))
            parts(3) = Format(CType(fromPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(4) = CStr(GetResourceString(16446))
            parts(5) = Format(CType(toPicker, DateTimePicker).Value, CStr(GetResourceString(16046)))
            parts(6) = CStr(GetResourceString(31614))
            sql = String.Concat(parts)
            newParameters = New MySqlParameter(2) {}
            ' Parameter names come from resources, so the SQL text has to refer to exactly these
            ' names. Resource 19728 also names the Summary parameter in SaveDetailRecord and
            ' UpdateDetailRecord.
            newParameters(0) = New MySqlParameter(CStr(GetResourceString(19728)), MySqlDbType.VarChar)
            newParameters(1) = New MySqlParameter(CStr(GetResourceString(19742)), MySqlDbType.VarChar)
            newParameters(2) = New MySqlParameter(CStr(GetResourceString(19760)), MySqlDbType.DateTime)
            parameters = newParameters
            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            hasParameters = Not (parameters Is Nothing)
            If hasParameters Then
                ' AddRange stores these same parameter objects in the command. That is why setting
                ' Value on the array afterwards still reaches the command before it executes.
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = keyValue
            ' The second parameter always gets the resource string 13134, not anything the caller
            ' passes in.
            parameters(1).Value = GetResourceString(13134)
            ' The timestamp is formatted into a string with the same pattern used for the picker
            ' dates, even though the parameter is declared as DateTime.
            parameters(2).Value = Format(changedAt, CStr(GetResourceString(16046)))
            ' No Try surrounds the execution, so connection or SQL errors go to the caller instead
            ' of producing False.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Returns True when the query for the escaped key returns at least one row. Only the first
        ''' Read is tried, and any later rows are ignored.
        ''' </summary>
        Public Shared Function CheckExists(ByVal key As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result As Boolean
            Dim sql As String

            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            ' The suffix from resource 4328 is shared with LoadDetailRecord and DeleteRecord,
            ' which build their key lookups the same way.
            sql = CStr(GetResourceString(33240)) & MySqlHelper.EscapeString(CStr(key)) & CStr(GetResourceString(4328))
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            If reader.Read() Then
                reader.Close()
                result = True
            Else
                reader.Close()
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Loads one TimestampRecord from the first row matching the escaped key. If there is no
        ''' row, it returns a new record with default field values.
        ''' </summary>
        Public Shared Function LoadDetailRecord(ByVal key As Object) As TimestampRecord
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result, record As TimestampRecord
            Dim sql As String

            ' The record is created before the query runs, so the no-row branch returns it as-is
            ' with every field at its default.
            record = New TimestampRecord
            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            sql = CStr(GetResourceString(33302)) & MySqlHelper.EscapeString(CStr(key)) & CStr(GetResourceString(4328))
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            Try
            ' Columns are read by position, 0 through 17, so the query's column order must match
            ' these assignments exactly. CStr, CDbl, CLng and CDate all throw on a database NULL,
            ' which leaves the Finally to close the reader as the exception propagates.
            If reader.Read() Then
                ' Ticks comes from column 0. SaveDetailRecord and UpdateDetailRecord never send
                ' it, so it is read here but never written back.
                record.Ticks = CLng(reader.GetValue(0))
                record.Label = CStr(reader.GetValue(1))
                record.Weight = CDbl(reader.GetValue(2))
                record.Offset = CDbl(reader.GetValue(3))
                record.Notes = CStr(reader.GetValue(4))
                record.StartedAt = CDate(reader.GetValue(5))
                record.Prefix = CStr(reader.GetValue(6))
                record.Suffix = CStr(reader.GetValue(7))
                record.Scale = CDbl(reader.GetValue(8))
                record.CheckedAt = CDate(reader.GetValue(9))
                record.Title = CStr(reader.GetValue(10))
                record.Summary = CStr(reader.GetValue(11))
                record.CreatedAt = CDate(reader.GetValue(12))
                record.UpdatedAt = CDate(reader.GetValue(13))
                record.LastSeenAt = CDate(reader.GetValue(14))
                record.Owner = CStr(reader.GetValue(15))
                record.Marker = CStr(reader.GetValue(16))
                record.Tag = CStr(reader.GetValue(17))
                reader.Close()
                result = record
            Else
                reader.Close()
                result = record
            End If
            Finally
                ' Closing again here ensures the reader is released when one of the conversions
                ' above throws partway through the row.
                reader.Close()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Runs the stored SQL from resource 33556 with 17 typed parameters taken from a
        ''' TimestampRecord. It returns True when at least one row was affected. The argument must
        ''' be a TimestampRecord or the casts throw.
        ''' </summary>
        Public Shared Function SaveDetailRecord(ByVal record As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim parameters As MySqlParameter()
            Dim sql As String
            Dim newParameters As MySqlParameter()
            Dim hasParameters As Boolean

            sql = CStr(GetResourceString(33556))
            ' The array bound of 16 gives 17 parameters, indexes 0 to 16. Parameter i receives the
            ' field that LoadDetailRecord reads from column i + 1. For example, parameter 0 gets
            ' Label from column 1 and parameter 16 gets Tag from column 17.
            newParameters = New MySqlParameter(16) {}
            newParameters(0) = New MySqlParameter(CStr(GetResourceString(19518)), MySqlDbType.VarChar)
            ' Weight, Offset and Scale are Double fields sent as Decimal parameters, and the five
            ' date fields are sent as DateTime.
            newParameters(1) = New MySqlParameter(CStr(GetResourceString(31284)), MySqlDbType.Decimal)
            newParameters(2) = New MySqlParameter(CStr(GetResourceString(31298)), MySqlDbType.Decimal)
            newParameters(3) = New MySqlParameter(CStr(GetResourceString(31312)), MySqlDbType.VarChar)
            newParameters(4) = New MySqlParameter(CStr(GetResourceString(31326)), MySqlDbType.DateTime)
            newParameters(5) = New MySqlParameter(CStr(GetResourceString(31344)), MySqlDbType.VarChar)
            newParameters(6) = New MySqlParameter(CStr(GetResourceString(31360)), MySqlDbType.VarChar)
            newParameters(7) = New MySqlParameter(CStr(GetResourceString(31378)), MySqlDbType.Decimal)
            newParameters(8) = New MySqlParameter(CStr(GetResourceString(31394)), MySqlDbType.DateTime)
            newParameters(9) = New MySqlParameter(CStr(GetResourceString(31408)), MySqlDbType.VarChar)
            newParameters(10) = New MySqlParameter(CStr(GetResourceString(19728)), MySqlDbType.VarChar)
            newParameters(11) = New MySqlParameter(CStr(GetResourceString(31422)), MySqlDbType.DateTime)
            newParameters(12) = New MySqlParameter(CStr(GetResourceString(31440)), MySqlDbType.DateTime)
            newParameters(13) = New MySqlParameter(CStr(GetResourceString(31458)), MySqlDbType.DateTime)
            newParameters(14) = New MySqlParameter(CStr(GetResourceString(31476)), MySqlDbType.VarChar)
            newParameters(15) = New MySqlParameter(CStr(GetResourceString(31492)), MySqlDbType.VarChar)
            newParameters(16) = New MySqlParameter(CStr(GetResourceString(19690)), MySqlDbType.VarChar)
            parameters = newParameters
            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            hasParameters = Not (parameters Is Nothing)
            If hasParameters Then
                ' The values assigned below reach the command because the collection holds these
                ' same parameter objects.
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = CType(record, TimestampRecord).Label
            parameters(1).Value = CType(record, TimestampRecord).Weight
            parameters(2).Value = CType(record, TimestampRecord).Offset
            parameters(3).Value = CType(record, TimestampRecord).Notes
            parameters(4).Value = CType(record, TimestampRecord).StartedAt
            parameters(5).Value = CType(record, TimestampRecord).Prefix
            parameters(6).Value = CType(record, TimestampRecord).Suffix
            parameters(7).Value = CType(record, TimestampRecord).Scale
            parameters(8).Value = CType(record, TimestampRecord).CheckedAt
            parameters(9).Value = CType(record, TimestampRecord).Title
            parameters(10).Value = CType(record, TimestampRecord).Summary
            parameters(11).Value = CType(record, TimestampRecord).CreatedAt
            parameters(12).Value = CType(record, TimestampRecord).UpdatedAt
            parameters(13).Value = CType(record, TimestampRecord).LastSeenAt
            parameters(14).Value = CType(record, TimestampRecord).Owner
            parameters(15).Value = CType(record, TimestampRecord).Marker
            parameters(16).Value = CType(record, TimestampRecord).Tag
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Binds the same 17 parameters, with the same names, types and field order as
        ''' SaveDetailRecord, but runs the SQL from resource 34026. Any change to the field list
        ''' must be made in both methods and in LoadDetailRecord's column order.
        ''' </summary>
        Public Shared Function UpdateDetailRecord(ByVal record As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim parameters As MySqlParameter()
            Dim sql As String
            Dim newParameters As MySqlParameter()
            Dim hasParameters As Boolean

            sql = CStr(GetResourceString(34026))
            newParameters = New MySqlParameter(16) {}
            newParameters(0) = New MySqlParameter(CStr(GetResourceString(19518)), MySqlDbType.VarChar)
            newParameters(1) = New MySqlParameter(CStr(GetResourceString(31284)), MySqlDbType.Decimal)
            newParameters(2) = New MySqlParameter(CStr(GetResourceString(31298)), MySqlDbType.Decimal)
            newParameters(3) = New MySqlParameter(CStr(GetResourceString(31312)), MySqlDbType.VarChar)
            newParameters(4) = New MySqlParameter(CStr(GetResourceString(31326)), MySqlDbType.DateTime)
            newParameters(5) = New MySqlParameter(CStr(GetResourceString(31344)), MySqlDbType.VarChar)
            newParameters(6) = New MySqlParameter(CStr(GetResourceString(31360)), MySqlDbType.VarChar)
            newParameters(7) = New MySqlParameter(CStr(GetResourceString(31378)), MySqlDbType.Decimal)
            newParameters(8) = New MySqlParameter(CStr(GetResourceString(31394)), MySqlDbType.DateTime)
            newParameters(9) = New MySqlParameter(CStr(GetResourceString(31408)), MySqlDbType.VarChar)
            newParameters(10) = New MySqlParameter(CStr(GetResourceString(19728)), MySqlDbType.VarChar)
            newParameters(11) = New MySqlParameter(CStr(GetResourceString(31422)), MySqlDbType.DateTime)
            newParameters(12) = New MySqlParameter(CStr(GetResourceString(31440)), MySqlDbType.DateTime)
            newParameters(13) = New MySqlParameter(CStr(GetResourceString(31458)), MySqlDbType.DateTime)
            newParameters(14) = New MySqlParameter(CStr(GetResourceString(31476)), MySqlDbType.VarChar)
            newParameters(15) = New MySqlParameter(CStr(GetResourceString(31492)), MySqlDbType.VarChar)
            newParameters(16) = New MySqlParameter(CStr(GetResourceString(19690)), MySqlDbType.VarChar)
            parameters = newParameters
            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            hasParameters = Not (parameters Is Nothing)
            If hasParameters Then
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = CType(record, TimestampRecord).Label
            parameters(1).Value = CType(record, TimestampRecord).Weight
            parameters(2).Value = CType(record, TimestampRecord).Offset
            parameters(3).Value = CType(record, TimestampRecord).Notes
            parameters(4).Value = CType(record, TimestampRecord).StartedAt
            parameters(5).Value = CType(record, TimestampRecord).Prefix
            parameters(6).Value = CType(record, TimestampRecord).Suffix
            parameters(7).Value = CType(record, TimestampRecord).Scale
            parameters(8).Value = CType(record, TimestampRecord).CheckedAt
            parameters(9).Value = CType(record, TimestampRecord).Title
            parameters(10).Value = CType(record, TimestampRecord).Summary
            parameters(11).Value = CType(record, TimestampRecord).CreatedAt
            parameters(12).Value = CType(record, TimestampRecord).UpdatedAt
            parameters(13).Value = CType(record, TimestampRecord).LastSeenAt
            parameters(14).Value = CType(record, TimestampRecord).Owner
            parameters(15).Value = CType(record, TimestampRecord).Marker
            parameters(16).Value = CType(record, TimestampRecord).Tag
            ' It returns False when the statement matched no rows, and an exception escapes to the
            ' caller if execution fails.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Runs a non-query built from the escaped key between resources 34504 and 4328. It returns
        ''' True only when at least one row was affected.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal key As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim sql As String

            sql = CStr(GetResourceString(34504)) & MySqlHelper.EscapeString(CStr(key)) & CStr(GetResourceString(4328))
            connection = CType(GetConnection(Application2.AppState.ddt), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Passes straight through to the application bootstrapper. The constructor calls it before
        ''' Register.
        ''' </summary>
        Friend Shared Sub Initialize()
            Startup2.Bootstrapper.Initialize()
        End Sub

        ''' <summary>
        ''' Casts the given object to a SettingsLoader and returns its first value. Every caller
        ''' casts that value to MySqlConnection, so a value of any other type throws
        ''' InvalidCastException. No method here opens the connection, and ExecuteReader and
        ''' ExecuteNonQuery need it open already.
        ''' </summary>
        Friend Shared Function GetConnection(ByVal source As Object) As Object
            Return CType(source, Global.Configuration.SettingsLoader).GetFirstValue()
        End Function

        ''' <summary>
        ''' Returns the resource lookup result as Object. Callers wrap it in CStr before joining it
        ''' into SQL text, format patterns or parameter names.
        ''' </summary>
        Friend Shared Function GetResourceString(ByVal id As Integer) As Object
            Return Localization3.ResourceLookup.GetString(id)
        End Function

    End Class

End Namespace
