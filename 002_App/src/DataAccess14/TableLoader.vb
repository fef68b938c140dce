Imports MySql.Data.MySqlClient

Namespace DataAccess14
Class TableLoader
    Public Shared Function LoadTable(ByVal s As Object) As DataTable
        Dim conn As MySqlConnection
        Dim sqlx As String
        Dim tableName As String
        conn = Application2.AppState.ddt.GetFirstValue()
        ' The argument is escaped with MySqlHelper.EscapeString before being spliced between two
        ' resource fragments, so quotes in it cannot end the SQL literal.
        sqlx = Localization3.ResourceLookup.GetString(66754) & MySqlHelper.EscapeString(CStr(s)) & Localization3.ResourceLookup.GetString(4328)
        tableName = Localization3.ResourceLookup.GetString(14102)
        Return FillTable(sqlx, tableName, conn)
    End Function

    Public Shared Function FillTable(ByVal sql As Object, ByVal tableName As Object, ByVal conn As Object) As DataTable
        Dim adapter As New MySqlDataAdapter()
        Dim ds As New DataSet()
        Dim dtTemp As New DataTable()
        Dim result As DataTable
        Dim sqlx As String = CStr(sql)
        Dim cmd As New MySqlCommand(sqlx, CType(conn, MySqlConnection))
        Try
            adapter.SelectCommand = cmd
            ' Fill opens the connection if it is closed and closes it afterwards, and stores the
            ' rows under tableName so the next line can look them up.
            adapter.Fill(ds, CStr(tableName))
            dtTemp = ds.Tables(CStr(tableName))
            result = dtTemp
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
            result = dtTemp
        End Try
        Return result
    End Function
End Class
End Namespace
