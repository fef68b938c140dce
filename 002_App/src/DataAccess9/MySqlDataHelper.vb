Imports MySql.Data.MySqlClient
Imports Application2
Imports Localization3

Namespace DataAccess9
    Partial Class MySqlDataHelper

        Public Sub New()
            InitializeSession()
            RegisterInstance(Me)
        End Sub

        Shared Function ReadColumnPairs(ByRef firstValues() As String, ByRef secondValues() As String) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim index As Long
            Dim sql As String
            Dim hasData As Boolean

            connection = AppState.ddt.GetFirstValue()
            sql = ResourceLookup.GetString(57678)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            index = -1

            hasData = reader.HasRows
            If hasData = False Then
                reader.Close()
                ReadColumnPairs = False
                Exit Function
            End If

            Try
                hasData = reader.Read()
                Do While hasData = True
                    index = index + 1
                    ReDim Preserve firstValues(index)
                    ReDim Preserve secondValues(index)
                    firstValues(index) = reader.GetValue(0)
                    secondValues(index) = reader.GetValue(1)
                    hasData = reader.Read()
                Loop
            Finally
                reader.Close()
            End Try

            ReadColumnPairs = True
        End Function

        Shared Function ReadColumnValues(ByRef values() As String) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim index As Long
            Dim sql As String
            Dim hasData As Boolean

            connection = AppState.ddt.GetFirstValue()
            sql = ResourceLookup.GetString(57728)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            index = -1

            hasData = reader.HasRows
            If hasData = False Then
                reader.Close()
                ReadColumnValues = False
                Exit Function
            End If

            Try
                hasData = reader.Read()
                Do While hasData = True
                    index = index + 1
                    ReDim Preserve values(index)
                    values(index) = reader.GetValue(0)
                    hasData = reader.Read()
                Loop
            Finally
                reader.Close()
            End Try

            ReadColumnValues = True
        End Function

        Shared Function ReadFilteredColumn(ByRef values() As String, ByVal condition As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim index As Long
            Dim sql As String
            Dim hasData As Boolean

            connection = AppState.ddt.GetFirstValue()
            sql = ResourceLookup.GetString(57772) & MySqlHelper.EscapeString(CStr(condition)) & ResourceLookup.GetString(4328)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()
            index = -1

            hasData = reader.HasRows
            If hasData = False Then
                reader.Close()
                ReadFilteredColumn = False
                Exit Function
            End If

            Try
                hasData = reader.Read()
                Do While hasData = True
                    index = index + 1
                    ReDim Preserve values(index)
                    values(index) = reader.GetValue(0)
                    hasData = reader.Read()
                Loop
            Finally
                reader.Close()
            End Try

            ReadFilteredColumn = True
        End Function

        Shared Function BuildDateRangeTable(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim connection As MySqlConnection
            Dim table As DataTable
            Dim tableName, sql As String

            connection = AppState.ddt.GetFirstValue()
            sql = ResourceLookup.GetString(57842) & Format(CType(startPicker, DateTimePicker).Value, ResourceLookup.GetString(16046)) & ResourceLookup.GetString(16446) & Format(CType(endPicker, DateTimePicker).Value, ResourceLookup.GetString(16046)) & ResourceLookup.GetString(4328)
            tableName = ResourceLookup.GetString(14102)
            table = FillDataTable(sql, tableName, connection)

            Return table
        End Function

        Shared Function FillDataTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim command As MySqlCommand
            Dim adapter As MySqlDataAdapter
            Dim dataSet As DataSet
            Dim table, result As DataTable
            Dim sql As String

            adapter = New MySqlDataAdapter()
            dataSet = New DataSet()
            table = New DataTable()
            sql = CStr(sqlText)
            command = New MySqlCommand(sql, CType(connection, MySqlConnection))

            Try
                adapter.SelectCommand = command
                adapter.Fill(dataSet, CStr(tableName))
                table = dataSet.Tables(CStr(tableName))
                result = table
            Catch ex As Exception
                MsgBox(ex.ToString(), MsgBoxStyle.OkOnly)
                result = table
            End Try

            Return result
        End Function

        Shared Function FillRecordFields(ByVal firstValue As Object, ByVal secondValue As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim sql As String
            Dim hasRow As Boolean

            connection = AppState.ddt.GetFirstValue()
            sql = ResourceLookup.GetString(57982) & MySqlHelper.EscapeString(CStr(firstValue)) & ResourceLookup.GetString(51776) & MySqlHelper.EscapeString(CStr(secondValue)) & ResourceLookup.GetString(4328)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()

            hasRow = reader.Read()
            If hasRow = True Then
                reader.Close()
                FillRecordFields = True
            Else
                reader.Close()
                FillRecordFields = False
            End If
        End Function

        Shared Function ReadRecord(ByVal key As Object) As Startup.StartupState
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result, record As Startup.StartupState
            Dim sql As String
            Dim hasRow As Boolean

            record = New Startup.StartupState
            connection = AppState.ddt.GetFirstValue()
            sql = ResourceLookup.GetString(58048) & MySqlHelper.EscapeString(CStr(key)) & ResourceLookup.GetString(4328)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()

            Try
            hasRow = reader.Read()
            If hasRow = True Then
                record.FirstValue = CStr(reader.GetValue(0))
                record.SecondValue = CStr(reader.GetValue(1))
                record.ThirdValue = CStr(reader.GetValue(2))
                record.FourthValue = CStr(reader.GetValue(3))
                record.FifthValue = CStr(reader.GetValue(4))
                record.SixthValue = CStr(reader.GetValue(5))
                record.LoadedValue = CStr(reader.GetValue(6))
                record.SeventhValue = CStr(reader.GetValue(7))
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

        Shared Function ReadSingleText(ByVal key As Object) As String
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result, sql As String
            Dim hasRow As Boolean

            connection = AppState.ddt.GetFirstValue()
            sql = ResourceLookup.GetString(58172) & MySqlHelper.EscapeString(CStr(key)) & ResourceLookup.GetString(4328)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()

            Try
            hasRow = reader.Read()
            If hasRow = True Then
                result = reader.GetValue(0)
                reader.Close()
            Else
                reader.Close()
                result = ""
            End If
            Finally
                reader.Close()
            End Try

            Return result
        End Function

        Shared Function ReadFirstValue(ByVal key As Object) As String
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim sql, result As String
            Dim hasRow As Boolean

            connection = AppState.ddt.GetFirstValue()
            sql = ResourceLookup.GetString(58238) & MySqlHelper.EscapeString(CStr(key)) & ResourceLookup.GetString(4328)
            command = New MySqlCommand(sql, connection)
            reader = command.ExecuteReader()

            Try
            hasRow = reader.Read()
            If hasRow = True Then
                result = reader.GetValue(0)
                reader.Close()
            Else
                reader.Close()
                result = ""
            End If
            Finally
                reader.Close()
            End Try

            Return result
        End Function

        Shared Function AddRecordParameters(ByVal record As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim parameters() As MySqlParameter
            Dim sql As String
            Dim hasParameters As Boolean

            sql = ResourceLookup.GetString(58304)
            parameters = New MySqlParameter() {
                New MySqlParameter(ResourceLookup.GetString(52132), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(52142), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(58504), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(58514), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(53454), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(58528), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(56680), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(52194), MySqlDbType.VarChar)}

            connection = AppState.ddt.GetFirstValue()
            command = New MySqlCommand(sql, connection)

            hasParameters = Not (parameters Is Nothing)
            If hasParameters = True Then
                command.Parameters.AddRange(parameters)
            End If

            parameters(0).Value = CType(record, Startup.StartupState).FirstValue
            parameters(1).Value = CType(record, Startup.StartupState).SecondValue
            parameters(2).Value = CType(record, Startup.StartupState).ThirdValue
            parameters(3).Value = CType(record, Startup.StartupState).FourthValue
            parameters(4).Value = CType(record, Startup.StartupState).FifthValue
            parameters(5).Value = CType(record, Startup.StartupState).SixthValue
            parameters(6).Value = CType(record, Startup.StartupState).LoadedValue
            parameters(7).Value = CType(record, Startup.StartupState).SeventhValue

            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Shared Function BindRecordParameters(ByVal record As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim parameters() As MySqlParameter
            Dim sql As String
            Dim hasParameters As Boolean

            sql = ResourceLookup.GetString(58542) & MySqlHelper.EscapeString(CStr(CType(record, Startup.StartupState).SecondValue)) & ResourceLookup.GetString(4328)
            parameters = New MySqlParameter() {
                New MySqlParameter(ResourceLookup.GetString(52132), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(52142), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(58504), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(58514), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(53454), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(58528), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(56680), MySqlDbType.VarChar),
                New MySqlParameter(ResourceLookup.GetString(52194), MySqlDbType.VarChar)}

            connection = AppState.ddt.GetFirstValue()
            command = New MySqlCommand(sql, connection)

            hasParameters = Not (parameters Is Nothing)
            If hasParameters = True Then
                command.Parameters.AddRange(parameters)
            End If

            parameters(0).Value = CType(record, Startup.StartupState).FirstValue
            parameters(1).Value = CType(record, Startup.StartupState).SecondValue
            parameters(2).Value = CType(record, Startup.StartupState).ThirdValue
            parameters(3).Value = CType(record, Startup.StartupState).FourthValue
            parameters(4).Value = CType(record, Startup.StartupState).FifthValue
            parameters(5).Value = CType(record, Startup.StartupState).SixthValue
            parameters(6).Value = CType(record, Startup.StartupState).LoadedValue
            parameters(7).Value = CType(record, Startup.StartupState).SeventhValue

            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Shared Function ExecuteUpdate(ByVal key As Object) As Boolean
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim sql As String

            sql = ResourceLookup.GetString(58750) & MySqlHelper.EscapeString(CStr(key)) & ResourceLookup.GetString(4328)
            connection = AppState.ddt.GetFirstValue()
            command = New MySqlCommand(sql, connection)

            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Shared Function ReadOptionalColumns(ByRef firstValues() As String, ByRef secondValues() As String, ByVal connection As Object) As Boolean
            Dim command As MySqlCommand
            Dim reader As MySqlDataReader
            Dim index As Long
            Dim sql As String
            Dim hasData As Boolean

            sql = ResourceLookup.GetString(57678)
            command = New MySqlCommand(sql, CType(connection, MySqlConnection))
            reader = command.ExecuteReader()
            index = -1

            hasData = reader.HasRows
            If hasData = False Then
                reader.Close()
                ReadOptionalColumns = False
                Exit Function
            End If

            Try
                hasData = reader.Read()
                Do While hasData = True
                    index = index + 1
                    ReDim Preserve firstValues(index)
                    ReDim Preserve secondValues(index)
                    firstValues(index) = reader.GetValue(0)
                    secondValues(index) = reader.GetValue(1)
                    hasData = reader.Read()
                Loop
            Finally
                reader.Close()
            End Try

            ReadOptionalColumns = True
        End Function

        Shared Function ReadColumnRows(ByRef values() As String, ByVal connection As Object) As Boolean
            Dim command As MySqlCommand
            Dim reader As MySqlDataReader
            Dim index As Long
            Dim sql As String
            Dim hasData As Boolean

            sql = ResourceLookup.GetString(57728)
            command = New MySqlCommand(sql, CType(connection, MySqlConnection))
            reader = command.ExecuteReader()
            index = -1

            hasData = reader.HasRows
            If hasData = False Then
                reader.Close()
                ReadColumnRows = False
                Exit Function
            End If

            Try
                hasData = reader.Read()
                Do While hasData = True
                    index = index + 1
                    ReDim Preserve values(index)
                    values(index) = reader.GetValue(0)
                    hasData = reader.Read()
                Loop
            Finally
                reader.Close()
            End Try

            ReadColumnRows = True
        End Function

        Shared Function ReadColumnValuesFromCommand(ByRef values() As String, ByVal condition As Object, ByVal connection As Object) As Boolean
            Dim command As MySqlCommand
            Dim reader As MySqlDataReader
            Dim index As Long
            Dim sql As String
            Dim hasData As Boolean

            sql = ResourceLookup.GetString(57772) & MySqlHelper.EscapeString(CStr(condition)) & ResourceLookup.GetString(4328)
            command = New MySqlCommand(sql, CType(connection, MySqlConnection))
            reader = command.ExecuteReader()
            index = -1

            hasData = reader.HasRows
            If hasData = False Then
                reader.Close()
                ReadColumnValuesFromCommand = False
                Exit Function
            End If

            Try
                hasData = reader.Read()
                Do While hasData = True
                    index = index + 1
                    ReDim Preserve values(index)
                    values(index) = reader.GetValue(0)
                    hasData = reader.Read()
                Loop
            Finally
                reader.Close()
            End Try

            ReadColumnValuesFromCommand = True
        End Function

        Friend Shared Sub InitializeSession()
            Startup2.Bootstrapper.Initialize()
        End Sub

    End Class
End Namespace
