' Reads and writes rows of a MySQL store through shared functions that each build one command on
' the common connection and turn its outcome into a Boolean, an array, a DataTable or a
' SampleState. The salesguide lookups either fill a caller's string array row by row or go through
' FillDataTable, which the two DataTable getters share. The remaining statements are put together
' from ResourceLookup fragments with escaped or invariant-formatted values in between, or carry
' the six SampleState fields as typed parameters. The class has no fields, so nothing carries over
' from one call to the next apart from the connection itself.
Imports MySql.Data.MySqlClient
Imports System.Globalization
Imports Localization3
Imports Telemetry

Namespace DataAccess6
''' <summary>
''' Every method takes its connection from Application2.AppState.ddt.GetFirstValue() and never
''' opens, closes or disposes it, so that connection must already be open before any of these calls.
''' </summary>
Class DatabaseGateway
    ''' <summary>
    ''' Copies the first column of every salesguide row into items and returns True, or returns
    ''' False and leaves items untouched when the table has no rows; channelName is selected but
    ''' never read.
    ''' </summary>
    Public Shared Function FillStringColumn(ByRef items As String()) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
        Dim sql As String
        Dim myrader As MySqlDataReader

        Dim x As Long

        sql = "SELECT channelID,channelName FROM `salesguide` "
        mycmd = New MySqlCommand(sql, con)
        myrader = mycmd.ExecuteReader
        ' The Try starts only after ExecuteReader, so a failed execute has no reader to close; the
        ' Finally closes it if a row conversion throws, and the extra Close after a branch's own
        ' Close has no further effect.
        Try
        If myrader.HasRows Then
            While myrader.Read

                ' Indexing restarts at 0, so a longer array passed in is cut to the row count;
                ' with three rows the upper bound becomes 0, then 1, then 2, for a final length of
                ' 3.
                ReDim Preserve items(x)

                items(x) = myrader.GetValue(0)

                x = x + 1
            End While
            myrader.Close()
            FillStringColumn = True
        Else
            myrader.Close()
            FillStringColumn = False
        End If
        Finally
            myrader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Does the same as FillStringColumn but only for rows whose ancestorID equals id, and returns
    ''' False when none match.
    ''' </summary>
    Public Shared Function FillStringsFromQuery(ByRef items As String(), id As Object) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
        Dim sql As String
        Dim myrader As MySqlDataReader
        Dim x As Long

        sql = "SELECT channelID,channelName FROM `salesguide` where ancestorID=@ancestorID"
        mycmd = New MySqlCommand(sql, con)
        ' The id goes in as a bound string parameter rather than as SQL text, so an id of 5 is
        ' sent as "5".
        mycmd.Parameters.AddWithValue("@ancestorID", Convert.ToString(id))
        myrader = mycmd.ExecuteReader
        Try
        If myrader.HasRows Then
            While myrader.Read

                ReDim Preserve items(x)

                items(x) = myrader.GetValue(0)

                x = x + 1
            End While
            myrader.Close()
            FillStringsFromQuery = True
        Else
            myrader.Close()
            FillStringsFromQuery = False
        End If
        Finally
            myrader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Puts the escaped key between two resource fragments and hands the result to FillDataTable,
    ''' which names the table salesguide.
    ''' </summary>
    Public Shared Function GetDataTableByKey(key As Object) As DataTable
        Dim sql As String
        Dim con As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
        sql = ResourceLookup.GetString(43564) & MySqlHelper.EscapeString(Convert.ToString(key)) & ResourceLookup.GetString(4328)
        GetDataTableByKey = FillDataTable(sql, "salesguide", con)
    End Function
    Public Shared Function GetDataTable(id As Object) As DataTable
        Dim sql As String
        Dim con As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
        ' EscapeString escapes quote characters, so the value cannot end the single-quoted
        ' literal; an id of O'B becomes 'O\'B'.
        sql = "select * from salesguide where ancestorID = '" & MySqlHelper.EscapeString(Convert.ToString(id)) & "'"
        GetDataTable = FillDataTable(sql, "salesguide", con)
    End Function
    ''' <summary>
    ''' query and tableName arrive as Object and are converted implicitly where a String is needed.
    ''' Any exception is shown in a message box rather than thrown, and the caller then gets the
    ''' empty DataTable created below.
    ''' </summary>
    Public Shared Function FillDataTable(query As Object, tableName As Object, ByVal cona As Object) As DataTable
        Dim mya As MySqlDataAdapter
        Dim myconreq As MySqlCommand
        Dim sets As DataSet
        Dim tables As DataTable
        Dim sql As String

        mya = New MySqlDataAdapter
        sets = New DataSet
        tables = New DataTable
        sql = query
        myconreq = New MySqlCommand(sql, cona)
        Try
            mya.SelectCommand = myconreq
            ' Fill stores the result under tableName, and the next line reads it back by that same
            ' name, so the two must stay identical.
            mya.Fill(sets, tableName)
            tables = sets.Tables(tableName)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        FillDataTable = tables
    End Function
    ''' <summary>
    ''' The Long id is appended as its plain digits, and the result is True as soon as one row can
    ''' be read.
    ''' </summary>
    Public Shared Function ExistsById(id As Long) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
        Dim sql As String
        Dim myrader As MySqlDataReader

        sql = ResourceLookup.GetString(43836) & id
        mycmd = New MySqlCommand(sql, con)
        myrader = mycmd.ExecuteReader
        If myrader.Read Then
            myrader.Close()
            ExistsById = True
        Else
            myrader.Close()
            ExistsById = False
        End If
    End Function
    ''' <summary>
    ''' Uses the same framing as GetDataTableByKey, an escaped key followed by fragment 4328, but
    ''' only checks whether a first row exists.
    ''' </summary>
    Public Shared Function HasRecordsByKey(key As Object) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
        Dim sql As String
        Dim myrader As MySqlDataReader

        sql = ResourceLookup.GetString(43902) & MySqlHelper.EscapeString(Convert.ToString(key)) & ResourceLookup.GetString(4328)
        mycmd = New MySqlCommand(sql, con)
        myrader = mycmd.ExecuteReader
        If myrader.Read Then
            myrader.Close()
            HasRecordsByKey = True
        Else
            myrader.Close()
            HasRecordsByKey = False
        End If
    End Function
    Public Shared Function InsertRecordText(key As Object, value1 As Double, value2 As Double, note As Object) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
        Dim sql As String
        Dim myrader As MySqlDataReader

        ' Formatting the Doubles with InvariantCulture keeps a period as the decimal separator on
        ' every locale, so 1234.5 never becomes 1234,5 under a comma locale.
        sql = ResourceLookup.GetString(43902) & MySqlHelper.EscapeString(Convert.ToString(key)) & ResourceLookup.GetString(43974) & value1.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44000) & value2.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44024) & MySqlHelper.EscapeString(Convert.ToString(note)) & ResourceLookup.GetString(4328)
        mycmd = New MySqlCommand(sql, con)
        myrader = mycmd.ExecuteReader
        ' The result is True only if the statement returns at least one readable row.
        If myrader.Read Then
            myrader.Close()
            InsertRecordText = True
        Else
            myrader.Close()
            InsertRecordText = False
        End If
    End Function
    ''' <summary>
    ''' Fills a new SampleState from columns 0 to 6 by position, so the column order of the resource
    ''' query must match these assignments.
    ''' </summary>
    Public Shared Function LoadRecord(id As Long) As SampleState
        Dim mycmd As MySqlCommand
        Dim record As New SampleState
        Dim con As MySqlConnection = Application2.AppState.ddt.GetFirstValue()
        Dim sql As String
        Dim myrader As MySqlDataReader

        sql = ResourceLookup.GetString(44050) & id
        mycmd = New MySqlCommand(sql, con)
        myrader = mycmd.ExecuteReader
        Try
        ' When no row matches, the SampleState is still returned with its default field values, so
        ' callers cannot detect a miss by testing for Nothing.
        If myrader.Read Then
            ' CLng, CStr and CDbl throw on a database NULL, and the Finally still closes the
            ' reader when they do.
            record.Ticks = CLng(myrader.GetValue(0))
            record.Label = CStr(myrader.GetValue(1))
            record.Ratio = CDbl(myrader.GetValue(2))
            record.Offset = CDbl(myrader.GetValue(3))
            record.Title = CStr(myrader.GetValue(4))
            record.Caption = CStr(myrader.GetValue(5))
            record.Weight = CDbl(myrader.GetValue(6))
            myrader.Close()
            LoadRecord = record
        Else
            myrader.Close()
            LoadRecord = record
        End If
        Finally
            myrader.Close()
        End Try
    End Function
    ''' <summary>
    ''' record must be a SampleState, or every CType below throws InvalidCastException. Ticks is not
    ''' bound here; only the six listed fields are sent.
    ''' </summary>
    Public Shared Function UpdateRecord(record As Object) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection
        Dim sql As String

        sql = ResourceLookup.GetString(44172)
        Dim parameters As MySqlParameter() = {
            New MySqlParameter(ResourceLookup.GetString(38274), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44358), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(44372), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(19456), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44386), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44400), MySqlDbType.Decimal)}
        con = Application2.AppState.ddt.GetFirstValue()
        mycmd = New MySqlCommand(sql, con)
        If parameters IsNot Nothing Then
            mycmd.Parameters.AddRange(parameters)
        End If
        ' Values are set after AddRange, which still works because the command holds these same
        ' parameter objects.
        parameters(0).Value = CType(record, SampleState).Label
        parameters(1).Value = CType(record, SampleState).Ratio
        parameters(2).Value = CType(record, SampleState).Offset
        parameters(3).Value = CType(record, SampleState).Title
        parameters(4).Value = CType(record, SampleState).Caption
        parameters(5).Value = CType(record, SampleState).Weight
        ' Returns True when the server reports at least one affected row.
        If mycmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function InsertRecord(record As Object) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection
        Dim sql As String

        ' Label, Ratio, Offset and Title are written into the SQL text itself, escaped or
        ' invariant-formatted, while the same six parameters as in UpdateRecord are attached as
        ' well.
        sql = ResourceLookup.GetString(44414) & MySqlHelper.EscapeString(Convert.ToString(CType(record, SampleState).Label)) & ResourceLookup.GetString(43974) & CType(record, SampleState).Ratio.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44000) & CType(record, SampleState).Offset.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44024) & MySqlHelper.EscapeString(Convert.ToString(CType(record, SampleState).Title)) & ResourceLookup.GetString(4328)
        Dim parameters As MySqlParameter() = {
            New MySqlParameter(ResourceLookup.GetString(38274), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44358), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(44372), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(19456), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44386), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44400), MySqlDbType.Decimal)}
        con = Application2.AppState.ddt.GetFirstValue()
        mycmd = New MySqlCommand(sql, con)
        If parameters IsNot Nothing Then
            mycmd.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, SampleState).Label
        parameters(1).Value = CType(record, SampleState).Ratio
        parameters(2).Value = CType(record, SampleState).Offset
        parameters(3).Value = CType(record, SampleState).Title
        parameters(4).Value = CType(record, SampleState).Caption
        parameters(5).Value = CType(record, SampleState).Weight
        If mycmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function ReplaceRecord(record As Object) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection
        Dim sql As String

        ' The record's Ticks is appended after fragment 44612, and the six other fields travel as
        ' parameters, as in UpdateRecord.
        sql = ResourceLookup.GetString(44612) & CType(record, SampleState).Ticks
        Dim parameters As MySqlParameter() = {
            New MySqlParameter(ResourceLookup.GetString(38274), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44358), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(44372), MySqlDbType.Decimal),
            New MySqlParameter(ResourceLookup.GetString(19456), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44386), MySqlDbType.VarChar),
            New MySqlParameter(ResourceLookup.GetString(44400), MySqlDbType.Decimal)}
        con = Application2.AppState.ddt.GetFirstValue()
        mycmd = New MySqlCommand(sql, con)
        If parameters IsNot Nothing Then
            mycmd.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, SampleState).Label
        parameters(1).Value = CType(record, SampleState).Ratio
        parameters(2).Value = CType(record, SampleState).Offset
        parameters(3).Value = CType(record, SampleState).Title
        parameters(4).Value = CType(record, SampleState).Caption
        parameters(5).Value = CType(record, SampleState).Weight
        If mycmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs the statement with ExecuteNonQuery and returns True when the count it reports is
    ''' greater than zero.
    ''' </summary>
    Public Shared Function HasMatchingRows(key As Object) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection
        Dim sql As String

        sql = ResourceLookup.GetString(44804) & MySqlHelper.EscapeString(Convert.ToString(key)) & ResourceLookup.GetString(4328)
        con = Application2.AppState.ddt.GetFirstValue()
        mycmd = New MySqlCommand(sql, con)
        If mycmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function UpdateRecordText(key As Object, value1 As Double, value2 As Double, note As Object) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection
        Dim sql As String

        ' Builds the text the same way as InsertRecordText but with leading fragment 44862, and
        ' decides success by the affected-row count rather than by reading a row.
        sql = ResourceLookup.GetString(44862) & MySqlHelper.EscapeString(Convert.ToString(key)) & ResourceLookup.GetString(43974) & value1.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44000) & value2.ToString(CultureInfo.InvariantCulture) & ResourceLookup.GetString(44024) & MySqlHelper.EscapeString(Convert.ToString(note)) & ResourceLookup.GetString(4328)
        con = Application2.AppState.ddt.GetFirstValue()
        mycmd = New MySqlCommand(sql, con)
        If mycmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function DeleteByKey(key As Object) As Boolean
        Dim mycmd As MySqlCommand
        Dim con As MySqlConnection
        Dim sql As String

        ' Uses the same leading fragment as UpdateRecordText with only the escaped key, and
        ' returns True when any row is affected.
        sql = ResourceLookup.GetString(44862) & MySqlHelper.EscapeString(Convert.ToString(key)) & ResourceLookup.GetString(4328)
        con = Application2.AppState.ddt.GetFirstValue()
        mycmd = New MySqlCommand(sql, con)
        If mycmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
End Namespace
