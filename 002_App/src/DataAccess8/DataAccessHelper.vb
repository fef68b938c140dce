' Runs SQL against the MySQL connection held as the first value of AppState.ddt, with statement
' text taken from ResourceLookup by numeric key. The read methods open a reader, report only
' whether a row came back, and close the reader before returning. The write methods report whether
' ExecuteNonQuery changed at least one row. Values spliced into SQL text go through 转义文本 first,
' and the save methods also bind WorkflowState fields to named MySqlParameter objects. No method
' opens or closes the connection, so it must already be open whenever any of them is called.
Imports MySql.Data.MySqlClient
Imports Application2
Imports Localization3
Imports App.Workflow

Namespace DataAccess8
Friend Class DataAccessHelper
    ''' <summary>
    ''' DirectCast makes a non-String argument throw InvalidCastException instead of being
    ''' converted. Nothing is returned as Nothing, so at that point in the concatenated query no
    ''' text is inserted.
    ''' </summary>
    Private Shared Function 转义文本(ByVal 值 As Object) As String
        Dim 文本 As String = DirectCast(值, String)
        If 文本 Is Nothing Then
            Return Nothing
        End If
        Return MySqlHelper.EscapeString(文本)
    End Function

    ''' <summary>
    ''' Each row's first column goes into its own slot, so three rows leave the caller's array with
    ''' bounds 0 to 2. With no rows, the array is left exactly as passed in and the result is False,
    ''' so True always means at least one element was written.
    ''' </summary>
    Public Shared Function FillStringArrayFromQuery(ByRef 可重复数组() As String) As Boolean
        Dim 返回结果 As Boolean
        Dim 查询 As MySqlCommand
        Dim 数据表读取器 As MySqlDataReader
        Dim i As Long
        Dim 数据库连接器 As MySqlConnection
        Dim 查询字符串 As String

        数据库连接器 = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        查询字符串 = ResourceLookup.GetString(51442)
        查询 = New MySqlCommand(查询字符串, 数据库连接器)
        数据表读取器 = 查询.ExecuteReader()
        Try
        ' Starting at -1 makes the first successful Read produce index 0.
        i = -1
        If 数据表读取器.HasRows Then
            Do While 数据表读取器.Read()
                i += 1
                ' Because the array is passed ByRef, each ReDim Preserve replaces the caller's
                ' array with one that is a slot longer and keeps the earlier values.
                ReDim Preserve 可重复数组(CInt(i))
                可重复数组(CInt(i)) = CStr(数据表读取器.GetValue(0))
            Loop
            数据表读取器.Close()
            返回结果 = True
        Else
            数据表读取器.Close()
            返回结果 = False
        End If
        Finally
            数据表读取器.Close()
        End Try
        Return 返回结果
    End Function

    ''' <summary>
    ''' The query is three resource fragments with the two escaped arguments between them. Only the
    ''' first Read matters, so any matching row gives True, whatever its columns hold.
    ''' </summary>
    Public Shared Function CheckRecordExists(ByVal 参数1 As Object, ByVal 参数2 As Object) As Boolean
        Dim 返回结果 As Boolean
        Dim 查询 As MySqlCommand
        Dim 数据表读取器 As MySqlDataReader
        Dim 数据库连接器 As MySqlConnection
        Dim 查询字符串 As String

        数据库连接器 = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        查询字符串 = ResourceLookup.GetString(51714) & 转义文本(参数1) & ResourceLookup.GetString(51776) & 转义文本(参数2) & ResourceLookup.GetString(4328)
        查询 = New MySqlCommand(查询字符串, 数据库连接器)
        数据表读取器 = 查询.ExecuteReader()
        If 数据表读取器.Read() Then
            数据表读取器.Close()
            返回结果 = True
        Else
            数据表读取器.Close()
            返回结果 = False
        End If
        Return 返回结果
    End Function

    ''' <summary>
    ''' This matches CheckRecordExists except for the middle fragment. Key 51798 is the same joiner
    ''' used by SaveRecordSimple, SaveRecordShort and ExecuteAffectedCheck, where it separates
    ''' SecondText from FirstText.
    ''' </summary>
    Public Shared Function TryFindRecord(ByVal 参数1 As Object, ByVal 参数2 As Object) As Boolean
        Dim 返回结果 As Boolean
        Dim 查询 As MySqlCommand
        Dim 数据表读取器 As MySqlDataReader
        Dim 数据库连接器 As MySqlConnection
        Dim 查询字符串 As String

        数据库连接器 = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        查询字符串 = ResourceLookup.GetString(51714) & 转义文本(参数1) & ResourceLookup.GetString(51798) & 转义文本(参数2) & ResourceLookup.GetString(4328)
        查询 = New MySqlCommand(查询字符串, 数据库连接器)
        数据表读取器 = 查询.ExecuteReader()
        If 数据表读取器.Read() Then
            数据表读取器.Close()
            返回结果 = True
        Else
            数据表读取器.Close()
            返回结果 = False
        End If
        Return 返回结果
    End Function

    ''' <summary>
    ''' This takes no input, and the result says only whether the fixed query returns a row, not
    ''' what that row contains.
    ''' </summary>
    Public Shared Function ReadFlagFromQuery() As Boolean
        Dim 返回结果 As Boolean
        Dim 查询 As MySqlCommand
        Dim 数据表读取器 As MySqlDataReader
        Dim 数据库连接器 As MySqlConnection
        Dim 查询字符串 As String

        数据库连接器 = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        查询字符串 = ResourceLookup.GetString(51822)
        查询 = New MySqlCommand(查询字符串, 数据库连接器)
        数据表读取器 = 查询.ExecuteReader()
        If 数据表读取器.Read() Then
            数据表读取器.Close()
            返回结果 = True
        Else
            数据表读取器.Close()
            返回结果 = False
        End If
        Return 返回结果
    End Function

    ''' <summary>
    ''' No column is read, so True means only that a row matches the escaped argument. In the False
    ''' case LoadRecord would hand back an unfilled WorkflowState.
    ''' </summary>
    Public Shared Function ExecuteFlagQuery(ByVal 参数1 As Object) As Boolean
        Dim 返回结果 As Boolean
        Dim 查询 As MySqlCommand
        Dim 数据表读取器 As MySqlDataReader
        Dim 数据库连接器 As MySqlConnection
        Dim 查询字符串 As String

        数据库连接器 = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        查询字符串 = ResourceLookup.GetString(51886) & 转义文本(参数1) & ResourceLookup.GetString(4328)
        查询 = New MySqlCommand(查询字符串, 数据库连接器)
        数据表读取器 = 查询.ExecuteReader()
        ' The reader is closed on both branches because the connection comes from
        ' AppState.ddt and is reused. Connector/NET allows only one open reader per
        ' connection.
        If 数据表读取器.Read() Then
            数据表读取器.Close()
            返回结果 = True
        Else
            数据表读取器.Close()
            返回结果 = False
        End If
        Return 返回结果
    End Function

    ''' <summary>
    ''' The statement text is entirely from resource 51968, so every value arrives through the seven
    ''' bound parameters. Index order is fixed: 0 SecondText, 1 FirstText, 2 ThirdText, 3 Caption, 4
    ''' IsReady (Bit), 5 Note, 6 Prefix. The names come from keys 52132 to 52194, and the other save
    ''' methods reuse these keys for the same fields.
    ''' </summary>
    Public Shared Function SaveRecordParameters(ByVal 记录 As Object) As Boolean
        Dim 查询 As MySqlCommand
        Dim 数据库连接器 As MySqlConnection
        Dim 查询字符串 As String
        Dim 查询参数() As MySqlParameter
        Dim 参数数组() As MySqlParameter

        查询字符串 = ResourceLookup.GetString(51968)
        参数数组 = New MySqlParameter(6) {}
        参数数组(0) = New MySqlParameter(ResourceLookup.GetString(52132), MySqlDbType.VarChar)
        参数数组(1) = New MySqlParameter(ResourceLookup.GetString(52142), MySqlDbType.VarChar)
        参数数组(2) = New MySqlParameter(ResourceLookup.GetString(52152), MySqlDbType.VarChar)
        参数数组(3) = New MySqlParameter(ResourceLookup.GetString(52162), MySqlDbType.VarChar)
        参数数组(4) = New MySqlParameter(ResourceLookup.GetString(52172), MySqlDbType.Bit)
        参数数组(5) = New MySqlParameter(ResourceLookup.GetString(52184), MySqlDbType.VarChar)
        参数数组(6) = New MySqlParameter(ResourceLookup.GetString(52194), MySqlDbType.VarChar)
        查询参数 = 参数数组
        数据库连接器 = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        查询 = New MySqlCommand(查询字符串, 数据库连接器)
        If 查询参数 IsNot Nothing Then
            查询.Parameters.AddRange(查询参数)
        End If
        查询参数(0).Value = DirectCast(记录, WorkflowState).SecondText
        查询参数(1).Value = DirectCast(记录, WorkflowState).FirstText
        查询参数(2).Value = DirectCast(记录, WorkflowState).ThirdText
        查询参数(3).Value = DirectCast(记录, WorkflowState).Caption
        查询参数(4).Value = DirectCast(记录, WorkflowState).IsReady
        查询参数(5).Value = DirectCast(记录, WorkflowState).Note
        查询参数(6).Value = DirectCast(记录, WorkflowState).Prefix
        ' ExecuteNonQuery returns the number of rows changed. One or more gives True, zero gives
        ' False, and database errors propagate to the caller.
        If 查询.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' SecondText and FirstText are used twice here: escaped into the statement text around
    ''' fragment 51798, and bound as parameters 0 and 1. ThirdText and Prefix are bound under the
    ''' same name keys that SaveRecordParameters uses for them.
    ''' </summary>
    Public Shared Function SaveRecordSimple(ByVal 记录 As Object) As Boolean
        Dim 查询 As MySqlCommand
        Dim 数据库连接器 As MySqlConnection
        Dim 查询字符串 As String
        Dim 查询参数() As MySqlParameter
        Dim 参数数组() As MySqlParameter

        查询字符串 = ResourceLookup.GetString(52208) & 转义文本(DirectCast(记录, WorkflowState).SecondText) & ResourceLookup.GetString(51798) & 转义文本(DirectCast(记录, WorkflowState).FirstText) & ResourceLookup.GetString(4328)
        参数数组 = New MySqlParameter(3) {}
        参数数组(0) = New MySqlParameter(ResourceLookup.GetString(52132), MySqlDbType.VarChar)
        参数数组(1) = New MySqlParameter(ResourceLookup.GetString(52142), MySqlDbType.VarChar)
        参数数组(2) = New MySqlParameter(ResourceLookup.GetString(52152), MySqlDbType.VarChar)
        参数数组(3) = New MySqlParameter(ResourceLookup.GetString(52194), MySqlDbType.VarChar)
        查询参数 = 参数数组
        数据库连接器 = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        查询 = New MySqlCommand(查询字符串, 数据库连接器)
        If 查询参数 IsNot Nothing Then
            查询.Parameters.AddRange(查询参数)
        End If
        查询参数(0).Value = DirectCast(记录, WorkflowState).SecondText
        查询参数(1).Value = DirectCast(记录, WorkflowState).FirstText
        查询参数(2).Value = DirectCast(记录, WorkflowState).ThirdText
        查询参数(3).Value = DirectCast(记录, WorkflowState).Prefix
        If 查询.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The row is picked the same way as in SaveRecordSimple, but only Note is bound, under key
    ''' 52184, which is the same name SaveRecordParameters gives it at index 5.
    ''' </summary>
    Public Shared Function SaveRecordShort(ByVal 记录 As Object) As Boolean
        Dim 查询 As MySqlCommand
        Dim 数据库连接器 As MySqlConnection
        Dim 查询字符串 As String
        Dim 查询参数() As MySqlParameter
        Dim 参数数组() As MySqlParameter

        查询字符串 = ResourceLookup.GetString(52328) & 转义文本(DirectCast(记录, WorkflowState).SecondText) & ResourceLookup.GetString(51798) & 转义文本(DirectCast(记录, WorkflowState).FirstText) & ResourceLookup.GetString(4328)
        参数数组 = New MySqlParameter(0) {}
        参数数组(0) = New MySqlParameter(ResourceLookup.GetString(52184), MySqlDbType.VarChar)
        查询参数 = 参数数组
        数据库连接器 = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        查询 = New MySqlCommand(查询字符串, 数据库连接器)
        If 查询参数 IsNot Nothing Then
            查询.Parameters.AddRange(查询参数)
        End If
        查询参数(0).Value = DirectCast(记录, WorkflowState).Note
        If 查询.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' No parameters are bound. The statement uses the escaped pair in the same shape as
    ''' TryFindRecord, and True means it changed at least one row.
    ''' </summary>
    Public Shared Function ExecuteAffectedCheck(ByVal 参数1 As Object, ByVal 参数2 As Object) As Boolean
        Dim 查询 As MySqlCommand
        Dim 数据库连接器 As MySqlConnection
        Dim 查询字符串 As String

        查询字符串 = ResourceLookup.GetString(52398) & 转义文本(参数1) & ResourceLookup.GetString(51798) & 转义文本(参数2) & ResourceLookup.GetString(4328)
        数据库连接器 = CType(AppState.ddt.GetFirstValue(), MySqlConnection)
        查询 = New MySqlCommand(查询字符串, 数据库连接器)
        If 查询.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' One account by name, through the same query as ExecuteFlagQuery, its columns in the order
    ''' SaveRecordParameters binds them; an empty record when there is no such account.
    ''' </summary>
    Public Shared Function LoadRecord(ByVal 参数1 As Object) As WorkflowState
        ' The new WorkflowState is returned untouched when no row is read, so callers get defaults
        ' rather than Nothing.
        Dim 记录 As New WorkflowState
        Dim 查询 As New MySqlCommand(ResourceLookup.GetString(51886) & 转义文本(参数1) & ResourceLookup.GetString(4328), CType(AppState.ddt.GetFirstValue(), MySqlConnection))
        ' Using closes the reader even if a conversion below throws, which keeps the shared
        ' connection free for the next command.
        Using 数据表读取器 As MySqlDataReader = 查询.ExecuteReader()
            If 数据表读取器.Read() Then
                记录.SecondText = Convert.ToString(数据表读取器.GetValue(0))
                记录.FirstText = Convert.ToString(数据表读取器.GetValue(1))
                记录.ThirdText = Convert.ToString(数据表读取器.GetValue(2))
                记录.Caption = Convert.ToString(数据表读取器.GetValue(3))
                记录.IsReady = Not IsDBNull(数据表读取器.GetValue(4)) AndAlso Convert.ToBoolean(数据表读取器.GetValue(4))
                记录.Note = Convert.ToString(数据表读取器.GetValue(5))
                记录.Prefix = Convert.ToString(数据表读取器.GetValue(6))
            End If
        End Using
        Return 记录
    End Function
End Class
End Namespace
