Imports Application2
Imports Localization3
Imports MySql.Data.MySqlClient
Imports Records3

Namespace Records3
    Friend Class StatusRecord
        Sub New()
            Refresh()
        End Sub

        Public Id As Long
        Public OccurredAt As DateTime
        Public Title, Description, Category, Owner, Remark, Status

        Public Sub Refresh()
            Id = 0
            OccurredAt = CDate(Format(Now, CStr(ResourceLookup.GetString(16046))))
            Title = ""
            Description = ""
            Category = ""
            Owner = ""
            Remark = ""
            Status = ""
        End Sub
    End Class
End Namespace

Namespace Persistence
    Friend Class RecordRepository

        Public Shared Function QueryRecords(ByVal 起始时间 As Object, ByVal 截至时间 As Object) As DataTable
            Dim 临时数据库连接 As MySqlConnection
            Dim 数据 As DataTable
            Dim 串, 表名 As String
            临时数据库连接 = AppState.ddt.GetFirstValue()
            串 = CStr(ResourceLookup.GetString(67812)) &
                Format(CType(起始时间, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046))) &
                CStr(ResourceLookup.GetString(16446)) &
                Format(CType(截至时间, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046))) &
                CStr(ResourceLookup.GetString(4328))
            表名 = CStr(ResourceLookup.GetString(14102))
            数据 = FillRecordTable(串, 表名, 临时数据库连接)
            Return 数据
        End Function

        Public Shared Function QueryRecordsByFilter(ByVal 起始时间 As Object, ByVal 截至时间 As Object, ByVal 条件 As Object) As DataTable
            Dim 临时数据库连接 As MySqlConnection
            Dim 数据 As DataTable
            Dim 表名, 串 As String
            临时数据库连接 = AppState.ddt.GetFirstValue()
            串 = CStr(ResourceLookup.GetString(67968)) &
                CStr(条件) &
                CStr(ResourceLookup.GetString(67138)) &
                Format(CType(起始时间, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046))) &
                CStr(ResourceLookup.GetString(16446)) &
                Format(CType(截至时间, DateTimePicker).Value, CStr(ResourceLookup.GetString(16046))) &
                CStr(ResourceLookup.GetString(4328))
            表名 = CStr(ResourceLookup.GetString(14102))
            数据 = FillRecordTable(串, 表名, 临时数据库连接)
            Return 数据
        End Function

        Public Shared Function FillRecordTable(ByVal 串 As Object, ByVal 表名 As Object, ByVal 临时数据库连接 As Object) As DataTable
            Dim 读取命令 As MySqlCommand
            Dim 适配器 As MySqlDataAdapter
            Dim 数据集 As DataSet
            Dim 获取数据, 结果 As DataTable
            Dim 命令串 As String
            适配器 = New MySqlDataAdapter
            数据集 = New DataSet
            获取数据 = New DataTable
            命令串 = CStr(串)
            读取命令 = New MySqlCommand(命令串, CType(临时数据库连接, MySqlConnection))
            Try
                适配器.SelectCommand = 读取命令
                适配器.Fill(数据集, CStr(表名))
                获取数据 = 数据集.Tables(CStr(表名))
                结果 = 获取数据
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
                结果 = 获取数据
            End Try
            Return 结果
        End Function

        Public Shared Function SaveRecord(ByVal 值1 As Object, ByVal 值2 As Object, ByVal 值3 As Object, ByVal 值4 As Object) As Boolean
            Dim 读取命令 As MySqlCommand
            Dim 临时数据库连接 As MySqlConnection
            Dim 读取器 As MySqlDataReader
            Dim 获取 As Boolean
            Dim 串 As String
            Dim 有数据 As Boolean
            临时数据库连接 = AppState.ddt.GetFirstValue()
            串 = CStr(ResourceLookup.GetString(68108)) &
                MySqlHelper.EscapeString(Convert.ToString(值1)) &
                CStr(ResourceLookup.GetString(68186)) &
                MySqlHelper.EscapeString(Convert.ToString(值2)) &
                CStr(ResourceLookup.GetString(18108)) &
                MySqlHelper.EscapeString(Convert.ToString(值3)) &
                CStr(ResourceLookup.GetString(68214)) &
                MySqlHelper.EscapeString(Convert.ToString(值4)) &
                CStr(ResourceLookup.GetString(4328))
            读取命令 = New MySqlCommand(串, 临时数据库连接)
            读取器 = 读取命令.ExecuteReader
            有数据 = 读取器.Read
            If 有数据 Then
                读取器.Close()
                获取 = True
            Else
                读取器.Close()
                获取 = False
            End If
            Return 获取
        End Function

        Public Shared Function UpdateRecord(ByVal 出账 As Object) As Boolean
            Dim 更新写入 As MySqlCommand
            Dim 临时数据库连接 As MySqlConnection
            Dim 出账的内容 As MySqlParameter()
            Dim 串 As String
            串 = CStr(ResourceLookup.GetString(68242))
            出账的内容 = New MySqlParameter() {
                New MySqlParameter(CStr(ResourceLookup.GetString(67520)), MySqlDbType.DateTime),
                New MySqlParameter(CStr(ResourceLookup.GetString(68452)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(68466)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(53440)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(19518)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(68480)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(68494)), MySqlDbType.VarChar)}
            临时数据库连接 = AppState.ddt.GetFirstValue()
            更新写入 = New MySqlCommand(串, 临时数据库连接)
            If Not 出账的内容 Is Nothing Then
                更新写入.Parameters.AddRange(出账的内容)
            End If
            出账的内容(0).Value = DirectCast(出账, StatusRecord).OccurredAt
            出账的内容(1).Value = DirectCast(出账, StatusRecord).Title
            出账的内容(2).Value = DirectCast(出账, StatusRecord).Description
            出账的内容(3).Value = DirectCast(出账, StatusRecord).Category
            出账的内容(4).Value = DirectCast(出账, StatusRecord).Owner
            出账的内容(5).Value = DirectCast(出账, StatusRecord).Remark
            出账的内容(6).Value = DirectCast(出账, StatusRecord).Status
            If 更新写入.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Shared Function InsertRecord(ByVal 出账 As Object) As Boolean
            Dim 写入 As MySqlCommand
            Dim 临时数据库连接 As MySqlConnection
            Dim 写入参数 As MySqlParameter()
            Dim 串 As String
            串 = CStr(ResourceLookup.GetString(68506)) &
                MySqlHelper.EscapeString(Convert.ToString(DirectCast(出账, StatusRecord).Title)) &
                CStr(ResourceLookup.GetString(68186)) &
                MySqlHelper.EscapeString(Convert.ToString(DirectCast(出账, StatusRecord).Description)) &
                CStr(ResourceLookup.GetString(68722)) &
                MySqlHelper.EscapeString(Convert.ToString(DirectCast(出账, StatusRecord).Owner)) &
                CStr(ResourceLookup.GetString(4328))
            写入参数 = New MySqlParameter() {
                New MySqlParameter(CStr(ResourceLookup.GetString(67520)), MySqlDbType.DateTime),
                New MySqlParameter(CStr(ResourceLookup.GetString(68452)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(68466)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(53440)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(19518)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(68480)), MySqlDbType.VarChar),
                New MySqlParameter(CStr(ResourceLookup.GetString(68494)), MySqlDbType.VarChar)}
            临时数据库连接 = AppState.ddt.GetFirstValue()
            写入 = New MySqlCommand(串, 临时数据库连接)
            If Not 写入参数 Is Nothing Then
                写入.Parameters.AddRange(写入参数)
            End If
            写入参数(0).Value = DirectCast(出账, StatusRecord).OccurredAt
            写入参数(1).Value = DirectCast(出账, StatusRecord).Title
            写入参数(2).Value = DirectCast(出账, StatusRecord).Description
            写入参数(3).Value = DirectCast(出账, StatusRecord).Category
            写入参数(4).Value = DirectCast(出账, StatusRecord).Owner
            写入参数(5).Value = DirectCast(出账, StatusRecord).Remark
            写入参数(6).Value = DirectCast(出账, StatusRecord).Status
            If 写入.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

    End Class
End Namespace
