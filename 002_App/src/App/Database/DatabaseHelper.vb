' Runs MySQL queries and commands for the application over the connection returned by
' AppState.ddt.GetFirstValue(), which each method casts to MySqlConnection and never opens or
' closes here. The first group builds SQL from numbered resource strings fetched through
' ResourceLookup.GetString, and either reads rows into a string array, a DataTable or a single
' string, or writes ItemRecord values through named parameters. FindRecord scans a DataTable kept
' in a shared field, filled on first use or by TryInitialize, and picks the ItemRecord whose three
' keywords best occur in a given text. The final region works on the jifeifangan table through
' SchemeCommand, which binds values by position as @p0, @p1 and so on, and SchemeValues, which
' fixes the order of those values to match SchemeColumns.
Imports MySql.Data.MySqlClient
Imports Application2
Imports Localization3
Imports dm

Namespace App.Database
Class DatabaseHelper
    ''' <summary>
    ''' Shared cache read only by FindRecord; it is Nothing until FindRecord or TryInitialize fills
    ''' it from GetDataTable, and it is then reused as is, so later database changes reach
    ''' FindRecord only after TryInitialize reloads it.
    ''' </summary>
    Private Shared cachedTable As DataTable

    ''' <summary>
    ''' Copies the first column of every row from the resource query into values, growing the array
    ''' by one slot per row. Returns True when at least one row came back; with no rows it returns
    ''' False and leaves values exactly as the caller passed it.
    ''' </summary>
    Public Shared Function ReadStringRows(ByRef values As String()) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim result As Boolean
        Dim index As Long
        Dim sql As String
        ' The cast throws InvalidCastException if the stored first value is not a MySqlConnection.
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        sql = ResourceLookup.GetString(53952)
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader
        ' Starting at -1 makes the first increment land on 0, so three rows give values a length
        ' of 3 with indexes 0 to 2.
        index = -1

        If reader.HasRows Then
            Do
                If reader.Read Then
                    index += 1
                    ReDim Preserve values(index)
                    Try
                        ' CStr throws on a DBNull value; the reader is closed before rethrowing
                        ' because a connection can have only one open reader, and a left-open
                        ' reader would block the next command on it.
                        values(index) = CStr(reader.GetValue(0))
                    Catch
                        reader.Close()
                        Throw
                    End Try
                    Continue Do
                Else
                    ' The loop ends only when Read returns False, and the reader is closed on that
                    ' path too.
                    reader.Close()
                    Exit Do
                End If
            Loop
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Works exactly like ReadStringRows, differing only in the resource query it runs.
    ''' </summary>
    Public Shared Function ReadStringRowsFromQuery(ByRef values As String()) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim result As Boolean
        Dim index As Long
        Dim sql As String
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        sql = ResourceLookup.GetString(54016)
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader
        index = -1

        If reader.HasRows Then
            Do
                If reader.Read Then
                    index += 1
                    ReDim Preserve values(index)
                    Try
                        values(index) = CStr(reader.GetValue(0))
                    Catch
                        reader.Close()
                        Throw
                    End Try
                    Continue Do
                Else
                    reader.Close()
                    Exit Do
                End If
            Loop
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Loads the whole result of a resource query into a DataTable named by another resource
    ''' string; FindRecord only uses this table when it has exactly five columns.
    ''' </summary>
    Public Shared Function GetDataTable() As DataTable
        Dim connection As MySqlConnection
        Dim table As DataTable
        Dim tableName As String
        Dim sql As String
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        sql = ResourceLookup.GetString(54086)
        tableName = ResourceLookup.GetString(14102)
        table = FillDataSetTable(sql, tableName, connection)
        Return table
    End Function

    ''' <summary>
    ''' The id is converted with CStr, escaped, and placed between two resource strings; the result
    ''' goes into a table with the same name as the one from GetDataTable.
    ''' </summary>
    Public Shared Function LoadDataTable(ByVal id As Object) As DataTable
        Dim connection As MySqlConnection
        Dim table As DataTable
        Dim tableName As String
        Dim sql As String
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        sql = ResourceLookup.GetString(54156) & MySqlHelper.EscapeString(CStr(id)) & ResourceLookup.GetString(4328)
        tableName = ResourceLookup.GetString(14102)
        table = FillDataSetTable(sql, tableName, connection)
        Return table
    End Function

    ''' <summary>
    ''' The CStr and CType conversions happen before the Try, so a bad argument type throws to the
    ''' caller. Any failure during Fill is shown in a message box and the method returns the empty
    ''' new DataTable, so callers see zero rows rather than an exception.
    ''' </summary>
    Public Shared Function FillDataSetTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
        Dim command As MySqlCommand
        Dim adapter As MySqlDataAdapter
        Dim dataSet As DataSet
        Dim table As DataTable
        Dim result As DataTable
        Dim commandText As String
        adapter = New MySqlDataAdapter
        dataSet = New DataSet
        table = New DataTable
        commandText = CStr(sql)
        command = New MySqlCommand(commandText, CType(connection, MySqlConnection))

        Try
            adapter.SelectCommand = command
            adapter.Fill(dataSet, CStr(tableName))
            ' Fill creates the table under the name passed to it, which is why it is looked up by
            ' that same name.
            table = dataSet.Tables.Item(CStr(tableName))
            result = table
        Catch e As Exception
            MsgBox(e.ToString)
            result = table
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Places the three escaped values between resource strings and runs the result through a
    ''' reader; the return value shows only whether at least one row was read, not how many rows
    ''' were changed.
    ''' </summary>
    Public Shared Function SaveRecord(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim result As Boolean
        Dim sql As String
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        sql = ResourceLookup.GetString(54246) & MySqlHelper.EscapeString(CStr(first)) & ResourceLookup.GetString(54312) & MySqlHelper.EscapeString(CStr(second)) & ResourceLookup.GetString(54336) & MySqlHelper.EscapeString(CStr(third)) & ResourceLookup.GetString(4328)
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader

        If reader.Read Then
            reader.Close()
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a string, or "" when there is no row; a DBNull
    ''' value throws once the reader is closed.
    ''' </summary>
    Public Shared Function GetScalarString(ByVal id As Object) As String
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        Dim result As String
        Dim sql As String
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        sql = ResourceLookup.GetString(54360) & MySqlHelper.EscapeString(CStr(id)) & ResourceLookup.GetString(37556)
        command = New MySqlCommand(sql, connection)
        reader = command.ExecuteReader

        If reader.Read Then
            Try
                result = CStr(reader.GetValue(0))
            Catch
                reader.Close()
                Throw
            End Try
            reader.Close()
        Else
            result = ""
            reader.Close()
        End If
        Return result
    End Function

    ''' <summary>
    ''' Binds four VarChar parameters, whose names come from resource strings, with Keyword1,
    ''' Keyword2, Keyword3 and Title in that order. Returns True when at least one row is affected;
    ''' a record that is not an ItemRecord throws InvalidCastException.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal record As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim parameters As MySqlParameter()
        Dim sql As String
        sql = ResourceLookup.GetString(54438)
        parameters = {New MySqlParameter(ResourceLookup.GetString(54550), MySqlDbType.VarChar),
                      New MySqlParameter(ResourceLookup.GetString(54558), MySqlDbType.VarChar),
                      New MySqlParameter(ResourceLookup.GetString(54566), MySqlDbType.VarChar),
                      New MySqlParameter(ResourceLookup.GetString(54574), MySqlDbType.VarChar)}
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        command = New MySqlCommand(sql, connection)

        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If

        ' Values are set after AddRange; the command's collection holds these same parameter
        ' objects, so assigning them here still reaches the command.
        parameters(0).Value = CType(record, ItemRecord).Keyword1
        parameters(1).Value = CType(record, ItemRecord).Keyword2
        parameters(2).Value = CType(record, ItemRecord).Keyword3
        parameters(3).Value = CType(record, ItemRecord).Title

        If command.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The three keywords appear twice: escaped inside the SQL text between the same separators
    ''' used by SaveRecord, and again as the first three bound parameters together with Title.
    ''' Returns True when at least one row is affected.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim parameters As MySqlParameter()
        Dim sql As String
        sql = ResourceLookup.GetString(54588) & MySqlHelper.EscapeString(CStr(CType(record, ItemRecord).Keyword1)) & ResourceLookup.GetString(54312) & MySqlHelper.EscapeString(CStr(CType(record, ItemRecord).Keyword2)) & ResourceLookup.GetString(54336) & MySqlHelper.EscapeString(CStr(CType(record, ItemRecord).Keyword3)) & ResourceLookup.GetString(4328)
        parameters = {New MySqlParameter(ResourceLookup.GetString(54550), MySqlDbType.VarChar),
                      New MySqlParameter(ResourceLookup.GetString(54558), MySqlDbType.VarChar),
                      New MySqlParameter(ResourceLookup.GetString(54566), MySqlDbType.VarChar),
                      New MySqlParameter(ResourceLookup.GetString(54574), MySqlDbType.VarChar)}
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        command = New MySqlCommand(sql, connection)

        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If

        parameters(0).Value = CType(record, ItemRecord).Keyword1
        parameters(1).Value = CType(record, ItemRecord).Keyword2
        parameters(2).Value = CType(record, ItemRecord).Keyword3
        parameters(3).Value = CType(record, ItemRecord).Title

        If command.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the SQL from a resource string followed by the escaped Id and binds the same four
    ''' parameters as InsertRecord; returns True when at least one row is affected.
    ''' </summary>
    Public Shared Function DeleteRecord(ByVal record As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim parameters As MySqlParameter()
        Dim sql As String
        sql = ResourceLookup.GetString(54702) & MySqlHelper.EscapeString(CStr(CType(record, ItemRecord).Id)) & ""
        parameters = {New MySqlParameter(ResourceLookup.GetString(54550), MySqlDbType.VarChar),
                      New MySqlParameter(ResourceLookup.GetString(54558), MySqlDbType.VarChar),
                      New MySqlParameter(ResourceLookup.GetString(54566), MySqlDbType.VarChar),
                      New MySqlParameter(ResourceLookup.GetString(54574), MySqlDbType.VarChar)}
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        command = New MySqlCommand(sql, connection)

        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If

        parameters(0).Value = CType(record, ItemRecord).Keyword1
        parameters(1).Value = CType(record, ItemRecord).Keyword2
        parameters(2).Value = CType(record, ItemRecord).Keyword3
        parameters(3).Value = CType(record, ItemRecord).Title

        If command.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses the same three-value concatenation pattern as SaveRecord, but returns whether
    ''' ExecuteNonQuery reports more than zero rows affected.
    ''' </summary>
    Public Shared Function RecordExists(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim sql As String
        sql = ResourceLookup.GetString(54816) & MySqlHelper.EscapeString(CStr(first)) & ResourceLookup.GetString(54312) & MySqlHelper.EscapeString(CStr(second)) & ResourceLookup.GetString(54336) & MySqlHelper.EscapeString(CStr(third)) & ResourceLookup.GetString(4328)
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        command = New MySqlCommand(sql, connection)

        If command.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs one fixed resource statement with no inputs and returns True when it affects at least
    ''' one row.
    ''' </summary>
    Public Shared Function ExecuteUpdate() As Boolean
        Dim command As MySqlCommand
        Dim connection As MySqlConnection
        Dim sql As String
        sql = ResourceLookup.GetString(54878)
        connection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        command = New MySqlCommand(sql, connection)

        If command.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Tests each row of the cached table for whether text contains its Keyword1, Keyword2 and
    ''' Keyword3 (case-sensitive). For each combination of hits it keeps the last such row in table
    ''' order, then returns by priority: all three, then 1+3, 1+2, 2+3, then 1, 2, 3 alone. With no
    ''' hit it returns a new ItemRecord.
    ''' </summary>
    Public Shared Function FindRecord(ByVal text As Object) As ItemRecord
        Dim current As ItemRecord
        Dim result As ItemRecord
        Dim secondMatch As ItemRecord
        Dim thirdMatch As ItemRecord
        Dim firstMatch As ItemRecord
        Dim firstThirdMatch As ItemRecord
        Dim firstSecondMatch As ItemRecord
        Dim secondThirdMatch As ItemRecord
        Dim allMatch As ItemRecord
        Dim rowIndex As Integer
        Dim hasFirst As Boolean
        Dim hasSecond As Boolean
        Dim hasThird As Boolean

        ' If GetDataTable hit a Fill error and returned an empty table, that empty table is
        ' cached, and FindRecord keeps finding nothing until TryInitialize reloads it.
        If cachedTable Is Nothing Then
            cachedTable = GetDataTable()
        End If

        ' In VB a Nothing string compares equal to "", so a placeholder whose Keyword1 was never
        ' set counts as not found in the selection chain below.
        allMatch = New ItemRecord
        firstThirdMatch = New ItemRecord
        firstSecondMatch = New ItemRecord
        secondThirdMatch = New ItemRecord
        secondMatch = New ItemRecord
        thirdMatch = New ItemRecord
        firstMatch = New ItemRecord
        current = New ItemRecord

        For rowIndex = 0 To cachedTable.Rows.Count - 1
            ' Rows count only when the table has exactly five columns; with any other shape
            ' nothing matches. Column 0 is never read into the record.
            If cachedTable.Columns.Count = 5 Then
                current = New ItemRecord
                hasFirst = False
                hasSecond = False
                hasThird = False

                ' Conversion errors are swallowed, so any field not reached before the error keeps
                ' its value from the fresh ItemRecord.
                Try
                    current.Title = Convert.ToString(cachedTable.Rows(rowIndex).Item(1).ToString())
                    current.Keyword1 = Convert.ToString(cachedTable.Rows(rowIndex).Item(2).ToString())
                    current.Keyword2 = Convert.ToString(cachedTable.Rows(rowIndex).Item(3).ToString())
                    current.Keyword3 = Convert.ToString(cachedTable.Rows(rowIndex).Item(4).ToString())
                Catch ex As Exception
                End Try

                ' InStr returns 1 when the keyword is empty, so an empty keyword always counts as
                ' a hit; an empty text gives 0 for any non-empty keyword.
                If InStr(CStr(text), current.Keyword1, CompareMethod.Binary) > 0 Then
                    hasFirst = True
                End If
                If InStr(CStr(text), current.Keyword2, CompareMethod.Binary) > 0 Then
                    hasSecond = True
                End If
                If InStr(CStr(text), current.Keyword3, CompareMethod.Binary) > 0 Then
                    hasThird = True
                End If

                ' Each check runs for every row with no Exit, so a later qualifying row replaces
                ' an earlier one in every category it meets.
                If hasFirst And hasSecond And hasThird Then
                    allMatch = current
                End If
                If hasFirst And hasThird Then
                    firstThirdMatch = current
                End If
                If hasFirst And hasSecond Then
                    firstSecondMatch = current
                End If
                If hasSecond And hasThird Then
                    secondThirdMatch = current
                End If
                If hasFirst Then
                    firstMatch = current
                End If
                If hasSecond Then
                    secondMatch = current
                End If
                If hasThird Then
                    thirdMatch = current
                End If
            End If
        Next

        ' Example: text "ABC", where row 1 has keywords A, X, C and row 2 has A, B, Q. Row 1 hits
        ' keywords 1 and 3, row 2 hits 1 and 2, and no row hits all three, so row 1 is returned
        ' because 1+3 is checked before 1+2. A matching row whose Keyword1 is empty is skipped
        ' here as if it had not matched.
        If allMatch.Keyword1 <> "" Then
            result = allMatch
        ElseIf firstThirdMatch.Keyword1 <> "" Then
            result = firstThirdMatch
        ElseIf firstSecondMatch.Keyword1 <> "" Then
            result = firstSecondMatch
        ElseIf secondThirdMatch.Keyword1 <> "" Then
            result = secondThirdMatch
        ElseIf firstMatch.Keyword1 <> "" Then
            result = firstMatch
        ElseIf secondMatch.Keyword1 <> "" Then
            result = secondMatch
        ElseIf thirdMatch.Keyword1 <> "" Then
            result = thirdMatch
        Else
            result = New ItemRecord
        End If

        Return result
    End Function

    ''' <summary>
    ''' Reloads the cache every time it is called. It returns False only if GetDataTable throws;
    ''' Fill errors are caught inside FillDataSetTable, so those still return True and leave an
    ''' empty cache.
    ''' </summary>
    Public Shared Function TryInitialize() As Boolean
        Dim result As Boolean
        Try
            cachedTable = GetDataTable()
            result = True
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

#Region "计费方案"
    Private Const SchemeColumns As String = "FangAnMingCheng, ShengFen, ShiXiao, JiFeiMoShi, JiFeiMingCheng, ZhongLiangQuJian, QuJianLianDai, YouHuiFangAn, FuJiaJiaoBen"

    Private Shared Function SchemeCommand(ByVal sql As String, ByVal ParamArray values() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, DirectCast(AppState.ddt.GetFirstValue(), MySqlConnection))
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function

    Private Shared Function SchemeValues(ByVal item As cd.ExportItem) As Object()
        Return New Object() {item.Code, item.Name, item.Spec, item.Sender, item.Receiver, item.Address, item.Remark, item.Weight, item.Price}
    End Function

    ''' <summary>
    ''' The filter is wrapped in % so it matches anywhere in the name, and any % or _ inside filter
    ''' still acts as a wildcard. With no match it returns False and leaves codes untouched; the
    ''' Using block disposes the reader on every path.
    ''' </summary>
    Public Shared Function ReadSchemeCodes(ByRef codes() As String, ByVal filter As String) As Boolean
        Dim list As New List(Of String)
        Using reader As MySqlDataReader = SchemeCommand("SELECT DISTINCT FangAnMingCheng FROM jifeifangan WHERE FangAnMingCheng LIKE @p0 ORDER BY FangAnMingCheng", "%" & filter & "%").ExecuteReader()
            While reader.Read()
                list.Add(CStr(reader.GetValue(0)))
            End While
        End Using
        If list.Count = 0 Then Return False
        codes = list.ToArray()
        Return True
    End Function

    ''' <summary>
    ''' The pattern is passed to LIKE unchanged, so without wildcards it matches only the exact
    ''' name. The result columns are id followed by SchemeColumns, sorted by id.
    ''' </summary>
    Public Shared Function LoadSchemeTable(ByVal pattern As String) As DataTable
        Dim table As New DataTable()
        Using adapter As New MySqlDataAdapter(SchemeCommand("SELECT id, " & SchemeColumns & " FROM jifeifangan WHERE FangAnMingCheng LIKE @p0 ORDER BY id", pattern))
            adapter.Fill(table)
        End Using
        Return table
    End Function

    ''' <summary>
    ''' The code goes to LoadSchemeTable as an unwrapped pattern. Indexes r(0) to r(9) follow the
    ''' select order of id and then the nine columns, and CStr throws on any NULL column. With no
    ''' rows it returns False and leaves rows unchanged.
    ''' </summary>
    Public Shared Function ReadSchemeRows(ByRef rows() As cd.ExportItem, ByVal code As String) As Boolean
        Dim table As DataTable = LoadSchemeTable(code)
        If table.Rows.Count = 0 Then Return False
        ReDim rows(table.Rows.Count - 1)
        For i As Integer = 0 To table.Rows.Count - 1
            Dim r As DataRow = table.Rows(i)
            rows(i) = New cd.ExportItem() With {.Id = CLng(r(0)), .Code = CStr(r(1)), .Name = CStr(r(2)), .Spec = CStr(r(3)), .Sender = CStr(r(4)), .Receiver = CStr(r(5)), .Address = CStr(r(6)), .Remark = CStr(r(7)), .Weight = CStr(r(8)), .Price = CStr(r(9))}
        Next
        Return True
    End Function

    Public Shared Function SchemeRowExists(ByVal code As Object, ByVal name As Object, ByVal spec As Object) As Boolean
        ' COUNT(*) always yields one non-null number, so CLng never receives DBNull here.
        Return CLng(SchemeCommand("SELECT COUNT(*) FROM jifeifangan WHERE FangAnMingCheng = @p0 AND ShengFen = @p1 AND ShiXiao = @p2", code, name, spec).ExecuteScalar()) > 0
    End Function

    Public Shared Function SchemeRowExistsById(ByVal id As Long) As Boolean
        Return CLng(SchemeCommand("SELECT COUNT(*) FROM jifeifangan WHERE id = @p0", id).ExecuteScalar()) > 0
    End Function

    Public Shared Function SchemeExists(ByVal code As Object) As Boolean
        Return CLng(SchemeCommand("SELECT COUNT(*) FROM jifeifangan WHERE FangAnMingCheng = @p0", code).ExecuteScalar()) > 0
    End Function

    Public Shared Function InsertSchemeRow(ByVal item As cd.ExportItem) As Boolean
        ' Inserts one row from the nine values in SchemeColumns order; id is not in the column
        ' list.
        Return SchemeCommand("INSERT INTO jifeifangan (" & SchemeColumns & ") VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", SchemeValues(item)).ExecuteNonQuery() > 0
    End Function

    Public Shared Function UpdateSchemeRow(ByVal item As cd.ExportItem) As Boolean
        ' Appending Id as the tenth value makes it @p9, which the WHERE clause uses to select the
        ' row.
        Dim values As New List(Of Object)(SchemeValues(item))
        values.Add(item.Id)
        Return SchemeCommand("UPDATE jifeifangan SET FangAnMingCheng = @p0, ShengFen = @p1, ShiXiao = @p2, JiFeiMoShi = @p3, JiFeiMingCheng = @p4, ZhongLiangQuJian = @p5, QuJianLianDai = @p6, YouHuiFangAn = @p7, FuJiaJiaoBen = @p8 WHERE id = @p9", values.ToArray()).ExecuteNonQuery() > 0
    End Function

    Public Shared Function UpdateSchemeRowByKeys(ByVal item As cd.ExportItem) As Boolean
        ' All nine values are bound, but @p0 to @p2 serve only as the match keys in WHERE, and @p3
        ' to @p8 are written. Every row with those three key values is updated, and the method
        ' returns True if any row is affected.
        Return SchemeCommand("UPDATE jifeifangan SET JiFeiMoShi = @p3, JiFeiMingCheng = @p4, ZhongLiangQuJian = @p5, QuJianLianDai = @p6, YouHuiFangAn = @p7, FuJiaJiaoBen = @p8 WHERE FangAnMingCheng = @p0 AND ShengFen = @p1 AND ShiXiao = @p2", SchemeValues(item)).ExecuteNonQuery() > 0
    End Function

    Public Shared Function DeleteSchemeRow(ByVal code As Object, ByVal name As Object, ByVal spec As Object) As Boolean
        ' Deletes only rows that match all three key values.
        Return SchemeCommand("DELETE FROM jifeifangan WHERE FangAnMingCheng = @p0 AND ShengFen = @p1 AND ShiXiao = @p2", code, name, spec).ExecuteNonQuery() > 0
    End Function

    Public Shared Function DeleteScheme(ByVal code As Object) As Boolean
        ' Deletes every row with the given scheme name, whatever its other key values are.
        Return SchemeCommand("DELETE FROM jifeifangan WHERE FangAnMingCheng = @p0", code).ExecuteNonQuery() > 0
    End Function
#End Region

End Class
End Namespace
