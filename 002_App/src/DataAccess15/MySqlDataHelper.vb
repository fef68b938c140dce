' Runs MySQL reads, a delete and an update against the 开单资料, 提货预录 and 用户参数 tables. The two Build
' methods take their connection from Application2.AppState.ddt.GetFirstValue(), join fixed SQL
' pieces with the two pickers' dates, and pass the result to FillDataTable or FillCommandTable.
' Those fill a DataSet and return the named table. Read errors are caught and shown in a message
' box, while the delete and update methods let exceptions reach the caller.
Imports MySql.Data.MySqlClient

Namespace DataAccess15
    Class MySqlDataHelper
        Public Shared Function BuildReportTable(startPicker As Object, endPicker As Object) As DataTable
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            ' Dim parts(4) gives five slots, indices 0 to 4, which are concatenated in order: the
            ' query head, the first date, the middle clause, the second date and the closing
            ' quote.
            Dim parts(4) As String
            parts(0) = "SELECT @开单类型,@开单数量,@量方,@小件数,@大件数,@多件数,@内件数,@主要类型,@内物,@保险类型,@送货类型,@发货代码,@发帐号,@到货代码,@到帐号,@二次,@警示 FROM 开单资料 WHERE @发货代码='"
            ' Each date becomes a four-digit year, month and day joined by hyphens, quoted by the
            ' neighbouring pieces.
            parts(1) = Format(CType(startPicker, DateTimePicker).Value, "yyyy-MM-dd")
            parts(2) = "' OR @到货代码='"
            parts(3) = Format(CType(endPicker, DateTimePicker).Value, "yyyy-MM-dd")
            parts(4) = "'"
            Dim sql As String = String.Concat(parts)
            Dim dt As DataTable = FillDataTable(sql, "开单资料", conn)
            Return dt
        End Function

        Public Shared Function BuildQueryTable(startPicker As Object, endPicker As Object, account As Object) As DataTable
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            ' There are seven slots here, and slot 1 holds the placeholder that the account
            ' parameter fills.
            Dim parts(6) As String
            parts(0) = "SELECT @开单类型,@开单数量,@量方,@小件数,@大件数,@多件数,@内件数,@主要类型,@内物,@保险类型,@送货类型,@发货代码,@发帐号,@到货代码,@到帐号,@二次,@警示 FROM 开单资料 WHERE @发帐号="
            parts(1) = "?"
            parts(2) = " OR @发货代码='"
            parts(3) = Format(CType(startPicker, DateTimePicker).Value, "yyyy-MM-dd")
            parts(4) = "' OR @到货代码='"
            parts(5) = Format(CType(endPicker, DateTimePicker).Value, "yyyy-MM-dd")
            parts(6) = "'"
            Dim sql As String = String.Concat(parts)
            Dim dc As New MySqlCommand(sql, conn)
            ' Only the account goes through a parameter, because the dates are already part of the
            ' command text.
            dc.Parameters.Add(New MySqlParameter("发帐号", MySqlDbType.VarChar)).Value = CStr(account)
            Dim dt As DataTable = FillCommandTable(dc, "开单资料")
            Return dt
        End Function

        Private Shared Function FillCommandTable(dc As MySqlCommand, tableName As String) As DataTable
            Dim dt As New DataTable
            Dim da As New MySqlDataAdapter
            Dim ds As New DataSet
            Dim result As DataTable
            Try
                da.SelectCommand = dc
                da.Fill(ds, tableName)
                dt = ds.Tables(tableName)
                result = dt
            Catch ex As Exception
                ' On error the result falls back to the empty DataTable made at the start, so
                ' callers cannot tell a failure from an empty result.
                MsgBox(ex.ToString)
                result = dt
            End Try
            Return result
        End Function

        Public Shared Function FillDataTable(sqlText As Object, tableName As Object, connection As Object) As DataTable
            Dim sql As String = sqlText
            Dim dt As New DataTable
            Dim da As New MySqlDataAdapter
            ' The casts of sqlText and connection happen before the Try, so a wrong argument type
            ' throws to the caller instead of showing a message.
            Dim dc As New MySqlCommand(sql, CType(connection, MySqlConnection))
            Dim ds As New DataSet
            Dim result As DataTable
            Try
                da.SelectCommand = dc
                da.Fill(ds, CStr(tableName))
                dt = ds.Tables(CStr(tableName))
                result = dt
            Catch ex As Exception
                MsgBox(ex.ToString)
                result = dt
            End Try
            Return result
        End Function

        Public Shared Function DeletePreEntry(orderNumber As Object) As Boolean
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            Dim sql As String = "DELETE FROM 提货预录 WHERE 读单编号=?"
            Dim dc As New MySqlCommand(sql, conn)
            dc.Parameters.Add(New MySqlParameter("读单编号", MySqlDbType.VarChar)).Value = CStr(orderNumber)
            Dim i As Integer = dc.ExecuteNonQuery
            ' An order number that matches no row gives 0 and therefore False.
            Return i > 0
        End Function

        Public Shared Function SaveRecord(record As Object) As Boolean
            Dim cmd As MySqlCommand
            Dim ss As MySqlParameter()
            Dim sql As String = "Update 用户参数 set 客户工号=?,客户快递=? where 读单编号=?"
            ' The array order matches the three ? placeholders: the time, the status text and then
            ' the order number.
            ss = {New MySqlParameter("客户工号", MySqlDbType.DateTime), New MySqlParameter("客户快递", MySqlDbType.VarChar), New MySqlParameter("读单编号", MySqlDbType.VarChar)}
            Dim conn As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
            cmd = New MySqlCommand(sql, conn)
            Dim b As Boolean = ss IsNot Nothing
            If b Then
                cmd.Parameters.AddRange(ss)
            End If
            ' Values are set after AddRange, and this still works because the collection holds
            ' these same parameter objects. A record that is not a Timing.TimestampTracker makes
            ' the cast throw.
            ss(0).Value = CType(record, Timing.TimestampTracker).EndTime
            ss(1).Value = CType(record, Timing.TimestampTracker).StatusText
            ss(2).Value = CStr(CType(record, Timing.TimestampTracker).FirstText)
            Dim i As Integer = cmd.ExecuteNonQuery
            Return i > 0
        End Function
    End Class
End Namespace
