' Builds SQL text by joining fragments from Localization3.ResourceLookup with date-picker values
' and filter values, then runs it on the MySqlConnection returned by the settings loader held in
' Application2.AppState.ddt. Every date is formatted with the same format key, 16046, and every
' filter value goes through EscapeValue before it is joined in. Results come back in three shapes:
' a ByRef string array built from column 0 with a success flag, a DataTable filled by
' FillDataTableFromAdapter, or a single record or value read from the first row. ReadProfileRecord
' calls ReadLatestDate before running its own query, and ExecuteParameterizedUpdate is the only
' method that binds command parameters.
Namespace DataAccess12
Friend Class MySqlDataHelper
    ''' <summary>
    ''' Collects column 0 of every row for the picker date range. The parts go in this order: prefix
    ''' fragment, start date, middle fragment 16446, end date, suffix 63586. Returns True only when
    ''' at least one row came back. With no rows, rows is left exactly as the caller passed it, so
    ''' callers should check the flag before trusting the array.
    ''' </summary>
    Public Shared Function ReadStringRows(ByRef rows As String(), startPicker As Object, endPicker As Object) As Boolean
        Dim rowIndex As Long
        Dim result As Boolean
        Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        Dim sql As String
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim parts As String()
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim hasRow As Boolean
        parts = New String(4) {}
        parts(0) = Localization3.ResourceLookup.GetString(63474)
        parts(1) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(2) = Localization3.ResourceLookup.GetString(16446)
        parts(3) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(4) = Localization3.ResourceLookup.GetString(63586)
        sql = String.Concat(parts)
        command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
        reader = command.ExecuteReader
        ' Starting at -1 makes the first increment land on index 0.
        rowIndex = -1
        ' HasRows is checked before Read, so an empty result skips both the loop and the array
        ' resizing.
        hasRow = reader.HasRows
        If hasRow Then
            Try
                hasRow = reader.Read
                Do While hasRow
                    rowIndex += 1
                    ' The array grows by one element per row. A caller array of length 10 with 3
                    ' rows is first cut to length 1 and ends at length 3, so the final length
                    ' always equals the row count.
                    ReDim Preserve rows(CInt(rowIndex))
                    ' CStr fails on a DBNull in column 0. The Finally still closes the reader, and
                    ' the exception then reaches the caller with rows partly filled.
                    rows(CInt(rowIndex)) = CStr(reader.GetValue(0))
                    hasRow = reader.Read
                Loop
            Finally
                reader.Close()
            End Try
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Uses the same read loop and return rules as ReadStringRows. The escaped filter value sits
    ''' between fragments 31706 and 63648, ahead of the date range. filterValue must be a String or
    ''' Nothing, because EscapeValue casts it with DirectCast.
    ''' </summary>
    Public Shared Function ReadStringRowsWithAlias(filterValue As Object, ByRef rows As String(), startPicker As Object, endPicker As Object) As Boolean
        Dim rowIndex As Long
        Dim result As Boolean
        Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        Dim sql As String
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim parts As String()
        Dim hasRow As Boolean
        parts = New String(6) {}
        parts(0) = Localization3.ResourceLookup.GetString(31706)
        ' A Nothing filter becomes Nothing here, and String.Concat joins it as empty text.
        parts(1) = EscapeValue(filterValue)
        parts(2) = Localization3.ResourceLookup.GetString(63648)
        parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(4) = Localization3.ResourceLookup.GetString(16446)
        parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(6) = Localization3.ResourceLookup.GetString(63586)
        sql = String.Concat(parts)
        command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
        reader = command.ExecuteReader
        rowIndex = -1
        hasRow = reader.HasRows
        If hasRow Then
            Try
                hasRow = reader.Read
                Do While hasRow
                    rowIndex += 1
                    ReDim Preserve rows(CInt(rowIndex))
                    rows(CInt(rowIndex)) = CStr(reader.GetValue(0))
                    hasRow = reader.Read
                Loop
            Finally
                reader.Close()
            End Try
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Has the same shape as ReadStringRows with no filter value. Only the prefix fragment 63698
    ''' differs, so the two methods change together if the date layout changes.
    ''' </summary>
    Public Shared Function ReadStringRowsSimple(ByRef rows As String(), startPicker As Object, endPicker As Object) As Boolean
        Dim rowIndex As Long
        Dim result As Boolean
        Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        Dim sql As String
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim parts As String()
        Dim hasRow As Boolean
        parts = New String(4) {}
        parts(0) = Localization3.ResourceLookup.GetString(63698)
        parts(1) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(2) = Localization3.ResourceLookup.GetString(16446)
        parts(3) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(4) = Localization3.ResourceLookup.GetString(63586)
        sql = String.Concat(parts)
        command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
        reader = command.ExecuteReader
        rowIndex = -1
        hasRow = reader.HasRows
        If hasRow Then
            Try
                hasRow = reader.Read
                Do While hasRow
                    rowIndex += 1
                    ReDim Preserve rows(CInt(rowIndex))
                    rows(CInt(rowIndex)) = CStr(reader.GetValue(0))
                    hasRow = reader.Read
                Loop
            Finally
                reader.Close()
            End Try
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Here rows comes before filterValue, unlike ReadStringRowsWithAlias, so callers must keep
    ''' this argument order. The query pairs prefix 62270 with middle fragment 63810. The loop and
    ''' the True/False rules match ReadStringRows.
    ''' </summary>
    Public Shared Function ReadStringRowsCommandText(ByRef rows As String(), filterValue As Object, startPicker As Object, endPicker As Object) As Boolean
        Dim rowIndex As Long
        Dim result As Boolean
        Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        Dim sql As String
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim parts As String()
        Dim hasRow As Boolean
        parts = New String(6) {}
        parts(0) = Localization3.ResourceLookup.GetString(62270)
        parts(1) = EscapeValue(filterValue)
        parts(2) = Localization3.ResourceLookup.GetString(63810)
        parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(4) = Localization3.ResourceLookup.GetString(16446)
        parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(6) = Localization3.ResourceLookup.GetString(63586)
        sql = String.Concat(parts)
        command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
        reader = command.ExecuteReader
        rowIndex = -1
        hasRow = reader.HasRows
        If hasRow Then
            Try
                hasRow = reader.Read
                Do While hasRow
                    rowIndex += 1
                    ReDim Preserve rows(CInt(rowIndex))
                    rows(CInt(rowIndex)) = CStr(reader.GetValue(0))
                    hasRow = reader.Read
                Loop
            Finally
                reader.Close()
            End Try
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Uses the same middle fragment 63648 as ReadStringRowsWithAlias but prefix 62362, with rows
    ''' passed first as in ReadStringRowsCommandText. No paging is done in this code: every row is
    ''' read into the array.
    ''' </summary>
    Public Shared Function ReadStringRowsPaged(ByRef rows As String(), filterValue As Object, startPicker As Object, endPicker As Object) As Boolean
        Dim rowIndex As Long
        Dim result As Boolean
        Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        Dim sql As String
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim parts As String()
        Dim hasRow As Boolean
        parts = New String(6) {}
        parts(0) = Localization3.ResourceLookup.GetString(62362)
        parts(1) = EscapeValue(filterValue)
        parts(2) = Localization3.ResourceLookup.GetString(63648)
        parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(4) = Localization3.ResourceLookup.GetString(16446)
        parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(6) = Localization3.ResourceLookup.GetString(63586)
        sql = String.Concat(parts)
        command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
        reader = command.ExecuteReader
        rowIndex = -1
        hasRow = reader.HasRows
        If hasRow Then
            Try
                hasRow = reader.Read
                Do While hasRow
                    rowIndex += 1
                    ReDim Preserve rows(CInt(rowIndex))
                    rows(CInt(rowIndex)) = CStr(reader.GetValue(0))
                    hasRow = reader.Read
                Loop
            Finally
                reader.Close()
            End Try
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Builds the date-range query and hands it to FillDataTableFromAdapter under table name 14102.
    ''' If the fill fails, the caller gets an empty DataTable after a message box has been shown.
    ''' </summary>
    Public Shared Function LoadSettingsDataTable(startPicker As Object, endPicker As Object) As System.Data.DataTable
        Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        Dim sql, tableName As String
        Dim parts As String()
        Dim table As System.Data.DataTable
        parts = New String(4) {}
        parts(0) = Localization3.ResourceLookup.GetString(63858)
        parts(1) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(2) = Localization3.ResourceLookup.GetString(16446)
        parts(3) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(4) = Localization3.ResourceLookup.GetString(63586)
        sql = String.Concat(parts)
        tableName = Localization3.ResourceLookup.GetString(14102)
        table = FillDataTableFromAdapter(sql, tableName, connection)
        Return table
    End Function

    ''' <summary>
    ''' Query order is prefix 32184, escaped filter, fragment 64190, then the date range. Filling
    ''' and error handling are left to FillDataTableFromAdapter.
    ''' </summary>
    Public Shared Function GetDataTableForRecord(filterValue As Object, startPicker As Object, endPicker As Object) As System.Data.DataTable
        Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        Dim sql, tableName As String
        Dim parts As String()
        Dim table As System.Data.DataTable
        parts = New String(6) {}
        parts(0) = Localization3.ResourceLookup.GetString(32184)
        parts(1) = EscapeValue(filterValue)
        parts(2) = Localization3.ResourceLookup.GetString(64190)
        parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(4) = Localization3.ResourceLookup.GetString(16446)
        parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(6) = Localization3.ResourceLookup.GetString(63586)
        sql = String.Concat(parts)
        tableName = Localization3.ResourceLookup.GetString(14102)
        table = FillDataTableFromAdapter(sql, tableName, connection)
        Return table
    End Function

    ''' <summary>
    ''' Has the same layout as GetDataTableForRecord but with fragments 32540 and 64240. The two are
    ''' kept separate only by their fragment keys.
    ''' </summary>
    Public Shared Function GetDataTableForSummary(filterValue As Object, startPicker As Object, endPicker As Object) As System.Data.DataTable
        Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        Dim sql, tableName As String
        Dim parts As String()
        Dim table As System.Data.DataTable
        parts = New String(6) {}
        parts(0) = Localization3.ResourceLookup.GetString(32540)
        parts(1) = EscapeValue(filterValue)
        parts(2) = Localization3.ResourceLookup.GetString(64240)
        parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(4) = Localization3.ResourceLookup.GetString(16446)
        parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(6) = Localization3.ResourceLookup.GetString(63586)
        sql = String.Concat(parts)
        tableName = Localization3.ResourceLookup.GetString(14102)
        table = FillDataTableFromAdapter(sql, tableName, connection)
        Return table
    End Function

    ''' <summary>
    ''' Filter-only query with no date range: prefix 62560, escaped filter, suffix 63586, filled
    ''' under table name 14102.
    ''' </summary>
    Public Shared Function GetDataTableForLookup(filterValue As Object) As System.Data.DataTable
        Dim connection As MySql.Data.MySqlClient.MySqlConnection
        Dim sql, tableName As String
        Dim table As System.Data.DataTable
        connection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        sql = String.Concat(Localization3.ResourceLookup.GetString(62560), EscapeValue(filterValue), Localization3.ResourceLookup.GetString(63586))
        tableName = Localization3.ResourceLookup.GetString(14102)
        table = FillDataTableFromAdapter(sql, tableName, connection)
        Return table
    End Function

    ''' <summary>
    ''' Has the same shape as GetDataTableForLookup, differing only in the prefix fragment 62872.
    ''' </summary>
    Public Shared Function GetDataTableForDetail(filterValue As Object) As System.Data.DataTable
        Dim connection As MySql.Data.MySqlClient.MySqlConnection
        Dim sql, tableName As String
        Dim table As System.Data.DataTable
        connection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        sql = String.Concat(Localization3.ResourceLookup.GetString(62872), EscapeValue(filterValue), Localization3.ResourceLookup.GetString(63586))
        tableName = Localization3.ResourceLookup.GetString(14102)
        table = FillDataTableFromAdapter(sql, tableName, connection)
        Return table
    End Function

    ''' <summary>
    ''' Shared fill routine for every DataTable-returning method. It runs commandText on connection
    ''' and returns the table the adapter stores under tableName in a fresh DataSet.
    ''' </summary>
    Public Shared Function FillDataTableFromAdapter(commandText As Object, tableName As Object, connection As Object) As System.Data.DataTable
        Dim adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim dataSet As New System.Data.DataSet
        Dim table As New System.Data.DataTable
        Dim result As System.Data.DataTable
        Dim sql As String
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        ' These casts and the command construction sit outside the Try, so a non-String
        ' commandText or a non-MySqlConnection connection throws to the caller instead of reaching
        ' the message box.
        sql = DirectCast(commandText, String)
        command = New MySql.Data.MySqlClient.MySqlCommand(sql, CType(connection, MySql.Data.MySqlClient.MySqlConnection))
        Try
            adapter.SelectCommand = command
            ' DbDataAdapter.Fill opens the connection itself when it is closed and restores that
            ' state afterwards. An open connection is used as it is.
            adapter.Fill(dataSet, DirectCast(tableName, String))
            ' The table is looked up under the same name passed to Fill, so the two uses of
            ' tableName must stay identical.
            table = dataSet.Tables(DirectCast(tableName, String))
            result = table

        Catch ex As Exception
            ' Any failure is shown to the user as the full exception text and then swallowed. The
            ' catch returns the empty DataTable created at the start, so this path never returns
            ' Nothing.
            MsgBox(ex.ToString)
            result = table
        End Try
        Return result
    End Function


    ''' <summary>
    ''' Reports whether the query returns at least one row; only the first Read is used. It ends
    ''' with suffix 4328, which ReadLatestDate also uses, instead of 63586. There is no Try, so
    ''' connection or query errors reach the caller.
    ''' </summary>
    Public Shared Function HasRecordMatch(filterValue As Object) As Boolean
        Dim sql As String
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim found As Boolean
        Dim hasRow As Boolean
        sql = String.Concat(Localization3.ResourceLookup.GetString(64292), EscapeValue(filterValue), Localization3.ResourceLookup.GetString(4328))
        command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
        reader = command.ExecuteReader
        hasRow = reader.Read
        If hasRow Then
            reader.Close()
            found = True
        Else
            reader.Close()
            found = False
        End If
        Return found
    End Function



    ''' <summary>
    ''' Always returns a ChartDataRecord. When no row comes back, or any step throws, the caller
    ''' gets the record in whatever state it reached. Query order is prefix 64412, date range,
    ''' fragment 18108, escaped filter, suffix 64554.
    ''' </summary>
    Public Shared Function ReadRecordInfo(filterValue As Object, startPicker As Object, endPicker As Object) As z.ChartDataRecord
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim sql As String
        Dim parts(6) As String
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim record As New z.ChartDataRecord
        Try
            ' Getting the connection inside the Try means a failure here also ends in the default
            ' record rather than an exception.
            Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
            parts(0) = Localization3.ResourceLookup.GetString(64412)
            parts(1) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(2) = Localization3.ResourceLookup.GetString(16446)
            parts(3) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(18108)
            parts(5) = EscapeValue(filterValue)
            parts(6) = Localization3.ResourceLookup.GetString(64554)
            sql = String.Concat(parts)
            command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
            reader = command.ExecuteReader
            If reader.Read Then
                ' Column 0 must be an integer and column 1 a value CDbl accepts. If column 1 fails
                ' to convert, the catch returns a record with CurrentValue already set and PreviousValue still at its
                ' default.
                record.CurrentValue = reader.GetInt32(0)
                record.PreviousValue = CDbl(reader.GetValue(1))
                reader.Close()
                Return record
            Else
                reader.Close()
                Return record
            End If
        Catch ex As Exception
            Try
                ' If ExecuteReader threw, reader is still Nothing and Close raises again. The
                ' empty inner Catch absorbs that, so the outer path still returns the record.
                reader.Close()
            Catch ex1 As Exception

            End Try
            Return record
        End Try
    End Function

    ''' <summary>
    ''' Label and CreatedAt are set before the query runs, so they are present even when the query
    ''' finds nothing or fails. CreatedAt comes from ReadLatestDate, a separate query that runs
    ''' first on the same connection source.
    ''' </summary>
    Public Shared Function ReadProfileRecord(profileName As Object) As Timestamps.TimestampRecord
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim sql As String
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim record As New Timestamps.TimestampRecord
        record.Label = profileName
        ' Uses ReadLatestDate's fallback rules, so CreatedAt holds the current time in format
        ' 16046 when no date row exists.
        record.CreatedAt = ReadLatestDate(profileName)
        Try
            Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
            sql = String.Concat(Localization3.ResourceLookup.GetString(63244), EscapeValue(profileName), Localization3.ResourceLookup.GetString(63586))
            command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
            reader = command.ExecuteReader
            If reader.Read Then
                ' Column 0 is read as an integer and stored as text; columns 1 and 2 go through
                ' CStr. A DBNull in any of them throws, and the catch returns the record with the
                ' fields assigned up to that point.
                record.Tag = CStr(reader.GetInt32(0))
                record.Note = CStr(reader.GetValue(1))
                record.Extra = CStr(reader.GetValue(2))
                reader.Close()
                Return record
            Else
                reader.Close()
                Return record
            End If
        Catch ex As Exception
            Try
                ' reader is Nothing if ExecuteReader threw; the resulting error on Close is
                ' swallowed by the inner Catch.
                reader.Close()
            Catch ex1 As Exception

            End Try
            Return record
        End Try
    End Function

    ''' <summary>
    ''' Returns the date in column 0 of the first row, or a fallback based on the current time. It
    ''' never throws to the caller, because every failure also ends in that fallback.
    ''' </summary>
    Public Shared Function ReadLatestDate(profileName As Object) As Date
        Dim result As Date
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim sql As String
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Dim hasRow As Boolean
        Try
            Dim connection As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
            sql = String.Concat(Localization3.ResourceLookup.GetString(64618), EscapeValue(profileName), Localization3.ResourceLookup.GetString(4328))
            command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
            reader = command.ExecuteReader
            hasRow = reader.Read
            If hasRow Then
                ' GetDateTime requires a date-typed, non-null column 0. Otherwise the catch
                ' switches the result to the fallback.
                result = reader.GetDateTime(0)
                reader.Close()
            Else
                reader.Close()
                ' Now is formatted with the same key used for picker values and then parsed back
                ' by CDate. The fallback therefore keeps only the parts of the time that format
                ' keeps, and parsing follows the current culture.
                result = CDate(Format(Now, Localization3.ResourceLookup.GetString(16046)))
            End If
        Catch ex As Exception
            Try
                ' This method checks for Nothing before closing, unlike ReadRecordInfo and
                ' ReadProfileRecord, so the inner Catch only handles errors from Close itself.
                If reader IsNot Nothing Then reader.Close()
            Catch ex1 As Exception

            End Try
            result = CDate(Format(Now, Localization3.ResourceLookup.GetString(16046)))
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Runs a non-query whose text holds the date range, fragment 18108 and the escaped filter, and
    ''' also binds two named parameters. Returns True when at least one row is affected and False
    ''' when none are. There is no Try, so database errors reach the caller.
    ''' </summary>
    Public Shared Function ExecuteParameterizedUpdate(filterValue As Object, editTime As Date, startPicker As Object, endPicker As Object) As Boolean
        Dim result As Boolean
        Dim connection As MySql.Data.MySqlClient.MySqlConnection
        Dim sql As String
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim parts As String()
        Dim parameters As MySql.Data.MySqlClient.MySqlParameter()
        parts = New String(6) {}
        parts(0) = Localization3.ResourceLookup.GetString(65048)
        parts(1) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(2) = Localization3.ResourceLookup.GetString(16446)
        parts(3) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
        parts(4) = Localization3.ResourceLookup.GetString(18108)
        parts(5) = EscapeValue(filterValue)
        parts(6) = Localization3.ResourceLookup.GetString(63586)
        sql = String.Concat(parts)
        ' Parameter names come from keys 19700 and 19714, so the SQL fragments must use those same
        ' names for the values to bind.
        parameters = New MySql.Data.MySqlClient.MySqlParameter() {
            New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19700), MySql.Data.MySqlClient.MySqlDbType.VarString),
            New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19714), MySql.Data.MySqlClient.MySqlDbType.DateTime)
        }
        connection = CType(Application2.AppState.ddt, Configuration.SettingsLoader).GetFirstValue()
        command = New MySql.Data.MySqlClient.MySqlCommand(sql, connection)
        If parameters IsNot Nothing Then
            ' Values are assigned after AddRange. This works because the command holds these same
            ' parameter objects, so the later assignments apply when the command executes.
            command.Parameters.AddRange(parameters)
        End If
        ' The first parameter always gets the text stored under key 13134, whatever filterValue or
        ' editTime are.
        parameters(0).Value = Localization3.ResourceLookup.GetString(13134)
        ' The DateTime parameter receives editTime as text in the picker format, not as a Date
        ' value.
        parameters(1).Value = Format(editTime, Localization3.ResourceLookup.GetString(16046))
        If command.ExecuteNonQuery > 0 Then
            result = True
        Else
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Casts with DirectCast, so value must be a String or Nothing; any other type throws
    ''' InvalidCastException to the calling query method. Nothing is returned unchanged. Any other
    ''' text passes through MySqlHelper.EscapeString, which escapes the characters that would end or
    ''' change a quoted SQL literal.
    ''' </summary>
    Private Shared Function EscapeValue(value As Object) As String
        Dim text As String = DirectCast(value, String)
        If text Is Nothing Then
            Return Nothing
        End If
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(text)
    End Function

End Class
End Namespace
