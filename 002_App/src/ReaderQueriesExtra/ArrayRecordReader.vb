Imports Application2
Imports Localization3
Imports Samples

Namespace ReaderQueriesExtra
''' <summary>
''' Reads rows for a date range taken from two DateTimePickers. FillRows copies the first column of
''' every row into a string array, and LoadRecord reads the first row's three values for a given
''' code into a SampleStats. Both take their connection from AppState.ddt.GetFirstValue and build
''' the query from resource strings joined with the formatted picker dates. FillRows lets errors
''' reach its caller, while LoadRecord catches them and returns a result.
''' </summary>
Friend Class ArrayRecordReader
    Public Shared Function FillRows(ByRef MuArray() As String, BeginPicker As Object, EndPicker As Object) As Boolean
        Dim MySqlConn As MySql.Data.MySqlClient.MySqlConnection = AppState.ddt.GetFirstValue()
        Dim SQL As String
        SQL = ResourceLookup.GetString(21634) & Format(DirectCast(BeginPicker, DateTimePicker).Value, ResourceLookup.GetString(16046)) & ResourceLookup.GetString(16446) & Format(DirectCast(EndPicker, DateTimePicker).Value, ResourceLookup.GetString(16046)) & ResourceLookup.GetString(16464)
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, MySqlConn)
        ' ExecuteReader sits outside the Try, so a failing query is thrown to the caller before
        ' Finally can apply.
        Dim myReader As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        Try
        Dim Index As Long = -1
        ' The array is reset to one slot holding Nothing, so a query with no rows leaves that
        ' one-element array, and the False result tells it apart from a single real row.
        ReDim MuArray(0)
        If myReader.HasRows Then
            While myReader.Read
                Index += 1
                ' The array grows by one slot per row. Index starts at -1, so three rows land at
                ' indices 0, 1 and 2.
                ReDim Preserve MuArray(Index)
                MuArray(Index) = CStr(myReader.GetValue(0))
            End While
            myReader.Close()
            Return True
        Else
            myReader.Close()
            Return False
        End If
        Finally
            ' Finally also runs when Read or CStr throws, closing the reader before the exception
            ' leaves the method.
            myReader.Close()
        End Try
    End Function

    Public Shared Function LoadRecord(AddCode As Object, BeginPicker As Object, EndPicker As Object) As SampleStats
        Dim myReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim Testok As New SampleStats
        Try
            Dim MySqlConn As MySql.Data.MySqlClient.MySqlConnection = AppState.ddt.GetFirstValue()
            ' Only the leading query string differs from RecordLoader.LoadRecord.
            Dim SQL As String = ResourceLookup.GetString(36004) & DirectCast(AddCode, String) & ResourceLookup.GetString(22064) & Format(DirectCast(BeginPicker, DateTimePicker).Value, ResourceLookup.GetString(16046)) & ResourceLookup.GetString(16446) & Format(DirectCast(EndPicker, DateTimePicker).Value, ResourceLookup.GetString(16046)) & ResourceLookup.GetString(4328)
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(SQL, MySqlConn)
            myReader = cmd.ExecuteReader()
            If myReader.Read Then
                Testok.Index = myReader.GetInt32(0)
                ' If a later column fails to convert, the Catch returns the SampleStats with the
                ' fields that were already set, for example Index filled and High and Low left at
                ' their defaults.
                Testok.High = CDbl(myReader.GetValue(1))
                Testok.Low = CDbl(myReader.GetValue(2))
                myReader.Close()
                Return Testok
            Else
                myReader.Close()
                Return Testok
            End If
        Catch ex As Exception
            Try
                myReader.Close()
            Catch ex2 As Exception
            End Try
            Return Testok
        End Try
    End Function
End Class
End Namespace
