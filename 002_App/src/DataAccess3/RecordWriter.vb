' Saves one timing record to a MySQL database through a parameterized command. The SQL text and
' every parameter name are fetched by integer id through GetLabel, so the statement and its
' seventeen placeholders are defined outside this code. SaveRecord builds typed parameters and
' binds them to a command on a connection taken from shared application state. It then copies the
' record's fields in index order and reports whether any row was affected. The constructor runs
' the bootstrapper before registering the new instance.
Namespace DataAccess3
    Partial Friend Class RecordWriter

        ''' <summary>
        ''' Initialization runs first, so startup has happened before RegisterInstance receives this
        ''' object.
        ''' </summary>
        Public Sub New()
            EnsureInitialized()
            RegisterInstance(Me)
        End Sub

#Region "保存方法"

        ''' <summary>
        ''' 执行保存语句
        ''' </summary>
        Public Shared Function SaveRecord(ByVal AddModel As Object) As Boolean
            ' The statement text comes from a resource id rather than a literal; its placeholders
            ' must match the seventeen names fetched below.
            Dim TmpSql As String = CStr(GetLabel(33556))
            Dim Parameters() As MySql.Data.MySqlClient.MySqlParameter
            ' An upper bound of 16 gives 17 slots, indices 0 to 16. Adding a column means raising
            ' this bound and adding both a declaration and a value assignment at the same index.
            Parameters = New MySql.Data.MySqlClient.MySqlParameter(16) {}                                           'MySql参数数组
            ' Each slot pairs a looked-up name with a MySQL type: Decimal at 1, 2 and 7, DateTime
            ' at 4, 8 and 11 to 13, and VarChar elsewhere.
            Parameters(0) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(19518)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            Parameters(1) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31284)), MySql.Data.MySqlClient.MySqlDbType.Decimal)
            Parameters(2) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31298)), MySql.Data.MySqlClient.MySqlDbType.Decimal)
            Parameters(3) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31312)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            Parameters(4) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31326)), MySql.Data.MySqlClient.MySqlDbType.DateTime)
            Parameters(5) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31344)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            Parameters(6) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31360)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            Parameters(7) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31378)), MySql.Data.MySqlClient.MySqlDbType.Decimal)
            Parameters(8) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31394)), MySql.Data.MySqlClient.MySqlDbType.DateTime)
            Parameters(9) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31408)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            Parameters(10) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(19728)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            Parameters(11) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31422)), MySql.Data.MySqlClient.MySqlDbType.DateTime)
            Parameters(12) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31440)), MySql.Data.MySqlClient.MySqlDbType.DateTime)
            Parameters(13) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31458)), MySql.Data.MySqlClient.MySqlDbType.DateTime)
            Parameters(14) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31476)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            Parameters(15) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(31492)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            Parameters(16) = New MySql.Data.MySqlClient.MySqlParameter(CStr(GetLabel(19690)), MySql.Data.MySqlClient.MySqlDbType.VarChar)
            ' The connection is whatever ddt.GetFirstValue returns, and CType throws
            ' InvalidCastException if that is not a MySqlConnection. ExecuteNonQuery needs it
            ' open, and nothing here opens or closes it.
            Dim Conn As MySql.Data.MySqlClient.MySqlConnection = CType(Application2.AppState.ddt.GetFirstValue(), MySql.Data.MySqlClient.MySqlConnection)
            Dim Cmd As New MySql.Data.MySqlClient.MySqlCommand(TmpSql, Conn)            'MySql查询
            Dim LcPar As Boolean = Not (Parameters Is Nothing)
            If LcPar Then
                Cmd.Parameters.AddRange(Parameters)
            End If
            ' AddModel must be a TimestampRecord, or CType throws; Nothing fails on the member
            ' access. Each index ties a property to the name and type declared at the same index
            ' above, so reordering one list without the other misbinds columns.
            Parameters(0).Value = CType(AddModel, App.Timing.TimestampRecord).Label
            Parameters(1).Value = CType(AddModel, App.Timing.TimestampRecord).Weight
            Parameters(2).Value = CType(AddModel, App.Timing.TimestampRecord).Offset
            Parameters(3).Value = CType(AddModel, App.Timing.TimestampRecord).Notes
            Parameters(4).Value = CType(AddModel, App.Timing.TimestampRecord).StartedAt
            Parameters(5).Value = CType(AddModel, App.Timing.TimestampRecord).Prefix
            Parameters(6).Value = CType(AddModel, App.Timing.TimestampRecord).Suffix
            Parameters(7).Value = CType(AddModel, App.Timing.TimestampRecord).Scale
            Parameters(8).Value = CType(AddModel, App.Timing.TimestampRecord).CheckedAt
            Parameters(9).Value = CType(AddModel, App.Timing.TimestampRecord).Title
            Parameters(10).Value = CType(AddModel, App.Timing.TimestampRecord).Summary
            Parameters(11).Value = CType(AddModel, App.Timing.TimestampRecord).CreatedAt
            Parameters(12).Value = CType(AddModel, App.Timing.TimestampRecord).UpdatedAt
            Parameters(13).Value = CType(AddModel, App.Timing.TimestampRecord).LastSeenAt
            Parameters(14).Value = CType(AddModel, App.Timing.TimestampRecord).Owner
            Parameters(15).Value = CType(AddModel, App.Timing.TimestampRecord).Marker
            Parameters(16).Value = CType(AddModel, App.Timing.TimestampRecord).Tag
            ' Any affected-row count of 1 or more gives True, for example 1 gives True and 0 gives
            ' False. Database errors arrive as exceptions, not as False.
            If Cmd.ExecuteNonQuery > 0 Then Return True Else Return False
        End Function

#End Region

        ''' <summary>
        ''' Delegates to the bootstrapper; the constructor calls this before each registration.
        ''' </summary>
        Friend Shared Sub EnsureInitialized()
            Startup2.Bootstrapper.Initialize()
        End Sub

        ''' <summary>
        ''' Returns the resource lookup's result for the id as Object, so callers wrap it in CStr.
        ''' </summary>
        Friend Shared Function GetLabel(ByVal e As Integer) As Object
            Return Localization3.ResourceLookup.GetString(e)
        End Function

    End Class
End Namespace
