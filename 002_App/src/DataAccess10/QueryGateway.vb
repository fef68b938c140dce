' Builds SQL text by joining localized resource strings, looked up by number, with dates formatted
' from two DateTimePicker controls and escaped name or key values, then runs it on the connection
' held in Application2.AppState.ddt. The TryReadDateRange functions copy the first column of every
' returned row into a caller-supplied array and report whether any row came back. The Query*Table
' functions only build the text and pass it to FillTable, which returns a DataTable. LoadRecord,
' LoadRecordModel and GetServerTime read at most one row, absorb exceptions and fall back to
' default values; LoadRecordModel calls GetServerTime before running its own query.
Imports Localization3

Namespace DataAccess10
Friend Class QueryGateway
    ''' <summary>
    ''' Grows arrinfo one element per row, so after a call with rows it has exactly as many elements
    ''' as rows, and a larger array passed in is shrunk. With no rows, arrinfo is left as the caller
    ''' passed it and the result is False. ExecuteReader sits outside any Try, so query or
    ''' connection errors reach the caller.
    ''' </summary>
    Public Shared Function TryReadDateRangeA(ByRef arrinfo() As String, ByVal dtpBegin As Object, ByVal dtpEnd As Object) As Boolean
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim i As Long
        Dim strsql As String
        ' The connection is used as it stands and is never opened or closed here;
        ' MySqlCommand.ExecuteReader throws if it is not already open.
        mycon = Application2.AppState.ddt.GetFirstValue()
        ' Five parts joined in order: fixed text, begin date, fixed text, end date, fixed text.
        ' Both dates use the same format string, resource 16046.
        Dim arrstr(4) As String
        arrstr(0) = ResourceLookup.GetString(31506)
        ' The picker parameters are typed Object, so passing anything other than a DateTimePicker
        ' fails here with an InvalidCastException.
        arrstr(1) = Format(CType(dtpBegin, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(2) = ResourceLookup.GetString(16446)
        arrstr(3) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(4) = ResourceLookup.GetString(62100)
        strsql = String.Concat(arrstr)
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, mycon)
        dr = cmd.ExecuteReader
        ' Starting at -1 makes the first row land at index 0; three rows give indices 0, 1 and 2
        ' and an array of length 3.
        i = -1
        If dr.HasRows Then
            Try
                While dr.Read
                    i = i + 1
                    ' Preserve keeps the values already copied while adding one slot for the
                    ' current row.
                    ReDim Preserve arrinfo(i)
                    ' GetValue returns Object and is converted to String on assignment; a DBNull
                    ' value fails that conversion, and the Finally still closes the reader.
                    arrinfo(i) = dr.GetValue(0)
                End While
            Finally
                ' If the loop stops on an exception, arrinfo keeps the rows copied so far, and its
                ' last slot may still be Nothing because the ReDim ran before the assignment.
                dr.Close()
            End Try
            TryReadDateRangeA = True
        Else
            ' The reader is closed on both paths because MySQL Connector/NET allows only one open
            ' reader per connection, and the next command on it would fail otherwise.
            dr.Close()
            TryReadDateRangeA = False
        End If
    End Function

    ''' <summary>
    ''' Same flow as TryReadDateRangeA, with the escaped name placed between the leading text and
    ''' the begin date. Here the name comes first in the parameter list, unlike D and E.
    ''' </summary>
    Public Shared Function TryReadDateRangeB(ByVal strName As Object, ByRef arrinfo() As String, ByVal dtpBegin As Object, ByVal dtpEnd As Object) As Boolean
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim i As Long
        Dim strsql As String
        mycon = Application2.AppState.ddt.GetFirstValue()
        Dim arrstr(6) As String
        arrstr(0) = ResourceLookup.GetString(31706)
        arrstr(1) = EscapeValue(strName)
        arrstr(2) = ResourceLookup.GetString(31810)
        arrstr(3) = Format(CType(dtpBegin, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(4) = ResourceLookup.GetString(16446)
        arrstr(5) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(6) = ResourceLookup.GetString(62100)
        strsql = String.Concat(arrstr)
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, mycon)
        dr = cmd.ExecuteReader
        i = -1
        If dr.HasRows Then
            Try
                While dr.Read
                    i = i + 1
                    ReDim Preserve arrinfo(i)
                    arrinfo(i) = dr.GetValue(0)
                End While
            Finally
                dr.Close()
            End Try
            TryReadDateRangeB = True
        Else
            dr.Close()
            TryReadDateRangeB = False
        End If
    End Function

    ''' <summary>
    ''' Same five-part layout and row copying as TryReadDateRangeA, differing only in the leading
    ''' text, resource 62162.
    ''' </summary>
    Public Shared Function TryReadDateRangeC(ByRef arrinfo() As String, ByVal dtpBegin As Object, ByVal dtpEnd As Object) As Boolean
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim i As Long
        Dim strsql As String
        mycon = Application2.AppState.ddt.GetFirstValue()
        Dim arrstr(4) As String
        arrstr(0) = ResourceLookup.GetString(62162)
        arrstr(1) = Format(CType(dtpBegin, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(2) = ResourceLookup.GetString(16446)
        arrstr(3) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(4) = ResourceLookup.GetString(62100)
        strsql = String.Concat(arrstr)
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, mycon)
        dr = cmd.ExecuteReader
        i = -1
        If dr.HasRows Then
            Try
                While dr.Read
                    i = i + 1
                    ReDim Preserve arrinfo(i)
                    arrinfo(i) = dr.GetValue(0)
                End While
            Finally
                dr.Close()
            End Try
            TryReadDateRangeC = True
        Else
            dr.Close()
            TryReadDateRangeC = False
        End If
    End Function

    ''' <summary>
    ''' Seven-part layout like TryReadDateRangeB, with different leading and middle text, resources
    ''' 62270 and 32496.
    ''' </summary>
    Public Shared Function TryReadDateRangeD(ByRef arrinfo() As String, ByVal strName As Object, ByVal dtpBegin As Object, ByVal dtpEnd As Object) As Boolean
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim i As Long
        Dim strsql As String
        mycon = Application2.AppState.ddt.GetFirstValue()
        Dim arrstr(6) As String
        arrstr(0) = ResourceLookup.GetString(62270)
        arrstr(1) = EscapeValue(strName)
        arrstr(2) = ResourceLookup.GetString(32496)
        arrstr(3) = Format(CType(dtpBegin, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(4) = ResourceLookup.GetString(16446)
        arrstr(5) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(6) = ResourceLookup.GetString(62100)
        strsql = String.Concat(arrstr)
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, mycon)
        dr = cmd.ExecuteReader
        i = -1
        If dr.HasRows Then
            Try
                While dr.Read
                    i = i + 1
                    ReDim Preserve arrinfo(i)
                    arrinfo(i) = dr.GetValue(0)
                End While
            Finally
                dr.Close()
            End Try
            TryReadDateRangeD = True
        Else
            dr.Close()
            TryReadDateRangeD = False
        End If
    End Function

    ''' <summary>
    ''' Shares the middle text, resource 31810, with TryReadDateRangeB but uses a different leading
    ''' text; same row copying and True/False rule.
    ''' </summary>
    Public Shared Function TryReadDateRangeE(ByRef arrinfo() As String, ByVal strName As Object, ByVal dtpBegin As Object, ByVal dtpEnd As Object) As Boolean
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader
        Dim i As Long
        Dim strsql As String
        mycon = Application2.AppState.ddt.GetFirstValue()
        Dim arrstr(6) As String
        arrstr(0) = ResourceLookup.GetString(62362)
        arrstr(1) = EscapeValue(strName)
        arrstr(2) = ResourceLookup.GetString(31810)
        arrstr(3) = Format(CType(dtpBegin, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(4) = ResourceLookup.GetString(16446)
        arrstr(5) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrstr(6) = ResourceLookup.GetString(62100)
        strsql = String.Concat(arrstr)
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, mycon)
        dr = cmd.ExecuteReader
        i = -1
        If dr.HasRows Then
            Try
                While dr.Read
                    i = i + 1
                    ReDim Preserve arrinfo(i)
                    arrinfo(i) = dr.GetValue(0)
                End While
            Finally
                dr.Close()
            End Try
            TryReadDateRangeE = True
        Else
            dr.Close()
            TryReadDateRangeE = False
        End If
    End Function

    ''' <summary>
    ''' Builds the query text only; FillTable runs it, so errors show as a message box and an empty
    ''' table rather than an exception.
    ''' </summary>
    Public Shared Function QueryPagesTable(ByVal dtpBegin As Object, ByVal dtpEnd As Object) As DataTable
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim strTable As String
        Dim strWhere As String
        mycon = Application2.AppState.ddt.GetFirstValue()
        Dim arrinfo(4) As String
        arrinfo(0) = ResourceLookup.GetString(31856)
        arrinfo(1) = Format(CType(dtpBegin, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrinfo(2) = ResourceLookup.GetString(16446)
        arrinfo(3) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrinfo(4) = ResourceLookup.GetString(62100)
        strWhere = String.Concat(arrinfo)
        ' All Query*Table methods use resource 14102 as the table name FillTable looks up in its
        ' DataSet.
        strTable = ResourceLookup.GetString(14102)
        QueryPagesTable = FillTable(strWhere, strTable, mycon)
    End Function

    ''' <summary>
    ''' Escaped name goes between the leading text and the begin date, as in the seven-part reader
    ''' functions.
    ''' </summary>
    Public Shared Function QueryRecordsTable(ByVal strName As Object, ByVal dtpBegin As Object, ByVal dtpEnd As Object) As DataTable
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim strTable As String
        Dim strWhere As String
        mycon = Application2.AppState.ddt.GetFirstValue()
        Dim arrinfo(6) As String
        arrinfo(0) = ResourceLookup.GetString(32184)
        arrinfo(1) = EscapeValue(strName)
        arrinfo(2) = ResourceLookup.GetString(62466)
        arrinfo(3) = Format(CType(dtpBegin, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrinfo(4) = ResourceLookup.GetString(16446)
        arrinfo(5) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrinfo(6) = ResourceLookup.GetString(62100)
        strWhere = String.Concat(arrinfo)
        strTable = ResourceLookup.GetString(14102)
        QueryRecordsTable = FillTable(strWhere, strTable, mycon)
    End Function

    Public Shared Function QueryHistoryTable(ByVal strName As Object, ByVal dtpBegin As Object, ByVal dtpEnd As Object) As DataTable
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim strTable As String
        Dim strWhere As String
        mycon = Application2.AppState.ddt.GetFirstValue()
        Dim arrinfo(6) As String
        arrinfo(0) = ResourceLookup.GetString(32540)
        arrinfo(1) = EscapeValue(strName)
        arrinfo(2) = ResourceLookup.GetString(62512)
        arrinfo(3) = Format(CType(dtpBegin, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrinfo(4) = ResourceLookup.GetString(16446)
        arrinfo(5) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceLookup.GetString(16046))
        arrinfo(6) = ResourceLookup.GetString(62100)
        strWhere = String.Concat(arrinfo)
        strTable = ResourceLookup.GetString(14102)
        QueryHistoryTable = FillTable(strWhere, strTable, mycon)
    End Function

    ''' <summary>
    ''' No date range: the query is just the leading text, the escaped name and the common closing
    ''' text.
    ''' </summary>
    Public Shared Function QueryNamedTable(ByVal strName As Object) As DataTable
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim strTable As String
        Dim strWhere As String
        mycon = Application2.AppState.ddt.GetFirstValue()
        strWhere = ResourceLookup.GetString(62560) & EscapeValue(strName) & ResourceLookup.GetString(62100)
        strTable = ResourceLookup.GetString(14102)
        QueryNamedTable = FillTable(strWhere, strTable, mycon)
    End Function

    ''' <summary>
    ''' Same shape as QueryNamedTable but with its own leading text, resource 62872.
    ''' </summary>
    Public Shared Function QueryTableByKey(ByVal strKey As Object) As DataTable
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim strTable As String
        Dim strWhere As String
        mycon = Application2.AppState.ddt.GetFirstValue()
        strWhere = ResourceLookup.GetString(62872) & EscapeValue(strKey) & ResourceLookup.GetString(62100)
        strTable = ResourceLookup.GetString(14102)
        QueryTableByKey = FillTable(strWhere, strTable, mycon)
    End Function

    ''' <summary>
    ''' Runs strQuery as the whole command text and returns the table Fill creates under strTable.
    ''' DataAdapter.Fill opens a closed connection itself and restores its state, so unlike the
    ''' reader functions this path does not need an open connection.
    ''' </summary>
    Public Shared Function FillTable(ByVal strQuery As Object, ByVal strTable As Object, ByVal mycon As Object) As DataTable
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim strsql As String
        ' These casts sit outside the Try, so a non-String query or non-MySqlConnection argument
        ' throws to the caller instead of reaching the message box.
        strsql = DirectCast(strQuery, String)
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, DirectCast(mycon, MySql.Data.MySqlClient.MySqlConnection))
        Try
            da.SelectCommand = cmd
            da.Fill(ds, DirectCast(strTable, String))
            dt = ds.Tables(DirectCast(strTable, String))
            FillTable = dt
        Catch ex As Exception
            ' On failure the message box shows the full exception text, and the fresh DataTable,
            ' which has no columns or rows, is returned.
            MsgBox(ex.ToString)
            FillTable = dt
        End Try
    End Function

    ''' <summary>
    ''' Unlike the other functions, the dates come before the escaped name here, and the closing
    ''' text is resource 63180. Every failure returns the record instead of throwing.
    ''' </summary>
    Public Shared Function LoadRecord(ByVal strName As Object, ByVal dtpBegin As Object, ByVal dtpEnd As Object) As z.ChartDataRecord
        ' Initialized to Nothing so the Catch can reach it even when ExecuteReader never ran.
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim rec As New z.ChartDataRecord
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim mycon As MySql.Data.MySqlClient.MySqlConnection
        Dim strsql As String
        Try
            mycon = Application2.AppState.ddt.GetFirstValue()
            Dim arrstr(6) As String
            arrstr(0) = ResourceLookup.GetString(32864)
            arrstr(1) = Format(CType(dtpBegin, DateTimePicker).Value, ResourceLookup.GetString(16046))
            arrstr(2) = ResourceLookup.GetString(16446)
            arrstr(3) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceLookup.GetString(16046))
            arrstr(4) = ResourceLookup.GetString(18108)
            arrstr(5) = EscapeValue(strName)
            arrstr(6) = ResourceLookup.GetString(63180)
            strsql = String.Concat(arrstr)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, mycon)
            dr = cmd.ExecuteReader
            ' Only the first row is used; any further rows are ignored.
            If dr.Read Then
                ' GetInt32 throws on DBNull or a non-integer column, which sends control to the
                ' Catch with the record still at its defaults.
                rec.CurrentValue = dr.GetInt32(0)
                ' If the second column cannot be converted, CurrentValue has already been set while
                ' PreviousValue keeps its default, and the partly filled record is returned from the
                ' Catch.
                rec.PreviousValue = CDbl(dr.GetValue(1))
                dr.Close()
                Return rec
            End If
            dr.Close()
            Return rec
        Catch ex As Exception
            ' If the failure happened before the reader existed, dr is Nothing and Close throws;
            ' this inner Try discards that second exception.
            Try
                dr.Close()
            Catch ex2 As Exception
            End Try
            Return rec
        End Try
    End Function

    ''' <summary>
    ''' Label and CreatedAt are set before the query, so they hold values even when the query fails
    ''' and the rest of the record keeps its defaults.
    ''' </summary>
    Public Shared Function LoadRecordModel(ByVal strKey As Object) As Timestamps.TimestampRecord
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim rec As Timestamps.TimestampRecord
        rec = New Timestamps.TimestampRecord
        rec.Label = strKey
        ' GetServerTime opens and closes its own reader before this method creates one, which
        ' keeps to the single open reader a connection allows.
        rec.CreatedAt = GetServerTime(strKey)
        Try
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim mycon As MySql.Data.MySqlClient.MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim strsql As String = ResourceLookup.GetString(63244) & EscapeValue(strKey) & ResourceLookup.GetString(62100)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, mycon)
            dr = cmd.ExecuteReader
            If dr.Read Then
                ' The integer column is turned into text; CStr on a DBNull in the later columns
                ' throws and leaves a partly filled record for the Catch to return.
                rec.Tag = CStr(dr.GetInt32(0))
                rec.Note = CStr(dr.GetValue(1))
                rec.Extra = CStr(dr.GetValue(2))
                dr.Close()
                Return rec
            End If
            dr.Close()
            Return rec
        Catch ex As Exception
            Try
                dr.Close()
            Catch ex2 As Exception
            End Try
            Return rec
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a DateTime. With no row or any error, it falls
    ''' back to the local clock, so the caller always receives a date.
    ''' </summary>
    Public Shared Function GetServerTime(ByVal strKey As Object) As DateTime
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim dr As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim strsql As String
        Try
            Dim mycon As MySql.Data.MySqlClient.MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            ' This query ends with resource 4328 instead of the 62100 closing text the other
            ' builders use.
            strsql = ResourceLookup.GetString(63400) & EscapeValue(strKey) & ResourceLookup.GetString(4328)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strsql, mycon)
            dr = cmd.ExecuteReader
            If dr.Read Then
                GetServerTime = dr.GetDateTime(0)
                dr.Close()
            Else
                dr.Close()
                ' Formatting Now with resource 16046 and parsing it back with CDate drops any part
                ' of the time the format leaves out, which matches the precision used for the date
                ' filters elsewhere.
                GetServerTime = CDate(Format(Now, ResourceLookup.GetString(16046)))
            End If
        Catch ex As Exception
            ' Checks for Nothing and an open reader before closing, so no inner Try is needed
            ' here.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            GetServerTime = CDate(Format(Now, ResourceLookup.GetString(16046)))
        End Try
    End Function

    ''' <summary>
    ''' DirectCast accepts only a String or Nothing; any other type, such as an Integer, throws
    ''' InvalidCastException, so callers must pass text.
    ''' </summary>
    Private Shared Function EscapeValue(ByVal value As Object) As String
        Dim text As String = DirectCast(value, String)
        ' Nothing passes through unchanged, and both String.Concat and the & operator treat it as
        ' an empty string in the finished query.
        If text Is Nothing Then Return Nothing
        ' MySqlHelper.EscapeString escapes characters that MySQL treats specially inside string
        ' literals.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(text)
    End Function

End Class
End Namespace
