' Runs MySQL reads and writes on a connection cast from AppState.ddt.GetFirstValue(). SaveRecord
' copies a TimestampedRecord into a parameterised update. ReadDateValue fetches a date by id and
' falls back to Now. Neither method opens or closes the connection, so it must already be open.
' CacheEntry holds a counter and a value.
Imports MySql.Data.MySqlClient
Imports Application2
Imports Records5

Namespace Data2
Class MySqlDataAccess
    Public Shared Function SaveRecord(ByVal x As Object) As Boolean
        Dim sqlString As String
        Dim sqlConnection As MySqlConnection
        Dim sqlCommand As MySqlCommand
        Dim par() As MySqlParameter
        sqlString = "update `kdrq` set times=@times,timee=@timee where regtime=@regtime"
        ' Values are assigned after AddRange. The command holds these same parameter objects, so
        ' the later assignments still reach the query.
        Dim myparameters(2) As MySqlParameter
        myparameters(0) = New MySqlParameter("@regtime", MySqlDbType.DateTime)
        myparameters(1) = New MySqlParameter("@times", MySqlDbType.VarChar)
        myparameters(2) = New MySqlParameter("@timee", MySqlDbType.VarChar)
        par = myparameters

        sqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        sqlCommand = New MySqlCommand(sqlString, sqlConnection)
        If par IsNot Nothing Then
            sqlCommand.Parameters.AddRange(par)
        End If
        ' CType throws InvalidCastException if x is not a TimestampedRecord. CreatedAt is matched
        ' against regtime, Name fills times and Description fills timee.
        par(0).Value = CType(x, TimestampedRecord).CreatedAt
        par(1).Value = CType(x, TimestampedRecord).Name
        par(2).Value = CType(x, TimestampedRecord).Description
        ' True when at least one row matched regtime, false when none did.
        Return sqlCommand.ExecuteNonQuery() > 0
    End Function

    Public Shared Function ReadDateValue(ByVal id As Object) As DateTime
        Dim sqlString As String
        Dim sqlConnection As MySqlConnection
        Dim sqlCommand As MySqlCommand
        Dim dr As MySqlDataReader
        Dim tx As DateTime
        tx = Now
        sqlConnection = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        sqlString = "select * from `site.example` where id=@id"
        sqlCommand = New MySqlCommand(sqlString, sqlConnection)
        sqlCommand.Parameters.AddWithValue("@id", id)
        dr = sqlCommand.ExecuteReader()
        Dim b As Boolean = dr.Read()
        If b Then
            ' With select *, column 0 is taken, so the result depends on the table's column order.
            ' If no row is found, the Now captured earlier is returned.
            tx = CDate(dr.GetValue(0))
            dr.Close()
            Return tx
        End If
        dr.Close()
        Return tx
    End Function

End Class
End Namespace

Namespace State2
    Class CacheEntry
        Public Counter As Long = 0
        Public Value As Object = ""
    End Class
End Namespace
