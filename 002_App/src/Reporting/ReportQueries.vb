' Builds MySQL statements from text fragments in the resource table and runs them on the
' connection returned by the shared settings loader. The two report functions join picker dates,
' all formatted with one resource pattern, and optionally an escaped filter between fragments,
' then hand the text to RunQueryToTable under one table name. ExecuteAndCheckRows wraps one
' escaped value in a statement and reports whether any rows were affected.
Imports MySql.Data.MySqlClient
Imports Application2
Imports Configuration
Imports Localization3

Namespace Reporting
    Friend Class ReportQueries
        ''' <summary>
        ''' Both arguments must be DateTimePicker controls, or the casts throw before any query
        ''' runs; the start date is placed before the end date in the text.
        ''' </summary>
        Public Shared Function BuildDateRangeTable(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim conn As MySqlConnection = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim sql As String = CStr(ResourceLookup.GetString(68752)) &
                Format(CType(startPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046))) &
                CStr(ResourceLookup.GetString(16446)) &
                Format(CType(endPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046))) &
                CStr(ResourceLookup.GetString(4328))
            Dim tableName As String = CStr(ResourceLookup.GetString(14102))
            Return RunQueryToTable(sql, tableName, conn)
        End Function

        Public Shared Function FetchFilteredTable(ByVal startPicker As Object, ByVal endPicker As Object, ByVal filter As Object) As DataTable
            Dim conn As MySqlConnection = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim sql As String = CStr(ResourceLookup.GetString(68920)) &
                MySqlHelper.EscapeString(If(CStr(filter), "")) &
                CStr(ResourceLookup.GetString(67138)) &
                Format(CType(startPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046))) &
                CStr(ResourceLookup.GetString(16446)) &
                Format(CType(endPicker, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046))) &
                CStr(ResourceLookup.GetString(4328))
            Dim tableName As String = CStr(ResourceLookup.GetString(14102))
            Return RunQueryToTable(sql, tableName, conn)
        End Function

        Public Shared Function RunQueryToTable(ByVal sql As Object, ByVal tableName As Object, ByVal conn As Object) As DataTable
            Dim adapter As New MySqlDataAdapter()
            Dim ds As New DataSet()
            Dim table As New DataTable()
            Dim sqlText As String = CStr(sql)
            Dim cmd As New MySqlCommand(sqlText, CType(conn, MySqlConnection))
            ' Fill opens a closed connection for the call and closes it again, so callers need not
            ' open it first.
            Try
                adapter.SelectCommand = cmd
                adapter.Fill(ds, CStr(tableName))
                table = ds.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
                Return table
            End Try
        End Function

        Public Shared Function ExecuteAndCheckRows(ByVal value As Object) As Boolean
            Dim sql As String = CStr(ResourceLookup.GetString(67670)) &
                MySqlHelper.EscapeString(If(CStr(value), "")) &
                CStr(ResourceLookup.GetString(4328))
            Dim conn As MySqlConnection = CType(CType(AppState.ddt, SettingsLoader).GetFirstValue(), MySqlConnection)
            Dim cmd As New MySqlCommand(sql, conn)
            ' ExecuteNonQuery needs an already open connection and returns the affected row count,
            ' so zero rows gives False, while a closed connection or SQL error throws to the
            ' caller.
            If cmd.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function
    End Class
End Namespace
