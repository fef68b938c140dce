Imports MySql.Data.MySqlClient

Namespace DataAccess5
    Partial Friend Class DatabaseHelper

        ''' <summary>
        ''' Bootstrap initialization runs before the new instance is handed to ofq, so ofq always
        ''' sees an instance created after that startup step has finished.
        ''' </summary>
        Public Sub New()
            InitializeDatabase()
            ofq(Me)
        End Sub

#Region "查询方法"
        ''' <summary>
        ''' Collects the first column of every row returned by a fixed query into rows, converted to
        ''' String. It returns False and leaves rows untouched when nothing comes back. It returns
        ''' True once rows holds exactly one entry per row.
        ''' </summary>
        Public Shared Function FillStringRows(ByRef rows() As String) As Boolean
            Dim myConn As MySqlConnection, strSQL As String, myCmd As MySqlCommand, myReader As MySqlDataReader
            Dim n As Long, bHasRows As Boolean
            ' Every method in this class takes its connection from this same shared source. A
            ' MySQL connection allows only one open data reader at a time, so each reader below is
            ' closed before the method returns.
            myConn = Application2.AppState.ddt.GetFirstValue()
            strSQL = GetResourceString(39070)
            myCmd = New MySqlCommand(strSQL, myConn)
            myReader = myCmd.ExecuteReader
            ' n starts at -1 so that the first row makes it 0. With three rows, the array grows to
            ' rows(0), then rows(1), then rows(2), ending with length 3.
            n = -1
            bHasRows = myReader.HasRows
            ' The empty case closes the reader here because it returns before the Try block that
            ' would otherwise close it.
            If bHasRows = False Then
                myReader.Close()
                Return False
            End If
            Try
            bHasRows = myReader.Read
            Do While bHasRows
                n = n + 1
                ' ReDim Preserve copies the existing entries into a new array one slot larger, so
                ' earlier values survive each pass.
                ReDim Preserve rows(n)
                rows(n) = CStr(myReader.GetValue(0))
                bHasRows = myReader.Read
            Loop
            Finally
                myReader.Close()
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Works like FillStringRows, but the query text is built around the escaped condition. It
        ''' returns False and leaves rows unchanged when nothing matches.
        ''' </summary>
        Public Shared Function ExecuteQueryIntoArray(ByRef rows() As String, condition As Object) As Boolean
            Dim myConn As MySqlConnection, strSQL As String, myCmd As MySqlCommand, myReader As MySqlDataReader
            Dim n As Long, bHasRows As Boolean
            myConn = Application2.AppState.ddt.GetFirstValue()
            ' EscapeString backslash-escapes quotes and similar characters, so a value such as
            ' it's is placed into the SQL text as it\'s. The surrounding resource strings supply
            ' the rest of the statement.
            strSQL = GetResourceString(41772) & MySqlHelper.EscapeString(CStr(condition)) & GetResourceString(37556)
            myCmd = New MySqlCommand(strSQL, myConn)
            myReader = myCmd.ExecuteReader
            n = -1
            bHasRows = myReader.HasRows
            If bHasRows = False Then
                myReader.Close()
                Return False
            End If
            Try
            bHasRows = myReader.Read
            Do While bHasRows
                n = n + 1
                ReDim Preserve rows(n)
                rows(n) = CStr(myReader.GetValue(0))
                bHasRows = myReader.Read
            Loop
            Finally
                myReader.Close()
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Builds a query around the escaped condition and returns the filled table. A failure
        ''' never propagates from here, because FillDataTable reports the error and returns an empty
        ''' table.
        ''' </summary>
        Public Shared Function GetDataTable(condition As Object) As DataTable
            Dim myConn As MySqlConnection, strSQL As String, tableName As String
            myConn = Application2.AppState.ddt.GetFirstValue()
            strSQL = GetResourceString(41880) & MySqlHelper.EscapeString(CStr(condition)) & GetResourceString(4328)
            tableName = GetResourceString(14102)
            Return FillDataTable(strSQL, tableName, myConn)
        End Function

        ''' <summary>
        ''' Differs from GetDataTable only in the resource text that opens the query and the text
        ''' that follows the condition. Both methods store the result under the same table name.
        ''' </summary>
        Public Shared Function LoadDataTable(condition As Object) As DataTable
            Dim myConn As MySqlConnection, strSQL As String, tableName As String
            myConn = Application2.AppState.ddt.GetFirstValue()
            strSQL = GetResourceString(42030) & MySqlHelper.EscapeString(CStr(condition)) & GetResourceString(37556)
            tableName = GetResourceString(14102)
            Return FillDataTable(strSQL, tableName, myConn)
        End Function

        ''' <summary>
        ''' Loads the result of sql into a table called tableName. On any exception it shows the
        ''' full exception text in a message box and returns the empty table created up front.
        ''' Callers therefore get a table back in both cases and cannot tell an error from an empty
        ''' result.
        ''' </summary>
        Public Shared Function FillDataTable(sql As Object, tableName As Object, connection As Object) As DataTable
            Dim myCmd As MySqlCommand, myDataAdapter As MySqlDataAdapter, dataFill As DataSet
            Dim myDataTable As DataTable, result As DataTable, strSQL As String
            myDataAdapter = New MySqlDataAdapter
            dataFill = New DataSet
            ' This pre-created table is what the Catch branch returns when Fill or the lookup
            ' throws.
            myDataTable = New DataTable
            strSQL = CStr(sql)
            myCmd = New MySqlCommand(strSQL, CType(connection, MySqlConnection))
            Try
                myDataAdapter.SelectCommand = myCmd
                ' Fill creates the named table inside the DataSet, and the next line retrieves it
                ' by that same name.
                myDataAdapter.Fill(dataFill, CStr(tableName))
                myDataTable = dataFill.Tables(CStr(tableName))
                result = myDataTable
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
                result = myDataTable
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Returns True when the query built from id yields at least one row. The reader is closed
        ''' on both paths before returning.
        ''' </summary>
        Public Shared Function HasRecordForId(id As Long) As Boolean
            Dim myConn As MySqlConnection, strSQL As String, myCmd As MySqlCommand, myReader As MySqlDataReader
            Dim bHasRows As Boolean
            myConn = Application2.AppState.ddt.GetFirstValue()
            ' id is a Long, so CStr yields only digits and an optional sign, and the value is
            ' appended without escaping; for example, 42 appends "42".
            strSQL = GetResourceString(42192) & CStr(id)
            myCmd = New MySqlCommand(strSQL, myConn)
            myReader = myCmd.ExecuteReader
            bHasRows = myReader.Read
            If bHasRows Then
                myReader.Close()
                Return True
            End If
            myReader.Close()
            Return False
        End Function

        ''' <summary>
        ''' Same existence check as HasRecordForId, but for an arbitrary key that is escaped and
        ''' enclosed by the resource text.
        ''' </summary>
        Public Shared Function CheckRecord(key As Object) As Boolean
            Dim myConn As MySqlConnection, strSQL As String, myCmd As MySqlCommand, myReader As MySqlDataReader
            Dim bHasRows As Boolean
            myConn = Application2.AppState.ddt.GetFirstValue()
            strSQL = GetResourceString(42256) & MySqlHelper.EscapeString(CStr(key)) & GetResourceString(4328)
            myCmd = New MySqlCommand(strSQL, myConn)
            myReader = myCmd.ExecuteReader
            bHasRows = myReader.Read
            If bHasRows Then
                myReader.Close()
                Return True
            End If
            myReader.Close()
            Return False
        End Function

        ''' <summary>
        ''' Places two escaped values into the statement, separated by the resource text, and
        ''' reports whether the reader produced a first row. It returns False whenever the statement
        ''' returns no result rows.
        ''' </summary>
        Public Shared Function SaveRecordText(keyValue As Object, textValue As Object) As Boolean
            Dim myConn As MySqlConnection, strSQL As String, myCmd As MySqlCommand, myReader As MySqlDataReader
            Dim bHasRows As Boolean
            myConn = Application2.AppState.ddt.GetFirstValue()
            strSQL = GetResourceString(42328) & MySqlHelper.EscapeString(CStr(keyValue)) & GetResourceString(20810) & MySqlHelper.EscapeString(CStr(textValue)) & GetResourceString(4328)
            myCmd = New MySqlCommand(strSQL, myConn)
            myReader = myCmd.ExecuteReader
            bHasRows = myReader.Read
            If bHasRows Then
                myReader.Close()
                Return True
            End If
            myReader.Close()
            Return False
        End Function
#End Region

#Region "查询方法-专有"
        ''' <summary>
        ''' Returns a new InitState filled from the first matching row. When nothing matches, the
        ''' record comes back with the type's default values rather than Nothing, so callers cannot
        ''' tell a miss from a stored default.
        ''' </summary>
        Public Shared Function ReadRecord(key As Object) As Controls.InitState
            Dim record As Controls.InitState, strSQL As String, myConn As MySqlConnection, myCmd As MySqlCommand, myReader As MySqlDataReader
            Dim bHasRows As Boolean
            record = New Controls.InitState
            myConn = Application2.AppState.ddt.GetFirstValue()
            strSQL = GetResourceString(42406) & MySqlHelper.EscapeString(CStr(key)) & GetResourceString(4328)
            myCmd = New MySqlCommand(strSQL, myConn)
            myReader = myCmd.ExecuteReader
            ' Only the first row is read; any further matches are ignored.
            bHasRows = myReader.Read
            If bHasRows Then
                ' Columns are mapped by position 0 through 8, so the query's select order must
                ' stay in step with these assignments. Each value must also convert with CLng,
                ' CStr or CDbl, or the conversion throws before the reader is closed.
                record.Count = CLng(myReader.GetValue(0))
                record.Label = CStr(myReader.GetValue(1))
                record.Title = CStr(myReader.GetValue(2))
                record.Scale = CDbl(myReader.GetValue(3))
                record.Ratio = CDbl(myReader.GetValue(4))
                record.Speed = CDbl(myReader.GetValue(5))
                record.Angle = CDbl(myReader.GetValue(6))
                record.Delay = CDbl(myReader.GetValue(7))
                record.Weight = CDbl(myReader.GetValue(8))
            End If
            myReader.Close()
            Return record
        End Function
#End Region

#Region "创建方法"
        ''' <summary>
        ''' Inserts one record using eight bound parameters for Label, Title and the six numeric
        ''' fields. Count is not sent. The method returns True only when the server reports at least
        ''' one affected row.
        ''' </summary>
        Public Shared Function InsertRecord(recordObject As Object) As Boolean
            Dim myCmd As MySqlCommand, myConn As MySqlConnection, strSQL As String
            Dim item As Controls.InitState
            strSQL = GetResourceString(42550)
            ' The parameter names come from resource strings and must match the placeholders in
            ' the statement text. The array order matters because values are assigned by index
            ' below.
            Dim myParameters() As MySqlParameter = {
                New MySqlParameter(GetResourceString(40068), MySqlDbType.VarString),
                New MySqlParameter(GetResourceString(38288), MySqlDbType.VarString),
                New MySqlParameter(GetResourceString(42778), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42792), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42806), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42820), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42834), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42848), MySqlDbType.Decimal)}
            myConn = Application2.AppState.ddt.GetFirstValue()
            myCmd = New MySqlCommand(strSQL, myConn)
            If Not myParameters Is Nothing Then
                myCmd.Parameters.AddRange(myParameters)
            End If
            ' CType throws here if recordObject is not an InitState, before anything is executed.
            item = CType(recordObject, Controls.InitState)
            ' Values can be set after AddRange because the command's collection holds these same
            ' parameter objects.
            myParameters(0).Value = item.Label
            myParameters(1).Value = item.Title
            myParameters(2).Value = item.Scale
            myParameters(3).Value = item.Ratio
            myParameters(4).Value = item.Speed
            myParameters(5).Value = item.Angle
            myParameters(6).Value = item.Delay
            myParameters(7).Value = item.Weight
            If myCmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
#End Region

#Region "修改方法"
        ''' <summary>
        ''' Updates the row chosen by item.Count, using the same eight parameters as InsertRecord.
        ''' It returns False when no row was affected, for example when no row has that Count.
        ''' </summary>
        Public Shared Function UpdateRecord(recordObject As Object) As Boolean
            Dim myCmd As MySqlCommand, myConn As MySqlConnection, strSQL As String
            Dim item As Controls.InitState
            item = CType(recordObject, Controls.InitState)
            ' Count is appended to the statement as plain digits, so a Count of 7 ends the text
            ' with "7".
            strSQL = GetResourceString(42862) & CStr(item.Count)
            Dim myParameters() As MySqlParameter = {
                New MySqlParameter(GetResourceString(40068), MySqlDbType.VarString),
                New MySqlParameter(GetResourceString(38288), MySqlDbType.VarString),
                New MySqlParameter(GetResourceString(42778), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42792), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42806), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42820), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42834), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42848), MySqlDbType.Decimal)}
            myConn = Application2.AppState.ddt.GetFirstValue()
            myCmd = New MySqlCommand(strSQL, myConn)
            If Not myParameters Is Nothing Then
                myCmd.Parameters.AddRange(myParameters)
            End If
            myParameters(0).Value = item.Label
            myParameters(1).Value = item.Title
            myParameters(2).Value = item.Scale
            myParameters(3).Value = item.Ratio
            myParameters(4).Value = item.Speed
            myParameters(5).Value = item.Angle
            myParameters(6).Value = item.Delay
            myParameters(7).Value = item.Weight
            If myCmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Combines both styles: Label and Title are escaped directly into the statement text, and
        ''' all eight fields, including Label and Title again, are also bound as parameters. It
        ''' returns True when at least one row is affected.
        ''' </summary>
        Public Shared Function SaveRecordWithParameters(recordObject As Object) As Boolean
            Dim myCmd As MySqlCommand, myConn As MySqlConnection, strSQL As String
            Dim item As Controls.InitState
            item = CType(recordObject, Controls.InitState)
            strSQL = GetResourceString(43096) & MySqlHelper.EscapeString(CStr(item.Label)) & GetResourceString(20810) & MySqlHelper.EscapeString(CStr(item.Title)) & GetResourceString(4328)
            Dim myParameters() As MySqlParameter = {
                New MySqlParameter(GetResourceString(40068), MySqlDbType.VarString),
                New MySqlParameter(GetResourceString(38288), MySqlDbType.VarString),
                New MySqlParameter(GetResourceString(42778), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42792), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42806), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42820), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42834), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(42848), MySqlDbType.Decimal)}
            myConn = Application2.AppState.ddt.GetFirstValue()
            myCmd = New MySqlCommand(strSQL, myConn)
            If Not myParameters Is Nothing Then
                myCmd.Parameters.AddRange(myParameters)
            End If
            myParameters(0).Value = item.Label
            myParameters(1).Value = item.Title
            myParameters(2).Value = item.Scale
            myParameters(3).Value = item.Ratio
            myParameters(4).Value = item.Speed
            myParameters(5).Value = item.Angle
            myParameters(6).Value = item.Delay
            myParameters(7).Value = item.Weight
            If myCmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
#End Region

#Region "删除方法"
        ''' <summary>
        ''' Runs the statement built from id and returns True only when at least one row was
        ''' affected. Zero affected rows, such as for an id with no match, gives False.
        ''' </summary>
        Public Shared Function DeleteById(id As Long) As Boolean
            Dim myCmd As MySqlCommand, myConn As MySqlConnection, strSQL As String
            strSQL = GetResourceString(43338) & CStr(id)
            myConn = Application2.AppState.ddt.GetFirstValue()
            myCmd = New MySqlCommand(strSQL, myConn)
            If myCmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
#End Region

#Region "执行方法"
        ''' <summary>
        ''' Uses the same statement prefix as RunCommand but passes two escaped values separated by
        ''' the resource text. It returns True when the server reports at least one affected row.
        ''' </summary>
        Public Shared Function RunStoredQuery(firstValue As Object, secondValue As Object) As Boolean
            Dim myCmd As MySqlCommand, myConn As MySqlConnection, strSQL As String
            strSQL = GetResourceString(43396) & MySqlHelper.EscapeString(CStr(firstValue)) & GetResourceString(20810) & MySqlHelper.EscapeString(CStr(secondValue)) & GetResourceString(4328)
            myConn = Application2.AppState.ddt.GetFirstValue()
            myCmd = New MySqlCommand(strSQL, myConn)
            If myCmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Single-argument form of RunStoredQuery that shares its prefix and closing text. A
        ''' statement that affects no rows returns False even when it succeeds.
        ''' </summary>
        Public Shared Function RunCommand(value As Object) As Boolean
            Dim myCmd As MySqlCommand, myConn As MySqlConnection, strSQL As String
            strSQL = GetResourceString(43396) & MySqlHelper.EscapeString(CStr(value)) & GetResourceString(4328)
            myConn = Application2.AppState.ddt.GetFirstValue()
            myCmd = New MySqlCommand(strSQL, myConn)
            If myCmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
#End Region

        ''' <summary>
        ''' Shared, yet the constructor calls it, so the startup step runs again each time an
        ''' instance is created.
        ''' </summary>
        Friend Shared Sub InitializeDatabase()
            Startup2.Bootstrapper.Initialize()
        End Sub

        ''' <summary>
        ''' Every SQL fragment and parameter name in this class comes through this lookup. The
        ''' result is passed through CStr, so the lookup may return any value that converts to a
        ''' String.
        ''' </summary>
        Friend Shared Function GetResourceString(id As Integer) As String
            Return CStr(Localization3.ResourceLookup.GetString(id))
        End Function

    End Class
End Namespace
