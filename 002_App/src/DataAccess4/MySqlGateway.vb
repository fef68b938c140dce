' Runs SQL against the application's shared MySQL connection and turns the answers into string
' arrays, DataTables, Booleans or a DefaultValues record. Each statement is assembled from text
' returned by Localization3.ResourceLookup.GetString, with caller values spliced between those
' fragments, so the resource table and this class must stay in step. Readers walk a
' MySqlDataReader themselves or hand off to FillDataTable, which SelectTable and
' SelectTableByValue share. Methods that call ExecuteNonQuery report success as a row count above
' zero. Each call builds its own command, so calls share only the connection.
Imports MySql.Data.MySqlClient

Namespace DataAccess4
    ''' <summary>
    ''' Shared gateway whose methods all run on the connection returned by
    ''' AppState.ddt.GetFirstValue(). Only FillDataTable's adapter opens a closed
    ''' connection, so every other method needs that connection already open. No method closes it.
    ''' Values pasted into SQL go through SqlText, and ids go through CStr.
    ''' </summary>
    Friend Class MySqlGateway

        ''' <summary>
        ''' Grows values by one slot per row with ReDim Preserve and stores column 0 of each row as
        ''' a string, so three rows leave indexes 0 to 2. Any old entries past the row count are cut
        ''' off by the last ReDim. An empty result leaves the caller's array untouched and returns
        ''' False. Because values is ByRef, the caller sees the resized array.
        ''' </summary>
        Public Shared Function FillStringColumn(ByRef values As String()) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result As Boolean
            Dim index As Long
            Dim sql As String
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = CStr(Localization3.ResourceLookup.GetString(38934))
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            ' Starting at -1 lets the first increment land on index 0.
            index = -1
            Try
            If reader.HasRows Then
                Do While reader.Read()
                    index += 1
                    ReDim Preserve values(CInt(index))
                    values(CInt(index)) = CStr(reader.GetValue(0))
                Loop
                reader.Close()
                result = True
            Else
                reader.Close()
                result = False
            End If
            Finally
                ' Finally closes the reader even when Read or CStr throws partway through the
                ' rows.
                reader.Close()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Uses the same row-to-array loop as FillStringColumn, so the same ByRef, truncation and
        ''' empty-result rules apply. Only the query differs: the escaped filter sits between two
        ''' resource fragments, and a Nothing filter contributes an empty string.
        ''' </summary>
        Public Shared Function FillFilteredColumn(ByRef values As String(), ByVal filter As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result As Boolean
            Dim index As Long
            Dim sql As String
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            ' Closing fragment 37556 also ends SelectTableByValue's query, so editing that
            ' resource changes both statements.
            sql = CStr(Localization3.ResourceLookup.GetString(39342)) & SqlText(filter) & CStr(Localization3.ResourceLookup.GetString(37556))
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            index = -1
            Try
            If reader.HasRows Then
                Do While reader.Read()
                    index += 1
                    ReDim Preserve values(CInt(index))
                    values(CInt(index)) = CStr(reader.GetValue(0))
                Loop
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
        ''' Builds the query around the escaped name and lets FillDataTable run it under the table
        ''' name from resource 14102. Errors are shown by FillDataTable rather than thrown, so on
        ''' failure the caller gets an empty DataTable, never Nothing.
        ''' </summary>
        Public Shared Function SelectTable(ByVal name As Object) As DataTable
            Dim connection As MySqlConnection
            Dim table As DataTable
            Dim tableName As String
            Dim sql As String
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            ' Fragment 4328 is the shared closing text for this query and for HasRecordByName,
            ' CreateRecord, LoadRecord, AddRecord, HasMatchingRecords, InsertPageEntry and
            ' HasAffectedRows.
            sql = CStr(Localization3.ResourceLookup.GetString(39450)) & SqlText(name) & CStr(Localization3.ResourceLookup.GetString(4328))
            tableName = CStr(Localization3.ResourceLookup.GetString(14102))
            table = FillDataTable(sql, tableName, connection)
            Return table
        End Function

        ''' <summary>
        ''' Differs from SelectTable only in its opening and closing fragments. Both name their
        ''' result table from resource 14102.
        ''' </summary>
        Public Shared Function SelectTableByValue(ByVal value As Object) As DataTable
            Dim connection As MySqlConnection
            Dim table As DataTable
            Dim tableName As String
            Dim sql As String
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = CStr(Localization3.ResourceLookup.GetString(39546)) & SqlText(value) & CStr(Localization3.ResourceLookup.GetString(37556))
            tableName = CStr(Localization3.ResourceLookup.GetString(14102))
            table = FillDataTable(sql, tableName, connection)
            Return table
        End Function

        ''' <summary>
        ''' Wraps the SQL in a MySqlDataAdapter, fills a fresh DataSet under tableName, then reads
        ''' that table back out by the same name. Fill opens a closed connection and closes it again
        ''' afterwards, but leaves an already open one open. Any exception is shown in a blocking
        ''' message box with its full text and is not rethrown. The caller then receives the empty
        ''' DataTable created at the start.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim command As MySqlCommand
            Dim adapter As MySqlDataAdapter
            Dim dataSet As DataSet
            Dim table, result As DataTable
            Dim sql As String
            adapter = New MySqlDataAdapter
            dataSet = New DataSet
            table = New DataTable
            sql = CStr(sqlText)
            command = New MySqlCommand(sql, CType(connection, MySqlConnection))
            Try
                adapter.SelectCommand = command
                adapter.Fill(dataSet, CStr(tableName))
                ' Fill adds the named table even when the query returns no rows, so a successful
                ' empty query yields a table with columns but no rows.
                table = dataSet.Tables(CStr(tableName))
                result = table
            Catch ex As Exception
                MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
                result = table
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Returns True when the query yields at least one row. Only the first Read is made, so
        ''' extra rows are ignored. The id is appended as plain digits: an id of 42 adds the text 42
        ''' after resource 39654.
        ''' </summary>
        Public Shared Function HasRecordWithId(ByVal id As Long) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result As Boolean
            Dim sql As String
            Dim found As Boolean
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = CStr(Localization3.ResourceLookup.GetString(39654)) & CStr(id)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            ' Reading before the branch lets each path close the reader exactly once before
            ' returning.
            found = reader.Read()
            If found Then
                reader.Close()
                result = True
            Else
                reader.Close()
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same single-Read existence test as HasRecordWithId, but keyed by the escaped name
        ''' between fragment 39718 and the shared closing fragment.
        ''' </summary>
        Public Shared Function HasRecordByName(ByVal name As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result As Boolean
            Dim sql As String
            Dim found As Boolean
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = CStr(Localization3.ResourceLookup.GetString(39718)) & SqlText(name) & CStr(Localization3.ResourceLookup.GetString(4328))
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            found = reader.Read()
            If found Then
                reader.Close()
                result = True
            Else
                reader.Close()
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Joins five pieces in order: the opening fragment, escaped firstValue, separator fragment
        ''' 20810, escaped secondValue and closing fragment 4328. Values a and b therefore give
        ''' opening, a, separator, b, closing. Success means the statement returned a row to read,
        ''' not a rows-affected count.
        ''' </summary>
        Public Shared Function CreateRecord(ByVal firstValue As Object, ByVal secondValue As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result As Boolean
            Dim sql As String
            Dim parts() As String
            Dim found As Boolean
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            ' ReDim parts(4) makes five slots, indexes 0 through 4, one per piece passed to
            ' String.Concat.
            ReDim parts(4)
            parts(0) = CStr(Localization3.ResourceLookup.GetString(39790))
            parts(1) = SqlText(firstValue)
            parts(2) = CStr(Localization3.ResourceLookup.GetString(20810))
            parts(3) = SqlText(secondValue)
            parts(4) = CStr(Localization3.ResourceLookup.GetString(4328))
            sql = String.Concat(parts)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            found = reader.Read()
            If found Then
                reader.Close()
                result = True
            Else
                reader.Close()
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Always returns a new DefaultValues. It is filled from the first row only when a row
        ''' exists; otherwise it keeps the values of a freshly constructed object. The return value
        ''' alone does not show whether the name matched.
        ''' </summary>
        Public Shared Function LoadRecord(ByVal name As Object) As App.Defaults.DefaultValues
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result, record As App.Defaults.DefaultValues
            Dim sql As String
            Dim found As Boolean
            record = New App.Defaults.DefaultValues
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = CStr(Localization3.ResourceLookup.GetString(39868)) & SqlText(name) & CStr(Localization3.ResourceLookup.GetString(4328))
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            found = reader.Read()
            Try
            If found Then
                ' Column order is fixed: 0 is Offset via CLng, 1 is Caption, 2 is Description and
                ' 3 is Scale via CDbl. A DBNull in any of them makes its conversion throw, and
                ' Finally still closes the reader.
                record.Offset = CLng(reader.GetValue(0))
                record.Caption = CStr(reader.GetValue(1))
                record.Description = CStr(reader.GetValue(2))
                record.Scale = CDbl(reader.GetValue(3))
                reader.Close()
                result = record
            Else
                reader.Close()
                result = record
            End If
            Finally
                reader.Close()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Binds three typed parameters, two VarChar and one Decimal. Their names come from
        ''' resources and must match the placeholders in the SQL from resource 39958. Values come
        ''' from the Caption, Description and Scale of item, so an item that is not a DefaultValues
        ''' makes CType throw. Returns True when at least one row was changed.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal item As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim parameters() As MySqlParameter
            Dim sql As String
            Dim newParameters() As MySqlParameter
            Dim hasParameters As Boolean
            sql = CStr(Localization3.ResourceLookup.GetString(39958))
            newParameters = New MySqlParameter(2) {}
            newParameters(0) = New MySqlParameter(CStr(Localization3.ResourceLookup.GetString(40068)), MySqlDbType.VarChar)
            newParameters(1) = New MySqlParameter(CStr(Localization3.ResourceLookup.GetString(38288)), MySqlDbType.VarChar)
            newParameters(2) = New MySqlParameter(CStr(Localization3.ResourceLookup.GetString(19490)), MySqlDbType.Decimal)
            parameters = newParameters
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            hasParameters = Not (parameters Is Nothing)
            If hasParameters Then
                command.Parameters.AddRange(parameters)
            End If
            ' The command holds these same parameter objects after AddRange, so values set here
            ' still reach the statement before ExecuteNonQuery runs.
            parameters(0).Value = CType(item, App.Defaults.DefaultValues).Caption
            parameters(1).Value = CType(item, App.Defaults.DefaultValues).Description
            parameters(2).Value = CType(item, App.Defaults.DefaultValues).Scale
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Puts Caption and Description into the SQL text through the same five-part Concat shape
        ''' as CreateRecord. It also binds Caption, Description and Scale as parameters under the
        ''' same resource names UpdateRecord uses. Success is a rows-affected count above zero.
        ''' </summary>
        Public Shared Function AddRecord(ByVal item As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim parameters() As MySqlParameter
            Dim sql As String
            Dim parts() As String
            Dim newParameters() As MySqlParameter
            Dim hasParameters As Boolean
            parts = New String(4) {}
            parts(0) = CStr(Localization3.ResourceLookup.GetString(40084))
            parts(1) = SqlText(CType(item, App.Defaults.DefaultValues).Caption)
            parts(2) = CStr(Localization3.ResourceLookup.GetString(20810))
            parts(3) = SqlText(CType(item, App.Defaults.DefaultValues).Description)
            parts(4) = CStr(Localization3.ResourceLookup.GetString(4328))
            sql = String.Concat(parts)
            newParameters = New MySqlParameter(2) {}
            newParameters(0) = New MySqlParameter(CStr(Localization3.ResourceLookup.GetString(40068)), MySqlDbType.VarChar)
            newParameters(1) = New MySqlParameter(CStr(Localization3.ResourceLookup.GetString(38288)), MySqlDbType.VarChar)
            newParameters(2) = New MySqlParameter(CStr(Localization3.ResourceLookup.GetString(19490)), MySqlDbType.Decimal)
            parameters = newParameters
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            hasParameters = Not (parameters Is Nothing)
            If hasParameters Then
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = CType(item, App.Defaults.DefaultValues).Caption
            parameters(1).Value = CType(item, App.Defaults.DefaultValues).Description
            parameters(2).Value = CType(item, App.Defaults.DefaultValues).Scale
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Picks the row by Offset, converted with CStr and appended to resource 40208, so Offset 7
        ''' appends the text 7. It builds and fills the same three parameters as UpdateRecord, and
        ''' returns True when at least one row was affected.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal item As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim parameters() As MySqlParameter
            Dim sql As String
            Dim newParameters() As MySqlParameter
            Dim hasParameters As Boolean
            sql = CStr(Localization3.ResourceLookup.GetString(40208)) & CStr(CType(item, App.Defaults.DefaultValues).Offset)
            newParameters = New MySqlParameter(2) {}
            newParameters(0) = New MySqlParameter(CStr(Localization3.ResourceLookup.GetString(40068)), MySqlDbType.VarChar)
            newParameters(1) = New MySqlParameter(CStr(Localization3.ResourceLookup.GetString(38288)), MySqlDbType.VarChar)
            newParameters(2) = New MySqlParameter(CStr(Localization3.ResourceLookup.GetString(19490)), MySqlDbType.Decimal)
            parameters = newParameters
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            hasParameters = Not (parameters Is Nothing)
            If hasParameters Then
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = CType(item, App.Defaults.DefaultValues).Caption
            parameters(1).Value = CType(item, App.Defaults.DefaultValues).Description
            parameters(2).Value = CType(item, App.Defaults.DefaultValues).Scale
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Runs the statement through ExecuteNonQuery and returns True only when the reported row
        ''' count is above zero. No reader is opened.
        ''' </summary>
        Public Shared Function HasMatchingRecords(ByVal name As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim sql As String
            sql = CStr(Localization3.ResourceLookup.GetString(40324)) & SqlText(name) & CStr(Localization3.ResourceLookup.GetString(4328))
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Same five-part shape as CreateRecord, with opening fragment 40384. It judges success by
        ''' ExecuteNonQuery's count instead of by reading a row.
        ''' </summary>
        Public Shared Function InsertPageEntry(ByVal firstValue As Object, ByVal secondValue As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim sql As String
            Dim parts() As String
            parts = New String(4) {}
            parts(0) = CStr(Localization3.ResourceLookup.GetString(40384))
            parts(1) = SqlText(firstValue)
            parts(2) = CStr(Localization3.ResourceLookup.GetString(20810))
            parts(3) = SqlText(secondValue)
            parts(4) = CStr(Localization3.ResourceLookup.GetString(4328))
            sql = String.Concat(parts)
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Shares opening fragment 40384 with InsertPageEntry but splices in a single escaped
        ''' value, so any change to that resource affects both methods.
        ''' </summary>
        Public Shared Function HasAffectedRows(ByVal name As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim sql As String
            sql = CStr(Localization3.ResourceLookup.GetString(40384)) & SqlText(name) & CStr(Localization3.ResourceLookup.GetString(4328))
            connection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            command = New MySqlCommand(sql, connection)
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Maps Nothing to an empty string. Any other value goes through CStr and then
        ''' MySqlHelper.EscapeString, which backslash-escapes quotes and similar characters, so it's
        ''' becomes it\'s. No surrounding quotes are added, so any quoting comes from the
        ''' neighbouring resource fragments.
        ''' </summary>
        Private Shared Function SqlText(ByVal value As Object) As String
            If value Is Nothing Then
                Return ""
            End If
            Return MySqlHelper.EscapeString(CStr(value))
        End Function
    End Class
End Namespace
