Namespace DataAccess11
    Partial Friend Class DatabaseHelper

        ''' <summary>
        ''' Runs Startup2.Bootstrapper.Initialize before passing this new instance to
        ''' RegisterInstance, so that step happens first. Every other member here is Shared and does
        ''' not depend on an instance being created.
        ''' </summary>
        Public Sub New()
            Startup2.Bootstrapper.Initialize()
            RegisterInstance(Me)
        End Sub

        ''' <summary>
        ''' Runs one query bounded by two picker dates and copies column 0 of each row into rows as
        ''' text. It returns True when at least one row came back and False otherwise.
        ''' </summary>
        Public Shared Function FillStringRows(ByRef rows() As String, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean '获取所有快递表信息   编号   快递类型   快递单号
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader
            Dim result As Boolean
            Dim index As Long
            Dim sql As String
            Dim parts() As String
            Dim hasRows As Boolean
            ' Every method here takes its connection from Application2.AppState.ddt.GetFirstValue
            ' and never opens or closes it. The connection must therefore already be open before
            ' ExecuteReader or ExecuteNonQuery is called.
            conn = Application2.AppState.ddt.GetFirstValue()
            parts = New String(4) {}
            parts(0) = Localization3.ResourceLookup.GetString(63474)
            ' Both pickers are cast to DateTimePicker, so any other type throws
            ' InvalidCastException. Both dates use the format string from lookup 16046, and lookup
            ' 16446 is placed between them.
            parts(1) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(2) = Localization3.ResourceLookup.GetString(16446)
            parts(3) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(63586)
            ' The SQL text is the five pieces joined in order: prefix, start date, middle
            ' fragment, end date, suffix.
            sql = String.Concat(parts)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            ' Worked example: with three rows, index goes 0, 1, 2 and rows ends as rows(0..2), so
            ' rows.Length = 3. The -1 start puts the first row at element 0.
            index = -1
            hasRows = reader.HasRows
            ' When there are no rows, the reader is still closed and rows is not touched at all,
            ' so the caller keeps whatever array it passed in.
            If hasRows Then
                Try
                    Do While reader.Read
                        index = index + 1
                        ' ReDim Preserve to the current index resizes the caller's array on every
                        ' row. The finished array is exactly as long as the number of rows read,
                        ' and any extra older elements are dropped.
                        ReDim Preserve rows(index)
                        ' CStr of a database NULL in column 0 throws. The Finally block still
                        ' closes the reader, and the rows already copied stay in the array.
                        rows(index) = CStr(reader.GetValue(0))
                    Loop
                Finally
                    ' The reader is closed even if Read throws, because the shared connection
                    ' allows only one open reader at a time. A reader left open would make the
                    ' next command on that connection fail.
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
        ''' Works like FillStringRows, with one difference: an escaped keyword goes between the
        ''' prefix and a second fragment, ahead of the two dates. Note that the keyword comes first
        ''' in the parameter list here, before rows.
        ''' </summary>
        Public Shared Function FillSevenColumnRows(ByVal keyword As Object, ByRef rows() As String, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean '获取所有快递表信息   编号   快递类型   订单号码
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader
            Dim result As Boolean
            Dim index As Long
            Dim sql As String
            Dim parts() As String
            Dim hasRows As Boolean
            conn = Application2.AppState.ddt.GetFirstValue()
            parts = New String(6) {}
            parts(0) = Localization3.ResourceLookup.GetString(31706)
            ' EscapeString escapes quote characters in the keyword so it can sit inside a quoted
            ' literal. CStr of Nothing gives an empty string here, so the keyword becomes an empty
            ' value.
            parts(1) = MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(keyword))
            parts(2) = Localization3.ResourceLookup.GetString(63648)
            parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(16446)
            parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(6) = Localization3.ResourceLookup.GetString(63586)
            sql = String.Concat(parts)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            index = -1
            hasRows = reader.HasRows
            If hasRows Then
                Try
                    Do While reader.Read
                        index = index + 1
                        ReDim Preserve rows(index)
                        rows(index) = CStr(reader.GetValue(0))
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
        ''' Same flow as FillStringRows, differing only in the prefix fragment (lookup 63698). The
        ''' result again comes back only through rows and the Boolean return.
        ''' </summary>
        Public Shared Function ReadStringRows(ByRef rows() As String, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean '获取所有快递表信息   编号   快递类型   快递单号
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader
            Dim result As Boolean
            Dim index As Long
            Dim sql As String
            Dim parts() As String
            Dim hasRows As Boolean
            conn = Application2.AppState.ddt.GetFirstValue()
            parts = New String(4) {}
            parts(0) = Localization3.ResourceLookup.GetString(63698)
            parts(1) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(2) = Localization3.ResourceLookup.GetString(16446)
            parts(3) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(63586)
            sql = String.Concat(parts)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            index = -1
            hasRows = reader.HasRows
            If hasRows Then
                Try
                    Do While reader.Read
                        index = index + 1
                        ReDim Preserve rows(index)
                        rows(index) = CStr(reader.GetValue(0))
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
        ''' Same flow as FillSevenColumnRows but with different fragments (62270 and 63810). Unlike
        ''' that method, rows comes first and keyword second, so callers must pass the arguments in
        ''' this order.
        ''' </summary>
        Public Shared Function ReadStringRowsWithParams(ByRef rows() As String, ByVal keyword As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean '获取所有快递表信息   编号   快递类型   快递单号
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader
            Dim result As Boolean
            Dim index As Long
            Dim sql As String
            Dim parts() As String
            Dim hasRows As Boolean
            conn = Application2.AppState.ddt.GetFirstValue()
            parts = New String(6) {}
            parts(0) = Localization3.ResourceLookup.GetString(62270)
            parts(1) = MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(keyword))
            parts(2) = Localization3.ResourceLookup.GetString(63810)
            ' The date section is built the same way in every method: formatted start, lookup
            ' 16446, formatted end, then suffix 63586.
            parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(16446)
            parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(6) = Localization3.ResourceLookup.GetString(63586)
            sql = String.Concat(parts)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            index = -1
            hasRows = reader.HasRows
            If hasRows Then
                Try
                    Do While reader.Read
                        index = index + 1
                        ReDim Preserve rows(index)
                        rows(index) = CStr(reader.GetValue(0))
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
        ''' Same flow as ReadStringRowsWithParams. It shares the middle fragment 63648 with
        ''' FillSevenColumnRows, but its own prefix (62362) is different.
        ''' </summary>
        Public Shared Function FetchStringRows(ByRef rows() As String, ByVal keyword As Object, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean '获取所有快递表信息   编号   快递类型   快递单号
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader
            Dim result As Boolean
            Dim index As Long
            Dim sql As String
            Dim parts() As String
            Dim hasRows As Boolean
            conn = Application2.AppState.ddt.GetFirstValue()
            parts = New String(6) {}
            parts(0) = Localization3.ResourceLookup.GetString(62362)
            parts(1) = MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(keyword))
            parts(2) = Localization3.ResourceLookup.GetString(63648)
            parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(16446)
            parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(6) = Localization3.ResourceLookup.GetString(63586)
            sql = String.Concat(parts)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            index = -1
            hasRows = reader.HasRows
            If hasRows Then
                Try
                    Do While reader.Read
                        index = index + 1
                        ReDim Preserve rows(index)
                        rows(index) = CStr(reader.GetValue(0))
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
        ''' Builds a date-bounded query and hands it to FillDataTable. Any database error is
        ''' therefore shown in a message box instead of being thrown, and an empty DataTable is
        ''' returned.
        ''' </summary>
        Public Shared Function LoadDataTable(ByVal startPicker, ByVal endPicker) As DataTable '获取相同日期的所有快递
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim dt As DataTable
            Dim sql As String
            Dim parts() As String
            Dim tableName As String
            conn = Application2.AppState.ddt.GetFirstValue()
            parts = New String(4) {}
            parts(0) = Localization3.ResourceLookup.GetString(63858)
            parts(1) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(2) = Localization3.ResourceLookup.GetString(16446)
            parts(3) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(63586)
            sql = String.Concat(parts)
            ' All the table-returning methods use lookup 14102 as the DataSet table name.
            ' FillDataTable uses that same name both to fill the table and to read it back.
            tableName = Localization3.ResourceLookup.GetString(14102)
            dt = FillDataTable(sql, tableName, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Keyword plus date range, passed to FillDataTable. The parameters are untyped, so late
        ''' binding and the CType/CStr conversions decide what the caller may pass in.
        ''' </summary>
        Public Shared Function LoadDataTableWithArgs(ByVal keyword, ByVal startPicker, ByVal endPicker) As DataTable '获取所有快递表信息   编号   快递类型   快递单号
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim dt As DataTable
            Dim sql, tableName As String
            Dim parts() As String
            conn = Application2.AppState.ddt.GetFirstValue()
            parts = New String(6) {}
            parts(0) = Localization3.ResourceLookup.GetString(32184)
            parts(1) = MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(keyword))
            parts(2) = Localization3.ResourceLookup.GetString(64190)
            parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(16446)
            parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(6) = Localization3.ResourceLookup.GetString(63586)
            sql = String.Concat(parts)
            tableName = Localization3.ResourceLookup.GetString(14102)
            dt = FillDataTable(sql, tableName, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Same shape as LoadDataTableWithArgs; only the fragments around the keyword differ (32540
        ''' and 64240).
        ''' </summary>
        Public Shared Function LoadTableForArgs(ByVal keyword, ByVal startPicker, ByVal endPicker) As DataTable '获取所有快递表信息   编号   快递类型   快递单号
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim dt As DataTable
            Dim sql, tableName As String
            Dim parts() As String
            conn = Application2.AppState.ddt.GetFirstValue()
            parts = New String(6) {}
            parts(0) = Localization3.ResourceLookup.GetString(32540)
            parts(1) = MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(keyword))
            parts(2) = Localization3.ResourceLookup.GetString(64240)
            parts(3) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(16446)
            parts(5) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(6) = Localization3.ResourceLookup.GetString(63586)
            sql = String.Concat(parts)
            tableName = Localization3.ResourceLookup.GetString(14102)
            dt = FillDataTable(sql, tableName, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Single-key lookup with no date range: prefix 62560, escaped key, suffix 63586. The
        ''' result is whatever FillDataTable returns, so an error yields an empty table, not
        ''' Nothing.
        ''' </summary>
        Public Shared Function GetTableByKey(ByVal key) As DataTable '获取快递单号的所有信息
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim dt As DataTable
            Dim tableName, sql As String
            conn = Application2.AppState.ddt.GetFirstValue()
            sql = Localization3.ResourceLookup.GetString(62560) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(key)) & Localization3.ResourceLookup.GetString(63586)
            tableName = Localization3.ResourceLookup.GetString(14102)
            dt = FillDataTable(sql, tableName, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Same as GetTableByKey except for the prefix fragment (62872). The key is escaped in the
        ''' same way.
        ''' </summary>
        Public Shared Function GetTableByName(ByVal key) As DataTable '获取快递单号的所有信息
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim dt As DataTable
            Dim tableName, sql As String
            conn = Application2.AppState.ddt.GetFirstValue()
            sql = Localization3.ResourceLookup.GetString(62872) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(key)) & Localization3.ResourceLookup.GetString(63586)
            tableName = Localization3.ResourceLookup.GetString(14102)
            dt = FillDataTable(sql, tableName, conn)
            Return dt
        End Function

        ''' <summary>
        ''' Central loader used by all the table-returning methods. It fills a fresh DataSet through
        ''' a MySqlDataAdapter and returns the table filed under tableName. It never throws: on any
        ''' exception it shows the error text and returns an empty DataTable.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal sqlText, ByVal tableName, ByVal connection) As DataTable
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim result As DataTable       '注意是System.Data.DataTable 而非System.Type.DataTable
            Dim sql As String
            Dim adapter As MySql.Data.MySqlClient.MySqlDataAdapter
            Dim ds As DataSet
            Dim table As DataTable
            adapter = New MySql.Data.MySqlClient.MySqlDataAdapter
            ds = New DataSet
            ' Created up front so the Catch block has a non-Nothing, column-less table to return
            ' when Fill fails.
            table = New DataTable
            sql = sqlText
            ' connection arrives as Object and is cast here. Passing anything other than a
            ' MySqlConnection throws at this point, before the Try, so that error is not caught.
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, CType(connection, MySql.Data.MySqlClient.MySqlConnection))
            Try
                adapter.SelectCommand = cmd
                ' If the connection is closed, DbDataAdapter.Fill opens it and closes it again
                ' afterwards. If it is already open, Fill leaves it open.
                adapter.Fill(ds, CStr(tableName))
                ' The table is read back by the same name it was filled under. A successful query
                ' that returns zero rows still gives a table that has columns.
                table = ds.Tables(CStr(tableName))
                result = table
            Catch er As Exception
                ' MsgBox is modal, so the caller's thread waits until the user dismisses the
                ' message.
                MsgBox(er.ToString)
                result = table
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Returns True when the query returns at least one row. No column values are read; only
        ''' whether Read succeeds matters.
        ''' </summary>
        Public Shared Function HasMatchingRecord(ByVal key) As Boolean '检查快递单号是否已被删除
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader
            Dim result, found As Boolean
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim sql As String
            conn = Application2.AppState.ddt.GetFirstValue()
            ' This query uses suffix 4328 instead of 63586. There is no Try block, so a failing
            ' query throws to the caller and leaves this reader unclosed.
            sql = Localization3.ResourceLookup.GetString(64292) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(key)) & Localization3.ResourceLookup.GetString(4328)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            reader = cmd.ExecuteReader
            found = reader.Read
            If found = False Then
                reader.Close()
                result = False
            Else
                reader.Close()
                result = True
            End If
            Return result
        End Function

        ''' <summary>
        ''' Reads one row for a key within a date range into a ChartDataRecord. When no row is found
        ''' or anything throws, the record comes back with its default field values instead of an
        ''' error.
        ''' </summary>
        Public Shared Function ReadStatusRecord(ByVal key, ByVal startPicker, ByVal endPicker) As z.ChartDataRecord
            Dim conn As MySql.Data.MySqlClient.MySqlConnection
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim sql As String, reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Dim record As New z.ChartDataRecord
            Try
                conn = Application2.AppState.ddt.GetFirstValue()
                ' The SQL pieces are joined in this order: prefix 64412, start date, 16446, end
                ' date, 18108, escaped key, suffix 64554.
                sql = String.Concat(New String() {Localization3.ResourceLookup.GetString(64412), Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046)), Localization3.ResourceLookup.GetString(16446), Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046)), Localization3.ResourceLookup.GetString(18108), MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(key)), Localization3.ResourceLookup.GetString(64554)})
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
                reader = cmd.ExecuteReader
                If reader.Read Then
                    ' Column 0 must be an integer type for GetInt32. Column 1 goes through CDbl,
                    ' so any numeric or numeric-text value works, but a database NULL throws and
                    ' ends up in the Catch.
                    record.CurrentValue = reader.GetInt32(0)
                    record.PreviousValue = CDbl(reader.GetValue(1))
                    reader.Close()
                    Return record
                End If
                reader.Close()
                Return record
            Catch er As Exception
                Try
                    ' reader is Nothing if the failure happened before ExecuteReader returned.
                    ' Close then throws, and the inner Catch swallows that exception so the
                    ' default record is still returned.
                    reader.Close()
                Catch closeError As Exception
                End Try
                Return record
            End Try
        End Function
#Region "Get"
        ''' <summary>
        ''' Builds a TimestampRecord for key. Label and CreatedAt are always set, while Tag, Note
        ''' and Extra are filled only when the query returns a row.
        ''' </summary>
        Public Shared Function ReadEntryRecord(ByVal key) As Timestamps.TimestampRecord
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing, cmd As MySql.Data.MySqlClient.MySqlCommand, conn As MySql.Data.MySqlClient.MySqlConnection
            Dim record As Timestamps.TimestampRecord, sql As String
            record = New Timestamps.TimestampRecord
            record.Label = key
            ' QueryLatestDate opens and closes its own reader on the shared connection before this
            ' method runs its query. That order keeps two readers from being open on the
            ' connection at once.
            record.CreatedAt = QueryLatestDate(key)
            Try
                conn = Application2.AppState.ddt.GetFirstValue()
                sql = Localization3.ResourceLookup.GetString(63244) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(key)) & Localization3.ResourceLookup.GetString(63586)
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
                reader = cmd.ExecuteReader
                If reader.Read() Then
                    ' Column 0 is read as an integer and stored as text. Columns 1 and 2 go
                    ' through CStr, so a database NULL in either throws, and Tag may already be
                    ' set by the time that happens.
                    record.Tag = CStr(reader.GetInt32(0))
                    record.Note = CStr(reader.GetValue(1))
                    record.Extra = CStr(reader.GetValue(2))
                    reader.Close()
                    Return record
                Else
                    reader.Close()
                End If
            Catch er As Exception
                ' On any error, Label and CreatedAt keep their values and the other fields stay at
                ' their defaults.
                Try
                    reader.Close()
                Catch closeError As Exception
                End Try
            End Try
            Return record
        End Function

        ''' <summary>
        ''' Returns the first column of the first row as a DateTime. When there is no row or any
        ''' error occurs, it returns the current time instead.
        ''' </summary>
        Public Shared Function QueryLatestDate(ByVal key) As DateTime
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing, cmd As MySql.Data.MySqlClient.MySqlCommand, conn As MySql.Data.MySqlClient.MySqlConnection
            Dim found As Boolean, sql As String
            Dim result As DateTime
            Try
                conn = Application2.AppState.ddt.GetFirstValue()
                sql = Localization3.ResourceLookup.GetString(64618) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(key)) & Localization3.ResourceLookup.GetString(4328)
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
                reader = cmd.ExecuteReader
                found = reader.Read
                If found = False Then
                    reader.Close()
                    ' The fallback formats Now with lookup 16046 and parses it back with CDate.
                    ' The result keeps only what that format string includes, and CDate reads it
                    ' using the current culture.
                    result = CDate(Format(Now, Localization3.ResourceLookup.GetString(16046)))
                Else
                    ' A database NULL here makes GetDateTime throw, which sends control to the
                    ' Catch and produces the same fallback value.
                    result = reader.GetDateTime(0)
                    reader.Close()
                End If
            Catch er As Exception
                ' This guard checks the reader before closing it, so a failure before
                ' ExecuteReader or after the reader is already closed does not throw a second
                ' time.
                If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
                result = CDate(Format(Now, Localization3.ResourceLookup.GetString(16046)))
            End Try
            Return result
        End Function
#End Region
        ''' <summary>
        ''' Runs a non-query built from the date range and escaped key. It returns True when at
        ''' least one row is reported as affected, and 0 affected rows gives False.
        ''' </summary>
        Public Shared Function ExecuteParameterizedQuery(ByVal key, ByVal startPicker, ByVal endPicker) As Boolean '2017-4-1新增  插入数据
            Dim hasParameters, result As Boolean, conn As MySql.Data.MySqlClient.MySqlConnection, cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim sql As String, values As MySql.Data.MySqlClient.MySqlParameter(), parameters As MySql.Data.MySqlClient.MySqlParameter()
            Dim parts() As String
            parts = New String(6) {}
            parts(0) = Localization3.ResourceLookup.GetString(64696)
            parts(1) = Format(CType(startPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(2) = Localization3.ResourceLookup.GetString(16446)
            parts(3) = Format(CType(endPicker, DateTimePicker).Value, Localization3.ResourceLookup.GetString(16046))
            parts(4) = Localization3.ResourceLookup.GetString(18108)
            parts(5) = MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(key))
            parts(6) = Localization3.ResourceLookup.GetString(63586)
            ' The SQL is made of prefix 64696, start date, 16446, end date, 18108, key, and suffix
            ' 63586. This is the same date-then-key layout ReadStatusRecord uses, but with a
            ' different prefix.
            sql = String.Concat(parts)
            parameters = New MySql.Data.MySqlClient.MySqlParameter(1) {}
            ' The two parameter names come from lookups 19640 and 19676. SaveProfileParameters
            ' uses these same names for its ResourceValueA and Summary parameters.
            parameters(0) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19640), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            parameters(1) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19676), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            values = parameters
            conn = Application2.AppState.ddt.GetFirstValue()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            ' values was just given a new array, so this check passes and both parameters are
            ' always added.
            hasParameters = (values IsNot Nothing)
            If hasParameters Then
                ' AddRange stores the same parameter objects, so values set on values(0) and
                ' values(1) after this call are still what gets sent when the command executes.
                cmd.Parameters.AddRange(values)
            End If
            values(0).Value = Localization3.ResourceLookup.GetString(12904)
            values(1).Value = ""
            ' Connection or SQL errors are not caught, so they reach the caller as exceptions
            ' instead of a False result.
            If cmd.ExecuteNonQuery < 1 Then
                result = False
            Else
                result = True
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same parameter set-up and return rule as ExecuteParameterizedQuery, but the SQL is just
        ''' prefix 64828, escaped key and suffix 63586, with no dates.
        ''' </summary>
        Public Shared Function RunSingleParamQuery(ByVal key) As Boolean '2017-4-1新增  删除数据
            Dim conn As MySql.Data.MySqlClient.MySqlConnection, cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim sql As String, values As MySql.Data.MySqlClient.MySqlParameter(), parameters As MySql.Data.MySqlClient.MySqlParameter()
            Dim result, hasParameters As Boolean
            sql = Localization3.ResourceLookup.GetString(64828) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(key)) & Localization3.ResourceLookup.GetString(63586)
            parameters = New MySql.Data.MySqlClient.MySqlParameter(1) {}
            parameters(0) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19640), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            parameters(1) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19676), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            values = parameters
            conn = Application2.AppState.ddt.GetFirstValue()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            hasParameters = (values IsNot Nothing)
            If hasParameters Then
                cmd.Parameters.AddRange(values)
            End If
            values(0).Value = Localization3.ResourceLookup.GetString(12904)
            values(1).Value = ""
            If cmd.ExecuteNonQuery < 1 Then
                result = False
            Else
                result = True
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same pattern as RunSingleParamQuery with prefix 64940. The Boolean only tells whether
        ''' ExecuteNonQuery reported one or more affected rows; it is not a count.
        ''' </summary>
        Public Shared Function RunCountQuery(ByVal key) As Boolean '2017-4-1新增  修改数据
            Dim conn As MySql.Data.MySqlClient.MySqlConnection, cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim sql As String, values As MySql.Data.MySqlClient.MySqlParameter(), parameters As MySql.Data.MySqlClient.MySqlParameter()
            Dim result, hasParameters As Boolean
            sql = Localization3.ResourceLookup.GetString(64940) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(key)) & Localization3.ResourceLookup.GetString(63586)
            parameters = New MySql.Data.MySqlClient.MySqlParameter(1) {}
            parameters(0) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19640), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            parameters(1) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19676), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            values = parameters
            conn = Application2.AppState.ddt.GetFirstValue()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
            hasParameters = (values IsNot Nothing)
            If hasParameters Then
                cmd.Parameters.AddRange(values)
            End If
            values(0).Value = Localization3.ResourceLookup.GetString(12904)
            values(1).Value = ""
            If cmd.ExecuteNonQuery < 1 Then
                result = False
            Else
                result = True
            End If
            Return result
        End Function
#Region "Q"
        ''' <summary>
        ''' Writes every field of a TimingState through one command built from 25 typed parameters.
        ''' It returns True when at least one row was affected; connection and SQL errors are thrown
        ''' to the caller.
        ''' </summary>
        Public Shared Function SaveProfileParameters(ByVal sender) As Boolean '新增
            Dim conn As MySql.Data.MySqlClient.MySqlConnection, cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim sql As String, parameters() As MySql.Data.MySqlClient.MySqlParameter, values As MySql.Data.MySqlClient.MySqlParameter()
            Dim hasParameters As Boolean
            ' sender must be an App.Models.TimingState, or the cast throws before any SQL is
            ' built.
            With CType(sender, App.Models.TimingState)
                ' Caption is written into the SQL text, escaped and followed by suffix 4328, and
                ' it is also sent as parameter 2 further down.
                sql = Localization3.ResourceLookup.GetString(19778) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(.Caption)) & Localization3.ResourceLookup.GetString(4328)
                ' The upper bound of 24 gives 25 slots. Adding a field means raising this bound,
                ' adding the parameter, and assigning its value at the same index.
                parameters = New MySql.Data.MySqlClient.MySqlParameter(24) {}
                parameters(0) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19396), MySql.Data.MySqlClient.MySqlDbType.DateTime)
                parameters(1) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19410), MySql.Data.MySqlClient.MySqlDbType.DateTime)
                parameters(2) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19424), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(3) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19434), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(4) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19446), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(5) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19456), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(6) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19470), MySql.Data.MySqlClient.MySqlDbType.Decimal)
                parameters(7) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19480), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(8) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19490), MySql.Data.MySqlClient.MySqlDbType.Decimal)
                parameters(9) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19500), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(10) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19518), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(11) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19532), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(12) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19546), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(13) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19560), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(14) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19576), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(15) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19592), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(16) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19608), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(17) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19624), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(18) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19640), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(19) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19658), MySql.Data.MySqlClient.MySqlDbType.DateTime)
                parameters(20) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19676), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(21) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19690), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(22) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19700), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                parameters(23) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19714), MySql.Data.MySqlClient.MySqlDbType.DateTime)
                parameters(24) = New MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(19728), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                values = parameters
                conn = Application2.AppState.ddt.GetFirstValue()
                cmd = New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
                hasParameters = (values IsNot Nothing)
                If hasParameters Then
                    cmd.Parameters.AddRange(values)
                End If
                ' Each index must match the type declared for it above. Indexes 0, 1, 19 and 23
                ' are DateTime and take the four CapturedAt values. Indexes 6 and 8 are Decimal
                ' and take ScoreOne and ScoreTwo. All the rest are VarChar.
                values(0).Value = .FirstCapturedAt
                values(1).Value = .SecondCapturedAt
                values(2).Value = .Caption
                values(3).Value = .Subtitle
                values(4).Value = .Footer
                values(5).Value = .Header
                values(6).Value = .ScoreOne
                values(7).Value = .Tooltip
                values(8).Value = .ScoreTwo
                values(9).Value = .Prefix
                values(10).Value = .Suffix
                values(11).Value = .Placeholder
                values(12).Value = .Hint
                values(13).Value = .Description
                values(14).Value = .Comment
                values(15).Value = .Notes
                values(16).Value = .Title
                values(17).Value = .Heading
                values(18).Value = .ResourceValueA
                values(19).Value = .ThirdCapturedAt
                values(20).Value = .Summary
                values(21).Value = .Remark
                values(22).Value = .ResourceValueB
                values(23).Value = .FourthCapturedAt
                values(24).Value = .Tag
                ' ExecuteNonQuery returns the affected-row count. A statement that changes nothing
                ' gives 0 and so False, even though no error occurred.
                If cmd.ExecuteNonQuery < 1 Then
                    Return False
                Else
                    Return True
                End If
            End With
        End Function
#End Region
    End Class
End Namespace
