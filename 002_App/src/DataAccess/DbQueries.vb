Imports MySql.Data.MySqlClient
Imports Application2
Imports Configuration
Imports Localization3
Imports Startup2
Imports App.Models
Imports z

Namespace DataAccess
Partial Friend Class DbQueries

    ''' <summary>
    ''' Creating an instance reruns the shared Initialize and then hands the new object to
    ''' AttachInstance.
    ''' </summary>
    Public Sub New()
        Initialize()
        AttachInstance(Me)
    End Sub

    ''' <summary>
    ''' Fills net with column 0 of every row a date-bounded query returns, and reports whether any
    ''' row came back. The two Object arguments must be DateTimePickers, or the CType casts throw
    ''' before any SQL runs.
    ''' </summary>
    Public Shared Function ReadRowsIntoArray(ByRef net() As String, 查詢起始時間 As Object, 查詢結束時間 As Object) As Boolean
        Dim comm As MySqlCommand
        Dim conn As MySqlConnection
        Dim Reader As MySqlDataReader

        Dim out As Boolean

        Dim count As Long

        Dim sql As String

        Dim st() As String
        Dim hasrows As Boolean

        ' ExecuteReader below needs this connection already open. With MySQL, only one reader may
        ' be open on a connection at a time, which is why every path closes its reader.
        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

        ' Five slots: fragment, formatted first picker, fragment, formatted second picker,
        ' fragment.
        ReDim st(4)

        st(0) = GetResourceString(16340)
        st(1) = Format(CType(查詢起始時間, DateTimePicker).Value, GetResourceString(16046))
        st(2) = GetResourceString(16446)
        st(3) = Format(CType(查詢結束時間, DateTimePicker).Value, GetResourceString(16046))
        st(4) = GetResourceString(16464)

        sql = String.Concat(st)

        comm = New MySqlCommand(sql, conn)

        Reader = comm.ExecuteReader()

        ' Starting at -1 lets the first Read bump count to index 0.
        count = -1
        ' This ReDim runs before the row check, so on an empty result the caller still gets a
        ' one-element array holding Nothing, together with False.
        ReDim net(0)

        hasrows = Reader.HasRows

        If hasrows Then
            Try
                Do While Reader.Read
                    count += 1
                    ' The array grows by one per row while keeping earlier entries. With three
                    ' rows, count runs 0, 1, 2 and net ends as net(0..2).
                    ReDim Preserve net(count)
                    ' CStr throws on a DBNull value. The Finally still closes the reader, and the
                    ' exception reaches the caller.
                    net(count) = CStr(Reader.GetValue(0))
                Loop
            Finally
                Reader.Close()
            End Try
            out = True
        Else
            Reader.Close()
            out = False
        End If

        Return out

    End Function

    ''' <summary>
    ''' Works the same way as ReadRowsIntoArray, but first places one escaped value ahead of the two
    ''' dates in the SQL. Column 0 of each row lands in the ByRef array, and the result is True only
    ''' when rows came back.
    ''' </summary>
    Public Shared Function ExecuteQueryAndFill(ByVal 當前快遞單號 As Object,
                            ByRef 快遞出賬狀態單號 As String(),
                            查詢起始時間 As Object,
                            查詢結束時間 As Object) As Boolean

        Dim comm As MySqlCommand
        Dim conn As MySqlConnection
        Dim Reader As MySqlDataReader

        Dim out As Boolean

        Dim count As Long

        Dim sql As String

        Dim st() As String
        Dim hasrows As Boolean

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

        ReDim st(6)

        ' Seven slots: fragment, escaped value, fragment, first date, fragment, second date,
        ' closing fragment.
        st(0) = GetResourceString(16472)
        st(1) = EscapeValue(當前快遞單號)
        st(2) = GetResourceString(16574)
        st(3) = Format(CType(查詢起始時間, DateTimePicker).Value, GetResourceString(16046))
        st(4) = GetResourceString(16446)
        st(5) = Format(CType(查詢結束時間, DateTimePicker).Value, GetResourceString(16046))
        st(6) = GetResourceString(16464)

        sql = String.Concat(st)

        comm = New MySqlCommand(sql, conn)

        Reader = comm.ExecuteReader()

        count = -1
        ' As in ReadRowsIntoArray, an empty result leaves a single Nothing element rather than an
        ' empty array.
        ReDim 快遞出賬狀態單號(0)

        hasrows = Reader.HasRows

        If hasrows Then
            Try
                Do While Reader.Read
                    count += 1
                    ReDim Preserve 快遞出賬狀態單號(count)
                    快遞出賬狀態單號(count) = CStr(Reader.GetValue(0))
                Loop
            Finally
                Reader.Close()
            End Try
            out = True
        Else
            Reader.Close()
            out = False
        End If

        Return out

    End Function

    ''' <summary>
    ''' Returns a DataTable for a query bounded only by the two picker dates. The name from fragment
    ''' 14102 is shared with the other table queries.
    ''' </summary>
    Public Shared Function GetDataTableByQuery(ByVal 查詢起始時間 As Object, ByVal 查詢結束時間 As Object) As DataTable

        Dim conn As MySqlConnection
        Dim table As DataTable
        Dim tableName As String
        Dim sql As String
        Dim st() As String

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

        ReDim st(4)

        ' Fragment 16446 sits between the two dates here, the same joiner the reader methods use.
        st(0) = GetResourceString(16620)
        st(1) = Format(CType(查詢起始時間, DateTimePicker).Value, GetResourceString(16046))
        st(2) = GetResourceString(16446)
        st(3) = Format(CType(查詢結束時間, DateTimePicker).Value, GetResourceString(16046))
        st(4) = GetResourceString(4328)

        sql = String.Concat(st)

        tableName = GetResourceString(14102)

        table = LoadDataTableFromAdapter(sql, tableName, conn)

        Return table

    End Function

    ''' <summary>
    ''' Same shape as GetDataTableByQuery, but one escaped value comes before the dates. The SQL
    ''' opens with a different fragment and uses a different joiner before the first date.
    ''' </summary>
    Public Shared Function GetDataTableWithFilter(ByVal 條件 As Object, ByVal 查詢起始時間 As Object, ByVal 查詢結束時間 As Object) As DataTable

        Dim conn As MySqlConnection
        Dim table As DataTable
        Dim tableName As String
        Dim sql As String
        Dim st() As String

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

        ReDim st(6)

        st(0) = GetResourceString(16944)
        ' A Nothing argument becomes empty text inside EscapeValue rather than throwing.
        st(1) = EscapeValue(條件)
        st(2) = GetResourceString(17252)
        st(3) = Format(CType(查詢起始時間, DateTimePicker).Value, GetResourceString(16046))
        st(4) = GetResourceString(16446)
        st(5) = Format(CType(查詢結束時間, DateTimePicker).Value, GetResourceString(16046))
        st(6) = GetResourceString(4328)

        sql = String.Concat(st)

        tableName = GetResourceString(14102)

        table = LoadDataTableFromAdapter(sql, tableName, conn)

        Return table

    End Function

    ''' <summary>
    ''' Builds the same slot layout as GetDataTableWithFilter with its own opening fragment and
    ''' joiner. It fills the table under the same shared name.
    ''' </summary>
    Public Shared Function GetDataTableForRange(ByVal 條件 As Object, ByVal 查詢起始時間 As Object, ByVal 查詢結束時間 As Object) As DataTable

        Dim conn As MySqlConnection
        Dim table As DataTable
        Dim tableName As String
        Dim sql As String
        Dim st() As String

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

        ReDim st(6)

        st(0) = GetResourceString(17296)
        st(1) = EscapeValue(條件)
        st(2) = GetResourceString(17616)
        st(3) = Format(CType(查詢起始時間, DateTimePicker).Value, GetResourceString(16046))
        st(4) = GetResourceString(16446)
        st(5) = Format(CType(查詢結束時間, DateTimePicker).Value, GetResourceString(16046))
        st(6) = GetResourceString(4328)

        sql = String.Concat(st)

        tableName = GetResourceString(14102)

        table = LoadDataTableFromAdapter(sql, tableName, conn)

        Return table

    End Function

    ''' <summary>
    ''' Needs no dates: the SQL is just an opening fragment, the escaped value and the closing
    ''' fragment 4328.
    ''' </summary>
    Public Shared Function GetDataTableSimple(ByVal 條件 As Object) As DataTable

        Dim conn As MySqlConnection
        Dim table As DataTable
        Dim tableName As String
        Dim sql As String

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

        sql = GetResourceString(17664) & EscapeValue(條件) & GetResourceString(4328)

        tableName = GetResourceString(14102)

        table = LoadDataTableFromAdapter(sql, tableName, conn)

        Return table

    End Function

    ''' <summary>
    ''' Runs any SELECT text through a MySqlDataAdapter and returns the filled table. It never
    ''' returns Nothing: on any failure it shows the exception text in a message box and returns the
    ''' empty DataTable created at the start.
    ''' </summary>
    Public Shared Function LoadDataTableFromAdapter(ByVal 查詢語句 As Object, ByVal 表名 As Object, ByVal 連接 As Object) As DataTable

        Dim comm As MySqlCommand
        Dim adapter As MySqlDataAdapter
        Dim ds As DataSet
        Dim table As DataTable
        Dim out As DataTable = Nothing
        Dim sql As String

        adapter = New MySqlDataAdapter()
        ds = New DataSet()
        ' This empty table is the fallback result. It is replaced only when Fill succeeds.
        table = New DataTable()

        sql = CStr(查詢語句)

        comm = New MySqlCommand(sql, CType(連接, MySqlConnection))

        Try
            adapter.SelectCommand = comm
            ' Fill creates a DataSet table under the given name. The lookup on the next line uses
            ' that same name, so it finds the table.
            adapter.Fill(ds, CStr(表名))
            table = ds.Tables(CStr(表名))
            out = table
        Catch ex As Exception
            ' The error is reported modally and then swallowed, so callers cannot tell a failure
            ' from a query with no rows.
            MsgBox(ex.ToString(), MsgBoxStyle.OkOnly)
            out = table
        End Try

        Return out

    End Function

    ''' <summary>
    ''' Reads one summary row for a date range narrowed by an escaped value into a ChartDataRecord.
    ''' Every exception is swallowed, and the caller gets whatever fields were set before the
    ''' failure, or a default record.
    ''' </summary>
    Public Shared Function LoadLookupResult(ByVal 條件 As Object, ByVal 查詢起始時間 As Object, ByVal 查詢結束時間 As Object) As ChartDataRecord

        Dim comm As MySqlCommand
        Dim conn As MySqlConnection
        Dim Reader As MySqlDataReader = Nothing

        Dim out As New ChartDataRecord

        Dim sql As String

        Try
            conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

            ' Here the dates come first and the escaped value follows fragment 18108, the reverse
            ' of the filter-table methods.
            Dim st(6) As String

            st(0) = GetResourceString(17970)
            st(1) = Format(CType(查詢起始時間, DateTimePicker).Value, GetResourceString(16046))
            st(2) = GetResourceString(16446)
            st(3) = Format(CType(查詢結束時間, DateTimePicker).Value, GetResourceString(16046))
            st(4) = GetResourceString(18108)
            st(5) = EscapeValue(條件)
            st(6) = GetResourceString(4328)

            sql = String.Concat(st)

            comm = New MySqlCommand(sql, conn)

            ' If anything before this line throws, Reader is still Nothing. The Close in the
            ' handler then throws too, and the inner empty Catch absorbs it.
            Reader = comm.ExecuteReader

            If Reader.Read Then
                ' If column 1 is DBNull, CDbl throws after CurrentValue is already set. The record
                ' returned from the handler then carries CurrentValue but a default PreviousValue.
                out.CurrentValue = Reader.GetInt32(0)
                ' Column 0 must be an integer column for GetInt32. Column 1 goes through CDbl, so
                ' any numeric or numeric-text value is accepted.
                out.PreviousValue = CDbl(Reader.GetValue(1))
                Reader.Close()
                Return out
            End If

            ' No row means the record keeps its default field values.
            Reader.Close()
            Return out
        Catch ex As Exception
            Try
                Reader.Close()
            Catch ex2 As Exception
            End Try
            Return out
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as LoadLookupResult without the extra value. It reads three columns, adding
    ''' AverageValue from column 2.
    ''' </summary>
    Public Shared Function LoadLookupPair(ByVal 查詢起始時間 As Object, ByVal 查詢結束時間 As Object) As ChartDataRecord

        Dim comm As MySqlCommand
        Dim conn As MySqlConnection
        Dim Reader As MySqlDataReader = Nothing

        Dim out As New ChartDataRecord

        Dim sql As String

        Try
            conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

            Dim st(4) As String

            st(0) = GetResourceString(18136)
            st(1) = Format(CType(查詢起始時間, DateTimePicker).Value, GetResourceString(16046))
            st(2) = GetResourceString(16446)
            st(3) = Format(CType(查詢結束時間, DateTimePicker).Value, GetResourceString(16046))
            st(4) = GetResourceString(4328)

            sql = String.Concat(st)

            comm = New MySqlCommand(sql, conn)

            Reader = comm.ExecuteReader

            ' The fields are set one by one, so a failing cast on column 2 leaves CurrentValue and
            ' PreviousValue set but AverageValue at its default.
            If Reader.Read Then
                out.CurrentValue = Reader.GetInt32(0)
                out.PreviousValue = CDbl(Reader.GetValue(1))
                out.AverageValue = CDbl(Reader.GetValue(2))
                Reader.Close()
                Return out
            End If

            Reader.Close()
            Return out
        Catch ex As Exception
            Try
                Reader.Close()
            Catch ex2 As Exception
            End Try
            Return out
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the query built around the escaped value yields at least one row. Read is
    ''' used instead of HasRows, and its result alone decides the answer.
    ''' </summary>
    Public Shared Function HasRowsForQuery(ByVal 當前快遞單號 As Object) As Boolean

        Dim conn As MySqlConnection
        Dim comm As MySqlCommand
        Dim sql As String
        Dim reader As MySqlDataReader
        Dim same As Boolean
        Dim hasrows As Boolean

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

        sql = GetResourceString(18304) & EscapeValue(當前快遞單號) & GetResourceString(4328)

        comm = New MySqlCommand(sql, conn)
        reader = comm.ExecuteReader
        hasrows = reader.Read

        If hasrows Then
            reader.Close()
            same = True
        Else
            reader.Close()
            same = False
        End If

        Return same

    End Function

    ''' <summary>
    ''' Uses the same opening fragment 18304 as HasRowsForQuery and differs only in the closing
    ''' fragment 18368. It answers whether that variant returns a row.
    ''' </summary>
    Public Shared Function HasRecord(ByVal 當前快遞單號 As Object) As Boolean

        Dim comm As MySqlCommand
        Dim conn As MySqlConnection
        Dim reader As MySqlDataReader
        Dim out As Boolean
        Dim sql As String
        Dim hasrows As Boolean

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

        sql = GetResourceString(18304) & EscapeValue(當前快遞單號) & GetResourceString(18368)

        comm = New MySqlCommand(sql, conn)

        reader = comm.ExecuteReader

        hasrows = reader.Read

        If hasrows Then
            reader.Close()
            out = True
        Else
            reader.Close()
            out = False
        End If

        Return out

    End Function

    ''' <summary>
    ''' Another variant of the 18304 query, ending with fragment 18404 instead.
    ''' </summary>
    Public Shared Function HasRecordWithKey(ByVal 當前快遞單號 As Object) As Boolean

        Dim comm As MySqlCommand
        Dim conn As MySqlConnection
        Dim reader As MySqlDataReader
        Dim out As Boolean
        Dim sql As String
        Dim hasrows As Boolean

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)

        sql = GetResourceString(18304) & EscapeValue(當前快遞單號) & GetResourceString(18404)

        comm = New MySqlCommand(sql, conn)

        reader = comm.ExecuteReader

        hasrows = reader.Read

        If hasrows Then
            reader.Close()
            out = True
        Else
            reader.Close()
            out = False
        End If

        Return out

    End Function

    ''' <summary>
    ''' Loads one record, chosen by the escaped value, into a TimingState. Columns 0 to 24 map in a
    ''' fixed order onto the properties. ResourceValueC and FifthCapturedAt are never read here, so
    ''' they keep their defaults.
    ''' </summary>
    Public Shared Function LoadRecordData(ByVal 單號 As Object) As TimingState

        Dim command As MySqlCommand
        Dim sql As String
        Dim cn As MySqlConnection
        Dim dr As MySqlDataReader

        Dim out As New TimingState

        cn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)
        ' Unlike the other methods, the closing fragment 4328 ends this SELECT with no date
        ' bounds.
        sql = GetResourceString(18436) & EscapeValue(單號) & GetResourceString(4328)
        command = New MySqlCommand(sql, cn)

        dr = command.ExecuteReader

        Try
        ' With no matching row the method returns a fresh TimingState with default values.
        If dr.Read Then
            ' CDate, CStr and CDbl throw on DBNull or incompatible values. The Finally below
            ' closes the reader before the exception leaves.
            out.FirstCapturedAt = CDate(dr.GetValue(0))
            out.SecondCapturedAt = CDate(dr.GetValue(1))
            out.Caption = CStr(dr.GetValue(2))
            out.Subtitle = CStr(dr.GetValue(3))
            out.Footer = CStr(dr.GetValue(4))
            out.Header = CStr(dr.GetValue(5))
            out.ScoreOne = CDbl(dr.GetValue(6))
            out.Tooltip = CStr(dr.GetValue(7))
            out.ScoreTwo = CDbl(dr.GetValue(8))
            out.Prefix = CStr(dr.GetValue(9))
            out.Suffix = CStr(dr.GetValue(10))
            out.Placeholder = CStr(dr.GetValue(11))
            out.Hint = CStr(dr.GetValue(12))
            out.Description = CStr(dr.GetValue(13))
            out.Comment = CStr(dr.GetValue(14))
            out.Notes = CStr(dr.GetValue(15))
            out.Title = CStr(dr.GetValue(16))
            out.Heading = CStr(dr.GetValue(17))
            out.ResourceValueA = CStr(dr.GetValue(18))
            out.ThirdCapturedAt = CDate(dr.GetValue(19))
            out.Summary = CStr(dr.GetValue(20))
            out.Remark = CStr(dr.GetValue(21))
            out.ResourceValueB = CStr(dr.GetValue(22))
            out.FourthCapturedAt = CDate(dr.GetValue(23))
            out.Tag = CStr(dr.GetValue(24))

            ' Either branch closes the reader, and the Finally calls Close again so that a failing
            ' cast in the middle also releases it.
            dr.Close()
        Else
            dr.Close()
        End If
        Finally
            dr.Close()
        End Try

        Return out

    End Function

    ''' <summary>
    ''' Sends one write statement (fragment 18740) with 27 typed parameters taken from a
    ''' TimingState. It returns True when the server reports at least one affected row. Exceptions
    ''' from the cast or from execution are not caught.
    ''' </summary>
    Public Shared Function AddRecordParameters(ByVal ts As Object) As Boolean

        Dim sql As String
        Dim conn As MySqlConnection
        Dim comm As MySqlCommand
        ' Indices 0 to 26. DateTime sits at 0, 1, 19, 23 and 26, Decimal at 6 and 8, and VarChar
        ' everywhere else. The value assignments below must keep the same index order.
        Dim Par(26) As MySqlParameter
        Dim rows As Integer
        Dim backup As MySqlParameter()
        Dim hasleft As Boolean
        Dim hasPar As Boolean

        sql = GetResourceString(18740)

        Par(0) = New MySqlParameter(GetResourceString(19396), MySqlDbType.DateTime)
        Par(1) = New MySqlParameter(GetResourceString(19410), MySqlDbType.DateTime)
        Par(2) = New MySqlParameter(GetResourceString(19424), MySqlDbType.VarChar)
        Par(3) = New MySqlParameter(GetResourceString(19434), MySqlDbType.VarChar)
        Par(4) = New MySqlParameter(GetResourceString(19446), MySqlDbType.VarChar)
        Par(5) = New MySqlParameter(GetResourceString(19456), MySqlDbType.VarChar)
        Par(6) = New MySqlParameter(GetResourceString(19470), MySqlDbType.Decimal)
        Par(7) = New MySqlParameter(GetResourceString(19480), MySqlDbType.VarChar)
        Par(8) = New MySqlParameter(GetResourceString(19490), MySqlDbType.Decimal)
        Par(9) = New MySqlParameter(GetResourceString(19500), MySqlDbType.VarChar)
        Par(10) = New MySqlParameter(GetResourceString(19518), MySqlDbType.VarChar)
        Par(11) = New MySqlParameter(GetResourceString(19532), MySqlDbType.VarChar)
        Par(12) = New MySqlParameter(GetResourceString(19546), MySqlDbType.VarChar)
        Par(13) = New MySqlParameter(GetResourceString(19560), MySqlDbType.VarChar)
        Par(14) = New MySqlParameter(GetResourceString(19576), MySqlDbType.VarChar)
        Par(15) = New MySqlParameter(GetResourceString(19592), MySqlDbType.VarChar)
        Par(16) = New MySqlParameter(GetResourceString(19608), MySqlDbType.VarChar)
        Par(17) = New MySqlParameter(GetResourceString(19624), MySqlDbType.VarChar)
        Par(18) = New MySqlParameter(GetResourceString(19640), MySqlDbType.VarChar)
        Par(19) = New MySqlParameter(GetResourceString(19658), MySqlDbType.DateTime)
        Par(20) = New MySqlParameter(GetResourceString(19676), MySqlDbType.VarChar)
        Par(21) = New MySqlParameter(GetResourceString(19690), MySqlDbType.VarChar)
        Par(22) = New MySqlParameter(GetResourceString(19700), MySqlDbType.VarChar)
        Par(23) = New MySqlParameter(GetResourceString(19714), MySqlDbType.DateTime)
        Par(24) = New MySqlParameter(GetResourceString(19728), MySqlDbType.VarChar)
        Par(25) = New MySqlParameter(GetResourceString(19742), MySqlDbType.VarChar)
        Par(26) = New MySqlParameter(GetResourceString(19760), MySqlDbType.DateTime)

        ' backup and Par refer to the same array, so values set through backup land on the same
        ' parameter objects that AddRange attaches.
        backup = Par

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)
        comm = New MySqlCommand(sql, conn)

        hasPar = backup IsNot Nothing

        If hasPar Then
            comm.Parameters.AddRange(backup)
        End If

        ' Values are filled in after AddRange. Each one only has to be set before ExecuteNonQuery
        ' sends the command.
        backup(0).Value = CType(ts, TimingState).FirstCapturedAt
        backup(1).Value = CType(ts, TimingState).SecondCapturedAt
        backup(2).Value = CType(ts, TimingState).Caption
        backup(3).Value = CType(ts, TimingState).Subtitle
        backup(4).Value = CType(ts, TimingState).Footer
        backup(5).Value = CType(ts, TimingState).Header
        backup(6).Value = CType(ts, TimingState).ScoreOne
        backup(7).Value = CType(ts, TimingState).Tooltip
        backup(8).Value = CType(ts, TimingState).ScoreTwo
        backup(9).Value = CType(ts, TimingState).Prefix
        backup(10).Value = CType(ts, TimingState).Suffix
        backup(11).Value = CType(ts, TimingState).Placeholder
        backup(12).Value = CType(ts, TimingState).Hint
        backup(13).Value = CType(ts, TimingState).Description
        backup(14).Value = CType(ts, TimingState).Comment
        backup(15).Value = CType(ts, TimingState).Notes
        backup(16).Value = CType(ts, TimingState).Title
        backup(17).Value = CType(ts, TimingState).Heading
        backup(18).Value = CType(ts, TimingState).ResourceValueA
        backup(19).Value = CType(ts, TimingState).ThirdCapturedAt
        backup(20).Value = CType(ts, TimingState).Summary
        backup(21).Value = CType(ts, TimingState).Remark
        backup(22).Value = CType(ts, TimingState).ResourceValueB
        backup(23).Value = CType(ts, TimingState).FourthCapturedAt
        backup(24).Value = CType(ts, TimingState).Tag
        ' These last two properties are written only by this method; LoadRecordData does not read
        ' them back.
        backup(25).Value = CType(ts, TimingState).ResourceValueC
        backup(26).Value = CType(ts, TimingState).FifthCapturedAt

        ' With one row affected, rows is 1 and the method returns True. With no row affected it
        ' returns False.
        rows = comm.ExecuteNonQuery

        If rows > 0 Then
            hasleft = True
        Else
            hasleft = False
        End If

        Return hasleft

    End Function

    ''' <summary>
    ''' Updates with the first 25 parameters of AddRecordParameters, using the same names, types and
    ''' order. The target row is picked by the escaped Caption text built into the SQL itself, while
    ''' Caption is also bound as parameter 2.
    ''' </summary>
    Public Shared Function SetRecordParameters(ByVal ts As Object) As Boolean

        Dim sql As String
        Dim conn As MySqlConnection
        Dim comm As MySqlCommand
        ' Indices 0 to 24. This drops AddRecordParameters' slots 25 and 26 (ResourceValueC and
        ' FifthCapturedAt).
        Dim Par(24) As MySqlParameter
        Dim rows As Integer
        Dim backup As MySqlParameter()
        Dim hasleft As Boolean
        Dim hasPar As Boolean

        ' If no row matches this Caption, ExecuteNonQuery reports 0 and the method returns False
        ' without raising an error.
        sql = GetResourceString(19778) & EscapeValue(CType(ts, TimingState).Caption) & GetResourceString(4328)

        Par(0) = New MySqlParameter(GetResourceString(19396), MySqlDbType.DateTime)
        Par(1) = New MySqlParameter(GetResourceString(19410), MySqlDbType.DateTime)
        Par(2) = New MySqlParameter(GetResourceString(19424), MySqlDbType.VarChar)
        Par(3) = New MySqlParameter(GetResourceString(19434), MySqlDbType.VarChar)
        Par(4) = New MySqlParameter(GetResourceString(19446), MySqlDbType.VarChar)
        Par(5) = New MySqlParameter(GetResourceString(19456), MySqlDbType.VarChar)
        Par(6) = New MySqlParameter(GetResourceString(19470), MySqlDbType.Decimal)
        Par(7) = New MySqlParameter(GetResourceString(19480), MySqlDbType.VarChar)
        Par(8) = New MySqlParameter(GetResourceString(19490), MySqlDbType.Decimal)
        Par(9) = New MySqlParameter(GetResourceString(19500), MySqlDbType.VarChar)
        Par(10) = New MySqlParameter(GetResourceString(19518), MySqlDbType.VarChar)
        Par(11) = New MySqlParameter(GetResourceString(19532), MySqlDbType.VarChar)
        Par(12) = New MySqlParameter(GetResourceString(19546), MySqlDbType.VarChar)
        Par(13) = New MySqlParameter(GetResourceString(19560), MySqlDbType.VarChar)
        Par(14) = New MySqlParameter(GetResourceString(19576), MySqlDbType.VarChar)
        Par(15) = New MySqlParameter(GetResourceString(19592), MySqlDbType.VarChar)
        Par(16) = New MySqlParameter(GetResourceString(19608), MySqlDbType.VarChar)
        Par(17) = New MySqlParameter(GetResourceString(19624), MySqlDbType.VarChar)
        Par(18) = New MySqlParameter(GetResourceString(19640), MySqlDbType.VarChar)
        Par(19) = New MySqlParameter(GetResourceString(19658), MySqlDbType.DateTime)
        Par(20) = New MySqlParameter(GetResourceString(19676), MySqlDbType.VarChar)
        Par(21) = New MySqlParameter(GetResourceString(19690), MySqlDbType.VarChar)
        Par(22) = New MySqlParameter(GetResourceString(19700), MySqlDbType.VarChar)
        Par(23) = New MySqlParameter(GetResourceString(19714), MySqlDbType.DateTime)
        Par(24) = New MySqlParameter(GetResourceString(19728), MySqlDbType.VarChar)

        backup = Par

        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)
        comm = New MySqlCommand(sql, conn)

        hasPar = backup IsNot Nothing

        If hasPar Then
            comm.Parameters.AddRange(backup)
        End If

        backup(0).Value = CType(ts, TimingState).FirstCapturedAt
        backup(1).Value = CType(ts, TimingState).SecondCapturedAt
        backup(2).Value = CType(ts, TimingState).Caption
        backup(3).Value = CType(ts, TimingState).Subtitle
        backup(4).Value = CType(ts, TimingState).Footer
        backup(5).Value = CType(ts, TimingState).Header
        backup(6).Value = CType(ts, TimingState).ScoreOne
        backup(7).Value = CType(ts, TimingState).Tooltip
        backup(8).Value = CType(ts, TimingState).ScoreTwo
        backup(9).Value = CType(ts, TimingState).Prefix
        backup(10).Value = CType(ts, TimingState).Suffix
        backup(11).Value = CType(ts, TimingState).Placeholder
        backup(12).Value = CType(ts, TimingState).Hint
        backup(13).Value = CType(ts, TimingState).Description
        backup(14).Value = CType(ts, TimingState).Comment
        backup(15).Value = CType(ts, TimingState).Notes
        backup(16).Value = CType(ts, TimingState).Title
        backup(17).Value = CType(ts, TimingState).Heading
        backup(18).Value = CType(ts, TimingState).ResourceValueA
        backup(19).Value = CType(ts, TimingState).ThirdCapturedAt
        backup(20).Value = CType(ts, TimingState).Summary
        backup(21).Value = CType(ts, TimingState).Remark
        backup(22).Value = CType(ts, TimingState).ResourceValueB
        backup(23).Value = CType(ts, TimingState).FourthCapturedAt
        backup(24).Value = CType(ts, TimingState).Tag

        rows = comm.ExecuteNonQuery

        If rows > 0 Then
            hasleft = True
        Else
            hasleft = False
        End If

        Return hasleft

    End Function

    ''' <summary>
    ''' Runs the statement built around the escaped value with ExecuteNonQuery. It returns True only
    ''' when the affected-row count is above zero.
    ''' </summary>
    Public Shared Function CheckRowExists(ByVal enu As Object) As Boolean

        Dim sql As String
        Dim conn As MySqlConnection
        Dim comm As MySqlCommand
        Dim exist As Boolean
        Dim rows As Integer

        sql = GetResourceString(20382) & EscapeValue(enu) & GetResourceString(4328)
        conn = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)
        comm = New MySqlCommand(sql, conn)
        rows = comm.ExecuteNonQuery

        If rows > 0 Then
            exist = True
        Else
            exist = False
        End If

        Return exist

    End Function

    ''' <summary>
    ''' Shared, so the constructor calls it again for every new DbQueries instance.
    ''' </summary>
    Friend Shared Sub Initialize()
        Bootstrapper.Initialize()
    End Sub

    ''' <summary>
    ''' All SQL fragments, parameter names, the table name and the date format pattern in this class
    ''' come through this lookup.
    ''' </summary>
    Friend Shared Function GetResourceString(ByVal id As Integer) As String
        Return CStr(ResourceLookup.GetString(id))
    End Function

    ''' <summary>
    ''' A Nothing argument becomes empty text. Otherwise MySqlHelper.EscapeString backslash-escapes
    ''' quote and backslash characters, so O'Brien becomes O\'Brien before it is joined into SQL.
    ''' </summary>
    Private Shared Function EscapeValue(ByVal value As Object) As String
        Return MySqlHelper.EscapeString(If(CStr(value), ""))
    End Function

End Class
End Namespace
