Imports MySql.Data.MySqlClient
Imports Application2
Imports Localization3

Namespace DataAccess7
    ''' <summary>
    ''' Static helpers that run MySQL statements on the connection held in AppState.ddt. They return
    ''' arrays, DataTables, DetailInfo records or success flags. Every statement's text comes from
    ''' ResourceLookup.GetString. Caller values are either escaped and spliced between resource
    ''' fragments or bound as parameters.
    ''' </summary>
    Friend Class DatabaseHelper

        Public Shared Function ReadStringColumn(ByRef values As String()) As Boolean
            ' The connection comes from AppState.ddt cast to SettingsLoader, then GetFirstValue
            ' cast to MySqlConnection. It is used as-is with no Open call, so it must already be
            ' open before ExecuteReader runs.
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim sql As String = CStr(ResourceLookup.GetString(39138))
            Dim command As New MySqlCommand(sql, connection)
            ' A MySqlConnection allows one open reader at a time, so this reader has to be closed
            ' before the next command runs on the shared connection.
            Dim reader As MySqlDataReader = command.ExecuteReader()
            ' Starts at -1 so that the first row's increment lands it on slot 0.
            Dim index As Long = -1

            Try
            If reader.HasRows Then
                ' The array grows by one slot per row, keeping earlier values. For example, three
                ' rows fill slots 0, 1 and 2, leaving a three-element array. The first ReDim
                ' shrinks or replaces whatever the caller passed in, so nothing from an older
                ' array survives past slot 0.
                While reader.Read()
                    index += 1
                    ReDim Preserve values(CInt(index))
                    ' Only the first column is read. CStr throws InvalidCastException if that
                    ' column is NULL.
                    values(CInt(index)) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            Finally
                ' Closes the reader on every path, including when Read or the CStr conversion
                ' throws partway through the loop.
                reader.Close()
            End Try
        End Function

        Public Shared Function ReadStringColumnWithArg(ByRef values As String(), filter As Object) As Boolean
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            ' The filter goes through CStr and MySqlHelper.EscapeString, which escapes quote and
            ' backslash characters, before being placed between two resource fragments. Otherwise
            ' this behaves like ReadStringColumn: one string per row from column 0, and False
            ' leaves the array untouched.
            Dim sql As String = CStr(ResourceLookup.GetString(46038)) & MySqlHelper.EscapeString(CStr(filter)) & CStr(ResourceLookup.GetString(37556))
            Dim command As New MySqlCommand(sql, connection)
            Dim reader As MySqlDataReader = command.ExecuteReader()
            Dim index As Long = -1

            Try
            If reader.HasRows Then
                While reader.Read()
                    index += 1
                    ReDim Preserve values(CInt(index))
                    values(CInt(index)) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            Finally
                reader.Close()
            End Try
        End Function

        Public Shared Function GetDataTable(keyValue As Object) As DataTable
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            ' The key is escaped and wrapped the same way as in CheckRecordExists and ReadRecord
            ' (suffix 4328). The result table name comes from resource 14102, which
            ' GetDataTableByFilter shares.
            Dim sql As String = CStr(ResourceLookup.GetString(46148)) & MySqlHelper.EscapeString(CStr(keyValue)) & CStr(ResourceLookup.GetString(4328))
            Dim tableName As String = CStr(ResourceLookup.GetString(14102))
            Return FillDataTableWithCommand(sql, tableName, connection)
        End Function

        Public Shared Function GetDataTableByFilter(filter As Object) As DataTable
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            ' This shares the closing fragment 37556 with ReadStringColumnWithArg but uses its own
            ' leading fragment. The fill and the error handling are left to
            ' FillDataTableWithCommand.
            Dim sql As String = CStr(ResourceLookup.GetString(46304)) & MySqlHelper.EscapeString(CStr(filter)) & CStr(ResourceLookup.GetString(37556))
            Dim tableName As String = CStr(ResourceLookup.GetString(14102))
            Return FillDataTableWithCommand(sql, tableName, connection)
        End Function

        ''' <summary>
        ''' Runs a SELECT through a MySqlDataAdapter and returns the named table from the filled
        ''' DataSet. The parameters are typed Object and converted with CStr and CType, so a
        ''' non-MySqlConnection connection fails at the cast before the Try.
        ''' </summary>
        Public Shared Function FillDataTableWithCommand(sqlText As Object, tableName As Object, connection As Object) As DataTable
            Dim adapter As New MySqlDataAdapter()
            Dim dataSet As New DataSet()
            Dim table As New DataTable()
            Dim result As DataTable = Nothing
            Dim sql As String = CStr(sqlText)
            Dim command As New MySqlCommand(sql, CType(connection, MySqlConnection))

            Try
                adapter.SelectCommand = command
                ' DbDataAdapter.Fill opens a closed connection itself and closes it again
                ' afterwards. An already open connection is left open.
                adapter.Fill(dataSet, CStr(tableName))
                table = dataSet.Tables(CStr(tableName))
                result = table
            Catch ex As Exception
                MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
                result = table
            End Try

            Return result
        End Function

        Public Shared Function HasRecordForId(id As Long) As Boolean
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            ' The Long id is appended with CStr, which gives plain digits with no separators, so
            ' no escaping is applied. The result is True when at least one row comes back.
            Dim sql As String = CStr(ResourceLookup.GetString(46472)) & CStr(id)
            Dim command As New MySqlCommand(sql, connection)
            Dim reader As MySqlDataReader = command.ExecuteReader()

            ' Only the existence of a first row matters; its values are never read.
            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        Public Shared Function CheckRecordExists(keyValue As Object) As Boolean
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            ' This is the string-key counterpart of HasRecordForId. The escaped key sits between
            ' fragment 46538 and suffix 4328.
            Dim sql As String = CStr(ResourceLookup.GetString(46538)) & MySqlHelper.EscapeString(CStr(keyValue)) & CStr(ResourceLookup.GetString(4328))
            Dim command As New MySqlCommand(sql, connection)
            Dim reader As MySqlDataReader = command.ExecuteReader()

            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' The key and code are escaped and joined by fragment 20810. The statement runs through
        ''' ExecuteReader, so the result reflects whether it returns a row, not how many rows it
        ''' changed.
        ''' </summary>
        Public Shared Function SaveRecord(keyValue As Object, codeValue As Object) As Boolean
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim sql As String = CStr(ResourceLookup.GetString(46612)) & MySqlHelper.EscapeString(CStr(keyValue)) & CStr(ResourceLookup.GetString(20810)) & MySqlHelper.EscapeString(CStr(codeValue)) & CStr(ResourceLookup.GetString(4328))
            Dim command As New MySqlCommand(sql, connection)
            Dim reader As MySqlDataReader = command.ExecuteReader()

            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        Public Shared Function SaveRecordWithRange(keyValue As Object, codeValue As Object, firstNumber As Double, secondNumber As Double) As Boolean
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            ' This shares the prefix and key/code layout of SaveRecord, then appends two numbers
            ' after fragments 43974 and 44000. The invariant culture keeps the decimal point as
            ' ".", so 1234.5 becomes "1234.5" even where the current culture would write "1234,5".
            ' The text ends with the second number, with no closing fragment.
            Dim sql As String = CStr(ResourceLookup.GetString(46612)) & MySqlHelper.EscapeString(CStr(keyValue)) & CStr(ResourceLookup.GetString(20810)) & MySqlHelper.EscapeString(CStr(codeValue)) & CStr(ResourceLookup.GetString(43974)) & firstNumber.ToString(Globalization.CultureInfo.InvariantCulture) & CStr(ResourceLookup.GetString(44000)) & secondNumber.ToString(Globalization.CultureInfo.InvariantCulture)
            Dim command As New MySqlCommand(sql, connection)
            Dim reader As MySqlDataReader = command.ExecuteReader()

            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Reads a single matching row into a DetailInfo by column position 0 to 9. The SELECT's
        ''' column order must therefore match the field order used here.
        ''' </summary>
        Public Shared Function ReadRecord(keyValue As Object) As cq.DetailInfo
            Dim info As New cq.DetailInfo()
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim sql As String = CStr(ResourceLookup.GetString(46692)) & MySqlHelper.EscapeString(CStr(keyValue)) & CStr(ResourceLookup.GetString(4328))
            Dim command As New MySqlCommand(sql, connection)
            Dim reader As MySqlDataReader = command.ExecuteReader()

            Try
            If reader.Read() Then
                ' CLng and CDbl throw on NULL columns. Any throw here still closes the reader
                ' through the Finally block.
                info.Id = CLng(reader.GetValue(0))
                info.Name = CStr(reader.GetValue(1))
                info.Category = CStr(reader.GetValue(2))
                info.MinValue = CDbl(reader.GetValue(3))
                info.MaxValue = CDbl(reader.GetValue(4))
                info.Rate = CDbl(reader.GetValue(5))
                info.Condition = CStr(reader.GetValue(6))
                info.BaseFee = CDbl(reader.GetValue(7))
                info.ExtraFee = CDbl(reader.GetValue(8))
                info.ExtraUnit = CDbl(reader.GetValue(9))
                reader.Close()
                Return info
            Else
                reader.Close()
                Return info
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' The record argument must be a DetailInfo, or the CType throws. Its nine fields,
        ''' everything except Id, are bound as typed parameters in the fixed order 0 to 8. The
        ''' parameter names come from resources and must match the placeholders in statement 46842.
        ''' </summary>
        Public Shared Function InsertEntityRecord(record As Object) As Boolean
            Dim info As cq.DetailInfo = CType(record, cq.DetailInfo)
            Dim sql As String = CStr(ResourceLookup.GetString(46842))
            Dim parameters As MySqlParameter() = New MySqlParameter(8) {}
            parameters(0) = New MySqlParameter(CStr(ResourceLookup.GetString(40068)), MySqlDbType.VarChar)
            parameters(1) = New MySqlParameter(CStr(ResourceLookup.GetString(38288)), MySqlDbType.VarChar)
            parameters(2) = New MySqlParameter(CStr(ResourceLookup.GetString(44358)), MySqlDbType.Decimal)
            parameters(3) = New MySqlParameter(CStr(ResourceLookup.GetString(44372)), MySqlDbType.Decimal)
            parameters(4) = New MySqlParameter(CStr(ResourceLookup.GetString(19490)), MySqlDbType.Decimal)
            parameters(5) = New MySqlParameter(CStr(ResourceLookup.GetString(47082)), MySqlDbType.VarChar)
            parameters(6) = New MySqlParameter(CStr(ResourceLookup.GetString(47094)), MySqlDbType.Decimal)
            parameters(7) = New MySqlParameter(CStr(ResourceLookup.GetString(47108)), MySqlDbType.Decimal)
            parameters(8) = New MySqlParameter(CStr(ResourceLookup.GetString(47122)), MySqlDbType.Decimal)
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim command As New MySqlCommand(sql, connection)

            If parameters IsNot Nothing Then
                ' AddRange stores these same parameter objects in the command, so the Value
                ' assignments below are what the command sends even though they happen after the
                ' add.
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = info.Name
            parameters(1).Value = info.Category
            parameters(2).Value = info.MinValue
            parameters(3).Value = info.MaxValue
            parameters(4).Value = info.Rate
            parameters(5).Value = info.Condition
            parameters(6).Value = info.BaseFee
            parameters(7).Value = info.ExtraFee
            parameters(8).Value = info.ExtraUnit

            ' True means the statement reported at least one affected row. Zero affected rows
            ' gives False, and database errors propagate as exceptions.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function UpdateEntityRecord(record As Object) As Boolean
            Dim info As cq.DetailInfo = CType(record, cq.DetailInfo)
            ' The target row is chosen by info.Id, appended as plain digits after fragment 47136.
            ' The other nine fields use the same parameter names and order as InsertEntityRecord,
            ' so the same placeholders bind.
            Dim sql As String = CStr(ResourceLookup.GetString(47136)) & CStr(info.Id)
            Dim parameters As MySqlParameter() = New MySqlParameter(8) {}
            parameters(0) = New MySqlParameter(CStr(ResourceLookup.GetString(40068)), MySqlDbType.VarChar)
            parameters(1) = New MySqlParameter(CStr(ResourceLookup.GetString(38288)), MySqlDbType.VarChar)
            parameters(2) = New MySqlParameter(CStr(ResourceLookup.GetString(44358)), MySqlDbType.Decimal)
            parameters(3) = New MySqlParameter(CStr(ResourceLookup.GetString(44372)), MySqlDbType.Decimal)
            parameters(4) = New MySqlParameter(CStr(ResourceLookup.GetString(19490)), MySqlDbType.Decimal)
            parameters(5) = New MySqlParameter(CStr(ResourceLookup.GetString(47082)), MySqlDbType.VarChar)
            parameters(6) = New MySqlParameter(CStr(ResourceLookup.GetString(47094)), MySqlDbType.Decimal)
            parameters(7) = New MySqlParameter(CStr(ResourceLookup.GetString(47108)), MySqlDbType.Decimal)
            parameters(8) = New MySqlParameter(CStr(ResourceLookup.GetString(47122)), MySqlDbType.Decimal)
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim command As New MySqlCommand(sql, connection)

            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = info.Name
            parameters(1).Value = info.Category
            parameters(2).Value = info.MinValue
            parameters(3).Value = info.MaxValue
            parameters(4).Value = info.Rate
            parameters(5).Value = info.Condition
            parameters(6).Value = info.BaseFee
            parameters(7).Value = info.ExtraFee
            parameters(8).Value = info.ExtraUnit

            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function SaveEntityRecord(record As Object) As Boolean
            Dim info As cq.DetailInfo = CType(record, cq.DetailInfo)
            ' Name and Category appear twice: as escaped literals spliced into the statement text,
            ' and as parameters 0 and 1 bound alongside the other seven fields.
            Dim sql As String = CStr(ResourceLookup.GetString(47382)) & MySqlHelper.EscapeString(CStr(info.Name)) & CStr(ResourceLookup.GetString(20810)) & MySqlHelper.EscapeString(CStr(info.Category)) & CStr(ResourceLookup.GetString(4328))
            Dim parameters As MySqlParameter() = New MySqlParameter(8) {}
            parameters(0) = New MySqlParameter(CStr(ResourceLookup.GetString(40068)), MySqlDbType.VarChar)
            parameters(1) = New MySqlParameter(CStr(ResourceLookup.GetString(38288)), MySqlDbType.VarChar)
            parameters(2) = New MySqlParameter(CStr(ResourceLookup.GetString(44358)), MySqlDbType.Decimal)
            parameters(3) = New MySqlParameter(CStr(ResourceLookup.GetString(44372)), MySqlDbType.Decimal)
            parameters(4) = New MySqlParameter(CStr(ResourceLookup.GetString(19490)), MySqlDbType.Decimal)
            parameters(5) = New MySqlParameter(CStr(ResourceLookup.GetString(47082)), MySqlDbType.VarChar)
            parameters(6) = New MySqlParameter(CStr(ResourceLookup.GetString(47094)), MySqlDbType.Decimal)
            parameters(7) = New MySqlParameter(CStr(ResourceLookup.GetString(47108)), MySqlDbType.Decimal)
            parameters(8) = New MySqlParameter(CStr(ResourceLookup.GetString(47122)), MySqlDbType.Decimal)
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim command As New MySqlCommand(sql, connection)

            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = info.Name
            parameters(1).Value = info.Category
            parameters(2).Value = info.MinValue
            parameters(3).Value = info.MaxValue
            parameters(4).Value = info.Rate
            parameters(5).Value = info.Condition
            parameters(6).Value = info.BaseFee
            parameters(7).Value = info.ExtraFee
            parameters(8).Value = info.ExtraUnit

            ' Success is judged by the affected-row count, as in InsertEntityRecord and
            ' UpdateEntityRecord.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function DeleteRecordById(id As Long) As Boolean
            ' The Long id is appended as plain digits. A missing id affects no rows and yields
            ' False rather than an error.
            Dim sql As String = CStr(ResourceLookup.GetString(47636)) & CStr(id)
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim command As New MySqlCommand(sql, connection)

            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function RunNamedQuery(keyValue As Object, codeValue As Object) As Boolean
            ' This shares leading fragment 47696 with RemoveRecord but adds the escaped codeValue
            ' after separator 20810. The two methods therefore build different statement texts
            ' from the same prefix.
            Dim sql As String = CStr(ResourceLookup.GetString(47696)) & MySqlHelper.EscapeString(CStr(keyValue)) & CStr(ResourceLookup.GetString(20810)) & MySqlHelper.EscapeString(CStr(codeValue)) & CStr(ResourceLookup.GetString(4328))
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim command As New MySqlCommand(sql, connection)

            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function RemoveRecord(keyValue As Object) As Boolean
            ' The single escaped key sits between fragment 47696 and suffix 4328. The result is
            ' True only when at least one row was affected.
            Dim sql As String = CStr(ResourceLookup.GetString(47696)) & MySqlHelper.EscapeString(CStr(keyValue)) & CStr(ResourceLookup.GetString(4328))
            Dim connection As MySqlConnection = CType(CType(AppState.ddt, Global.Configuration.SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim command As New MySqlCommand(sql, connection)

            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

    End Class
End Namespace
