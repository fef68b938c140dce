' Runs MySQL queries and commands for the rest of the program and turns their results into string
' arrays, booleans, strings, DataTables or a dk.DataRecord. Every method takes the shared
' connection from Application2.AppState.ddt.GetFirstValue() and builds its own command on it. Its
' SQL text, table name and parameter names come from GetResourceString. Caller values are either
' passed through EscapeValue and concatenated between resource fragments, or bound as named
' MySqlParameters. Only FillDataTable goes through a data adapter; the reader and non-query
' methods need the connection already open, and each closes its reader before returning so the
' connection is free for the next call.
Imports MySql.Data.MySqlClient

Namespace DataLayer
    Friend Class DataAccess16

        ''' <summary>
        ''' Copies column 0 of every returned row into ydcells, growing the array by one slot per
        ''' row, and returns True only when the query returned rows. Because ReDim Preserve sets the
        ''' length to i + 1, a caller array of length 5 comes back with length 2 after two rows,
        ''' keeping its first two slots overwritten. When there are no rows, ydcells is left exactly
        ''' as the caller passed it.
        ''' </summary>
        Public Shared Function ReadRowValues(ByRef ydcells As String()) As Boolean
            Dim comm As MySqlCommand
            Dim conn As MySqlConnection
            Dim reader As MySqlDataReader
            Dim ab As Boolean
            Dim i As Int64
            Dim sql As String

            conn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = GetResourceString(52600)
            comm = New MySqlCommand(sql, conn)
            reader = comm.ExecuteReader
            ' Starting at -1 makes the first increment give index 0, so after n rows i equals n -
            ' 1 and the array length equals n.
            i = -1
            Try
            If reader.HasRows Then
                Do While reader.Read
                    i = i + 1
                    ReDim Preserve ydcells(i)
                    ydcells(i) = CStr(reader.GetValue(0))
                Loop
                reader.Close()
                ab = True
            Else
                reader.Close()
                ab = False
            End If
            Finally
                ' Runs on every path, including a failed CStr on a row value, so the reader is
                ' closed even when the loop throws.
                reader.Close()
            End Try

            Return ab
        End Function

        ''' <summary>
        ''' Takes both the query and the name of the result table from resources and hands them to
        ''' FillDataTable.
        ''' </summary>
        Public Shared Function GetDataTable() As DataTable
            Dim mysqlconn As MySqlConnection
            Dim dt As System.Data.DataTable
            Dim str As String
            Dim sql As String

            mysqlconn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = GetResourceString(52664)
            str = GetResourceString(14102)
            dt = FillDataTable(sql, str, mysqlconn)
            Return dt
        End Function

        ''' <summary>
        ''' The argument named com holds the command text and the one named sql holds the table name
        ''' used inside the DataSet. The adapter opens the connection itself if it is closed and
        ''' returns it to that state afterwards.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal com As Object, ByVal sql As Object, ByVal conn As Object) As System.Data.DataTable
            Dim cmd As MySqlCommand
            Dim da As MySqlDataAdapter
            Dim ds As DataSet
            Dim dt As System.Data.DataTable
            Dim MQL As String

            da = New MySqlDataAdapter
            ds = New DataSet
            ' Created up front so that a failed Fill still leaves an empty table to return rather
            ' than Nothing.
            dt = New System.Data.DataTable
            MQL = CStr(com)
            cmd = New MySqlCommand(MQL, CType(conn, MySqlConnection))
            Try
                da.SelectCommand = cmd
                da.Fill(ds, CStr(sql))
                dt = ds.Tables(CStr(sql))
                Return dt
            Catch ex As Exception
                ' Errors are shown to the user and swallowed, so callers cannot tell a failed
                ' query from one that returned no rows.
                Call MsgBox(ex.ToString)
            End Try
            Return dt
        End Function

        ''' <summary>
        ''' True when the query returns at least one row. The id is appended as a number with no
        ''' escaping, since Long converts to digits only.
        ''' </summary>
        Public Shared Function ExistsById(ByVal id As Long) As Boolean
            Dim cmd As MySqlCommand
            Dim conn As MySqlConnection
            Dim reader As MySqlDataReader
            Dim exist As Boolean
            Dim sql As String

            conn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = GetResourceString(52810) & id
            cmd = New MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            If reader.Read Then
                reader.Close()
                exist = True
            Else
                reader.Close()
                exist = False
            End If
            Return exist
        End Function

        ''' <summary>
        ''' Returns True when the statement produces at least one row. It uses the same leading
        ''' fragment as HasMatchingRecord, with a second escaped value and a further fragment
        ''' spliced in before the shared closing fragment.
        ''' </summary>
        Public Shared Function SaveRecord(ByVal firstValue As Object, ByVal secondValue As Object) As Boolean
            Dim cmd As MySqlCommand
            Dim conn As MySqlConnection
            Dim reader As MySqlDataReader
            Dim exist As Boolean
            Dim sql As String

            conn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = GetResourceString(52872) & EscapeValue(firstValue) & GetResourceString(52944) & EscapeValue(secondValue) & GetResourceString(4328)
            cmd = New MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            If reader.Read Then
                reader.Close()
                exist = True
            Else
                reader.Close()
                exist = False
            End If
            Return exist
        End Function

        ''' <summary>
        ''' Returns True when the query built from the escaped value returns at least one row; only
        ''' the first row is checked.
        ''' </summary>
        Public Shared Function HasMatchingRecord(ByVal namer As Object) As Boolean
            Dim cmd As MySqlCommand
            Dim conn As MySqlConnection
            Dim reader As MySqlDataReader
            Dim exist As Boolean
            Dim sql As String

            conn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = GetResourceString(52872) & EscapeValue(namer) & GetResourceString(4328)
            cmd = New MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            If reader.Read Then
                reader.Close()
                exist = True
            Else
                reader.Close()
                exist = False
            End If
            Return exist
        End Function

        ''' <summary>
        ''' Returns column 0 of the first row as a string, or an empty string when there is no row,
        ''' so "" also covers a missing record.
        ''' </summary>
        Public Shared Function GetRecordName(ByVal myname As Object) As String
            Dim mysqlcomm As MySqlCommand
            Dim mysqlconn As MySqlConnection
            Dim reader As MySqlDataReader
            Dim sql As String
            Dim value As String

            mysqlconn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = GetResourceString(52970) & EscapeValue(myname) & GetResourceString(4328)
            mysqlcomm = New MySqlCommand(sql, mysqlconn)
            reader = mysqlcomm.ExecuteReader
            If reader.Read Then
                ' The value is captured before Close because a closed reader can no longer be
                ' read.
                Dim firstValue As Object = reader.GetValue(0)
                reader.Close()
                value = CStr(firstValue)
            Else
                reader.Close()
                value = ""
            End If
            Return value
        End Function

        ''' <summary>
        ''' Same flow as GetRecordName with a different query prefix: the first row's column 0 as
        ''' text, or "" when nothing matches.
        ''' </summary>
        Public Shared Function GetRecordText(ByVal myname As Object) As String
            Dim mysqlcomm As MySqlCommand
            Dim mysqlconn As MySqlConnection
            Dim reader As MySqlDataReader
            Dim sql As String
            Dim value As String

            mysqlconn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = GetResourceString(53042) & EscapeValue(myname) & GetResourceString(4328)
            mysqlcomm = New MySqlCommand(sql, mysqlconn)
            reader = mysqlcomm.ExecuteReader
            If reader.Read Then
                Dim firstValue As Object = reader.GetValue(0)
                reader.Close()
                value = CStr(firstValue)
            Else
                reader.Close()
                value = ""
            End If
            Return value
        End Function

        ''' <summary>
        ''' Fills a dk.DataRecord from the first row by column position, so the query's select list
        ''' must keep exactly this order of 13 columns. With no row, the caller gets a new record
        ''' with its default field values.
        ''' </summary>
        Public Shared Function MapRecord(ByVal myname As Object) As dk.DataRecord
            Dim mysqlcomm As MySqlCommand
            Dim mysqlconn As MySqlConnection
            Dim reader As MySqlDataReader
            Dim kudparam As dk.DataRecord
            Dim sql As String

            kudparam = New dk.DataRecord
            mysqlconn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = GetResourceString(20468) & EscapeValue(myname) & GetResourceString(4328)
            mysqlcomm = New MySqlCommand(sql, mysqlconn)
            reader = mysqlcomm.ExecuteReader
            Try
            If reader.Read Then
                kudparam.Id = CLng(reader.GetValue(0))
                kudparam.Name = CStr(reader.GetValue(1))
                kudparam.uta = CStr(reader.GetValue(2))
                kudparam.utb = CStr(reader.GetValue(3))
                kudparam.utc = CStr(reader.GetValue(4))
                kudparam.utd = CStr(reader.GetValue(5))
                kudparam.ute = CStr(reader.GetValue(6))
                kudparam.utf = CStr(reader.GetValue(7))
                kudparam.utg = CStr(reader.GetValue(8))
                kudparam.uth = CStr(reader.GetValue(9))
                kudparam.SchemeCode = CStr(reader.GetValue(10))
                ' The two rounding columns are read as Double; the write methods send the same
                ' fields as Decimal parameters.
                kudparam.ScoreRounding = CDbl(reader.GetValue(11))
                kudparam.ChargeRounding = CDbl(reader.GetValue(12))
                reader.Close()
                ' Returning inside Try still runs the Finally block, so the reader is closed on
                ' both branches and on a failed conversion.
                Return kudparam
            Else
                reader.Close()
                Return kudparam
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Binds the twelve record fields to named parameters and returns True when the statement
        ''' affects at least one row. The parameter names come from resources and must match the
        ''' placeholders in the statement text.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal mypar As Object) As Boolean
            Dim comm As MySqlCommand
            Dim conn As MySqlConnection
            Dim sql As String, pars() As MySqlParameter

            sql = GetResourceString(53114)
            pars = New MySqlParameter() {
                New MySqlParameter(GetResourceString(19518), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53440), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53454), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(19546), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53468), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53482), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53496), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(19560), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(19576), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53510), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53524), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(53538), MySqlDbType.Decimal)}
            conn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            comm = New MySqlCommand(sql, conn)
            '把已创建有名字类型的参数赋于 SqlCommand 对象
            If pars IsNot Nothing Then
                comm.Parameters.AddRange(pars)
            End If
            ' Id is not sent. Index 0 starts at Name, and only ScoreRounding and ChargeRounding go out as Decimal.
            pars(0).Value = CType(mypar, dk.DataRecord).Name
            ' The array elements are the same objects added to comm.Parameters, so assigning
            ' values after AddRange still reaches the command.
            pars(1).Value = CType(mypar, dk.DataRecord).uta
            pars(2).Value = CType(mypar, dk.DataRecord).utb
            pars(3).Value = CType(mypar, dk.DataRecord).utc
            pars(4).Value = CType(mypar, dk.DataRecord).utd
            pars(5).Value = CType(mypar, dk.DataRecord).ute
            pars(6).Value = CType(mypar, dk.DataRecord).utf
            pars(7).Value = CType(mypar, dk.DataRecord).utg
            pars(8).Value = CType(mypar, dk.DataRecord).uth
            pars(9).Value = CType(mypar, dk.DataRecord).SchemeCode
            pars(10).Value = CType(mypar, dk.DataRecord).ScoreRounding
            pars(11).Value = CType(mypar, dk.DataRecord).ChargeRounding
            Return comm.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' Uses the same twelve parameter names, types and field order as UpdateRecord, so any
        ''' change to one list has to be made to the other.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal mypar As Object) As Boolean
            Dim comm As MySqlCommand
            Dim conn As MySqlConnection
            Dim sql As String, pars() As MySqlParameter

            ' Name goes into the SQL text in escaped form and is also bound as parameter 0.
            sql = GetResourceString(53552) & EscapeValue(CType(mypar, dk.DataRecord).Name) & GetResourceString(4328)
            pars = New MySqlParameter() {
                New MySqlParameter(GetResourceString(19518), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53440), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53454), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(19546), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53468), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53482), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53496), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(19560), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(19576), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53510), MySqlDbType.VarChar),
                New MySqlParameter(GetResourceString(53524), MySqlDbType.Decimal),
                New MySqlParameter(GetResourceString(53538), MySqlDbType.Decimal)}
            conn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            comm = New MySqlCommand(sql, conn)
            '把已创建有名字类型的参数赋于 SqlCommand 对象
            If pars IsNot Nothing Then
                comm.Parameters.AddRange(pars)
            End If
            pars(0).Value = CType(mypar, dk.DataRecord).Name
            pars(1).Value = CType(mypar, dk.DataRecord).uta
            pars(2).Value = CType(mypar, dk.DataRecord).utb
            pars(3).Value = CType(mypar, dk.DataRecord).utc
            pars(4).Value = CType(mypar, dk.DataRecord).utd
            pars(5).Value = CType(mypar, dk.DataRecord).ute
            pars(6).Value = CType(mypar, dk.DataRecord).utf
            pars(7).Value = CType(mypar, dk.DataRecord).utg
            pars(8).Value = CType(mypar, dk.DataRecord).uth
            pars(9).Value = CType(mypar, dk.DataRecord).SchemeCode
            pars(10).Value = CType(mypar, dk.DataRecord).ScoreRounding
            pars(11).Value = CType(mypar, dk.DataRecord).ChargeRounding
            ' True only when the statement affects at least one row.
            Return comm.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' Removes by the escaped value and returns True only when at least one row was affected; a
        ''' value that matches nothing gives False.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal daw As Object) As Boolean
            Dim comm As MySqlCommand
            Dim conn As MySqlConnection
            Dim sql As String

            sql = GetResourceString(53890) & EscapeValue(daw) & GetResourceString(4328)
            conn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            comm = New MySqlCommand(sql, conn)
            Return comm.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' Same flow as ReadRowValues, differing only in the query it runs: column 0 of each row
        ''' into ydcells, True when rows exist, caller array untouched otherwise.
        ''' </summary>
        Public Shared Function ReadAllRows(ByRef ydcells As String()) As Boolean
            Dim comm As MySqlCommand
            Dim conn As MySqlConnection
            Dim reader As MySqlDataReader
            Dim ab As Boolean
            Dim i As Int64
            Dim sql As String

            conn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
            sql = GetResourceString(37390)
            comm = New MySqlCommand(sql, conn)
            reader = comm.ExecuteReader
            i = -1
            Try
            If reader.HasRows Then
                Do While reader.Read
                    i = i + 1
                    ReDim Preserve ydcells(i)
                    ydcells(i) = CStr(reader.GetValue(0))
                Loop
                reader.Close()
                ab = True
            Else
                reader.Close()
                ab = False
            End If
            Finally
                reader.Close()
            End Try

            Return ab
        End Function

        ''' <summary>
        ''' Every SQL fragment, table name and parameter name in this class passes through here, so
        ''' editing a resource entry changes the SQL that is sent.
        ''' </summary>
        Private Shared Function GetResourceString(ByVal id As Integer) As String
            Return CStr(Localization3.ResourceLookup.GetString(id))
        End Function

        ''' <summary>
        ''' Turns Nothing into an empty string, since CStr(Nothing) gives Nothing. Otherwise
        ''' MySqlHelper.EscapeString backslash-escapes quotes and similar characters so the text can
        ''' sit between the resource fragments.
        ''' </summary>
        Private Shared Function EscapeValue(ByVal value As Object) As String
            Dim text As String = CStr(value)
            If text Is Nothing Then
                Return ""
            End If
            Return MySqlHelper.EscapeString(text)
        End Function

    End Class
End Namespace
