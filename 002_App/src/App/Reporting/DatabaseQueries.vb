' Runs reporting queries and record changes against one shared MySQL connection taken from
' Application2.AppState.ddt. Every SQL fragment, table name and date pattern comes from
' GetLocalizedText by numeric id. The two date-range loaders build a statement string and pass it
' to FillTableFromQuery, which returns a DataTable. The lookup and change methods run commands
' directly on the shared connection. Values are spliced in through EscapeText, except in
' InsertRecord and in the two bound fields of UpdateRecord, which use typed parameters.
Imports MySql.Data.MySqlClient
Namespace App.Reporting
Friend Class DatabaseQueries
#Region "查询"
    ''' <summary>
    ''' Joins five pieces in order: a fragment, the start date, a fragment, the end date and a
    ''' closing fragment. Both dates use the pattern from id 16046. The result is returned under the
    ''' table name from id 14102.
    ''' </summary>
    Public Shared Function LoadTableByDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
        Dim strConn As MySqlConnection
        Dim strSQL1, strR As String
        strConn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
        Dim strA(4) As String
        strA(0) = CStr(GetLocalizedText(66870))
        strA(1) = Format(CType(startPicker, DateTimePicker).Value, CStr(GetLocalizedText(16046)))
        strA(2) = CStr(GetLocalizedText(16446))
        strA(3) = Format(CType(endPicker, DateTimePicker).Value, CStr(GetLocalizedText(16046)))
        strA(4) = CStr(GetLocalizedText(4328))
        strR = String.Concat(strA)
        strSQL1 = CStr(GetLocalizedText(14102))
        LoadTableByDateRange = FillTableFromQuery(strR, strSQL1, strConn)
    End Function
    Public Shared Function LoadFilteredTable(ByVal startPicker As Object, ByVal endPicker As Object, ByVal pointName As Object) As DataTable
        Dim strConn As MySqlConnection
        Dim strSQL1, strR As String
        strConn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
        ' Seven pieces, indices 0 to 6. The escaped point name sits between the first two
        ' fragments, and then the same date-range tail as LoadTableByDateRange follows.
        Dim strA(6) As String
        strA(0) = CStr(GetLocalizedText(67012))
        strA(1) = EscapeText(pointName)
        strA(2) = CStr(GetLocalizedText(67138))
        strA(3) = Format(CType(startPicker, DateTimePicker).Value, CStr(GetLocalizedText(16046)))
        strA(4) = CStr(GetLocalizedText(16446))
        strA(5) = Format(CType(endPicker, DateTimePicker).Value, CStr(GetLocalizedText(16046)))
        strA(6) = CStr(GetLocalizedText(4328))
        strR = String.Concat(strA)
        strSQL1 = CStr(GetLocalizedText(14102))
        LoadFilteredTable = FillTableFromQuery(strR, strSQL1, strConn)
    End Function
    ''' <summary>
    ''' Fills a fresh DataSet under tableName, then reads the table back by that same name.
    ''' </summary>
    Public Shared Function FillTableFromQuery(ByVal sql As Object, ByVal tableName As Object, ByVal conn As Object) As DataTable
        Dim adapter As MySqlDataAdapter = New MySqlDataAdapter()
        Dim ds As DataSet = New DataSet()
        ' Starts as an empty DataTable, so a failed query still returns a non-null table with no
        ' columns or rows.
        Dim dt As DataTable = New DataTable()
        Dim strSQL As String = CStr(sql)
        Dim SelectCmd As MySqlCommand = New MySqlCommand(strSQL, CType(conn, MySqlConnection))
        Try
            adapter.SelectCommand = SelectCmd
            adapter.Fill(ds, CStr(tableName))
            dt = ds.Tables(CStr(tableName))
            FillTableFromQuery = dt
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
            FillTableFromQuery = dt
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the reader yields at least one row; whether the values match is not
    ''' checked.
    ''' </summary>
    Public Shared Function RecordExists(ByVal value As Object) As Boolean
        Dim SelectCmd As MySqlCommand
        Dim myReader As MySqlDataReader
        Dim strR As String
        Dim strconn As MySqlConnection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
        strR = CStr(GetLocalizedText(67284)) & EscapeText(value) & CStr(GetLocalizedText(4328))
        SelectCmd = New MySqlCommand(strR, strconn)
        ' ExecuteReader runs on the shared connection, so that connection must already be open.
        myReader = SelectCmd.ExecuteReader()
        If myReader.Read Then
            ' The reader is closed on both paths so the shared connection can run the next
            ' command.
            myReader.Close()
            RecordExists = True
            Exit Function
        End If
        myReader.Close()
        RecordExists = False
    End Function
    ''' <summary>
    ''' Returns the first column of the first row as a string, or an empty string when no row comes
    ''' back.
    ''' </summary>
    Public Shared Function LookupValue(ByVal value As Object) As String
        Dim Sql As String
        Dim QQNum As String
        Dim SelectCmd As MySqlCommand
        Dim myReader As MySqlDataReader
        Dim Conn As MySqlConnection = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
        Sql = CStr(GetLocalizedText(67736)) & EscapeText(value) & CStr(GetLocalizedText(4328))
        SelectCmd = New MySqlCommand(Sql, Conn)
        myReader = SelectCmd.ExecuteReader()
        If myReader.Read Then
            ' The value is read before the reader is closed.
            Dim firstValue As Object = myReader.GetValue(0)
            myReader.Close()
            QQNum = CStr(firstValue)
            LookupValue = QQNum
            Exit Function
        End If
        myReader.Close()
        LookupValue = ""
    End Function
#End Region
#Region "添加"
    ''' <summary>
    ''' Inserts one row from a Timing.TimestampTracker through five typed parameters, so these
    ''' values are not escaped into the text. Returns True only if at least one row was affected.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal record As Object) As Boolean
        Dim ErrCmd As MySqlCommand
        Dim strconn As MySqlConnection
        Dim strR As String
        strR = CStr(GetLocalizedText(67356))
        Dim infoParams() As MySqlParameter = New MySqlParameter(4) {}
        infoParams(0) = New MySqlParameter(CStr(GetLocalizedText(67520)), MySqlDbType.DateTime)
        infoParams(1) = New MySqlParameter(CStr(GetLocalizedText(67534)), MySqlDbType.DateTime)
        infoParams(2) = New MySqlParameter(CStr(GetLocalizedText(19424)), MySqlDbType.VarChar)
        infoParams(3) = New MySqlParameter(CStr(GetLocalizedText(19518)), MySqlDbType.VarChar)
        infoParams(4) = New MySqlParameter(CStr(GetLocalizedText(67548)), MySqlDbType.VarChar)
        Dim cmdParams() As MySqlParameter = infoParams
        strconn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
        ErrCmd = New MySqlCommand(strR, strconn)
        ' The parameters are added first and given values afterwards; this works because the
        ' command holds these same parameter objects.
        If cmdParams IsNot Nothing Then
            ErrCmd.Parameters.AddRange(cmdParams)
        End If
        cmdParams(0).Value = DirectCast(record, Global.Timing.TimestampTracker).StartTime
        cmdParams(1).Value = DirectCast(record, Global.Timing.TimestampTracker).EndTime
        cmdParams(2).Value = DirectCast(record, Global.Timing.TimestampTracker).FirstText
        cmdParams(3).Value = DirectCast(record, Global.Timing.TimestampTracker).SecondText
        cmdParams(4).Value = DirectCast(record, Global.Timing.TimestampTracker).StatusText
        If ErrCmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function
#End Region
#Region "修改"
    ''' <summary>
    ''' The row key, FirstText, is escaped into the statement text. StartTime and SecondText are
    ''' bound as DateTime and VarChar parameters. Returns True when at least one row was affected.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
        Dim ErrCmd As MySqlCommand
        Dim strconn As MySqlConnection
        Dim strR As String
        strR = CStr(GetLocalizedText(67562)) & EscapeText(DirectCast(record, Global.Timing.TimestampTracker).FirstText) & CStr(GetLocalizedText(4328))
        Dim infoParams() As MySqlParameter = New MySqlParameter(1) {}
        infoParams(0) = New MySqlParameter(CStr(GetLocalizedText(67520)), MySqlDbType.DateTime)
        infoParams(1) = New MySqlParameter(CStr(GetLocalizedText(19518)), MySqlDbType.VarChar)
        Dim cmdParams() As MySqlParameter = infoParams
        strconn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
        ErrCmd = New MySqlCommand(strR, strconn)
        If cmdParams IsNot Nothing Then
            ErrCmd.Parameters.AddRange(cmdParams)
        End If
        cmdParams(0).Value = DirectCast(record, Global.Timing.TimestampTracker).StartTime
        cmdParams(1).Value = DirectCast(record, Global.Timing.TimestampTracker).SecondText
        If ErrCmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Uses statement id 67670 keyed on the record's FirstText. The result is True when
    ''' ExecuteNonQuery reports more than zero affected rows, not from reading any rows.
    ''' </summary>
    Public Shared Function HasMatchingRow(ByVal record As Object) As Boolean
        Dim ErrCmd As MySqlCommand
        Dim strconn As MySqlConnection
        Dim strR As String
        strR = CStr(GetLocalizedText(67670)) & EscapeText(DirectCast(record, Global.Timing.TimestampTracker).FirstText) & CStr(GetLocalizedText(4328))
        strconn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
        ErrCmd = New MySqlCommand(strR, strconn)
        If ErrCmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Runs the same statement id 67670 as HasMatchingRow, but takes the key value directly instead
    ''' of from a TimestampTracker.
    ''' </summary>
    Public Shared Function HasRecordRows(ByVal value As Object) As Boolean
        Dim ErrCmd As MySqlCommand
        Dim strconn As MySqlConnection
        Dim strR As String
        strR = CStr(GetLocalizedText(67670)) & EscapeText(value) & CStr(GetLocalizedText(4328))
        strconn = CType(Application2.AppState.ddt.GetFirstValue(), MySqlConnection)
        ErrCmd = New MySqlCommand(strR, strconn)
        If ErrCmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function
#End Region
    ''' <summary>
    ''' The single source of every SQL fragment and format pattern in this class. Id 4328 ends each
    ''' statement that embeds an escaped value.
    ''' </summary>
    Friend Shared Function GetLocalizedText(ByVal id As Integer) As Object
        Return Localization3.ResourceLookup.GetString(id)
    End Function
    ''' <summary>
    ''' Appending "" turns a Nothing value into an empty string before escaping, so null keys
    ''' produce an empty literal instead of an error.
    ''' </summary>
    Private Shared Function EscapeText(ByVal value As Object) As String
        Return MySqlHelper.EscapeString(CStr(value) & "")
    End Function
End Class
End Namespace
