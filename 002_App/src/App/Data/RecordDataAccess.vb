Namespace App.Data
    Partial Friend Class RecordDataAccess

        ''' <summary>
        ''' Each new instance runs InitializeDependencies first and only then passes itself to
        ''' RegisterInstance, so the startup step has finished before the instance is registered.
        ''' The data methods are all Shared and are reached without an instance.
        ''' </summary>
        Public Sub New()

            InitializeDependencies()

            RegisterInstance(Me)

        End Sub

        ''' <summary>
        ''' Runs the query stored under resource 54938 and copies the first column of every row into
        ''' 出库信息, one element per row, in the order the reader returns them. It returns True when at
        ''' least one row came back. With no rows it returns False and leaves the caller's array as
        ''' it was.
        ''' </summary>
        Public Shared Function FillStringArray(ByRef 出库信息 As String()) As Boolean

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader

            Dim iii As Long

            Dim sql As String

            ' The connection is neither opened nor closed here, so it must already be usable for
            ' ExecuteReader. Only one reader can be open on it at a time, which is why every path
            ' below closes the reader before the method returns.
            msqlcon = Application2.AppState.ddt.GetFirstValue()

            sql = Localization3.ResourceLookup.GetString(54938)

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)

            myreader = msqlcmd.ExecuteReader

            ' Starting at -1 puts the first row at index 0. After n rows the array has exactly n
            ' elements (upper bound n - 1), whatever size it had before. An array passed in as
            ' Nothing is created by the first ReDim Preserve.
            iii = -1

            If myreader.HasRows Then

                ' The Finally closes the reader even when a value fails to convert to String, so
                ' the connection can take the next command while the exception still reaches the
                ' caller.
                Try

                    While myreader.Read

                        iii = iii + 1

                        ' ReDim Preserve sets the length to iii + 1 and copies the existing
                        ' elements across, so values from earlier rows are kept.
                        ReDim Preserve 出库信息(iii)

                        出库信息(iii) = myreader.GetValue(0)

                    End While

                Finally

                    myreader.Close()

                End Try

                Return True

            Else

                ' The Try above covers only the row loop, so the empty case has to close the
                ' reader itself.
                myreader.Close()

                Return False

            End If

        End Function

        ''' <summary>
        ''' Uses the same query text as FillStringArray (resource 54938) and fills 出账件id the same
        ''' way, one element per row. The difference is that it runs on the connection the caller
        ''' passes in. conn is typed Object and goes straight into the MySqlCommand constructor, so
        ''' at run time it has to be a MySqlConnection.
        ''' </summary>
        Public Shared Function FillStringArrayFromConnection(ByRef 出账件id As String(), ByVal conn As Object) As Boolean

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader

            Dim iii As Long

            Dim sql As String

            iii = -1

            sql = Localization3.ResourceLookup.GetString(54938)

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, conn)

            myreader = msqlcmd.ExecuteReader

            If myreader.HasRows Then

                Try

                    While myreader.Read

                        iii = iii + 1

                        ReDim Preserve 出账件id(iii)

                        出账件id(iii) = myreader.GetValue(0)

                    End While

                Finally

                    myreader.Close()

                End Try

                Return True

            Else

                myreader.Close()

                Return False

            End If

        End Function

        ''' <summary>
        ''' Runs query 54984 and fills two parallel arrays from each row. Column 0 goes to 出账件运费 and
        ''' column 1 goes to 出账件. Returns True only when at least one row was read.
        ''' </summary>
        Public Shared Function FillTwoStringArrays(ByRef 出账件运费 As String(), ByRef 出账件 As String()) As Boolean

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader

            Dim iii As Long

            Dim sql As String

            iii = -1

            msqlcon = Application2.AppState.ddt.GetFirstValue()

            sql = Localization3.ResourceLookup.GetString(54984)

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)

            myreader = msqlcmd.ExecuteReader

            If myreader.HasRows Then

                Try

                    While myreader.Read

                        iii = iii + 1

                        ' Both arrays are resized before either is assigned, so they always have
                        ' the same length and index i in one belongs with index i in the other. If
                        ' a conversion fails partway through a row, the unfilled element stays
                        ' Nothing.
                        ReDim Preserve 出账件运费(iii)

                        ReDim Preserve 出账件(iii)

                        出账件运费(iii) = myreader.GetValue(0)

                        出账件(iii) = myreader.GetValue(1)

                    End While

                Finally

                    myreader.Close()

                End Try

                Return True

            Else

                myreader.Close()

                Return False

            End If

        End Function

        ''' <summary>
        ''' Looks up one value by key. The SQL is the text of resource 55040, then the escaped key,
        ''' then the text of resource 4328. Only the first column of the first row is read. Further
        ''' rows are ignored, and no match gives an empty string.
        ''' </summary>
        Public Shared Function QueryFirstString(ByVal 运单号 As Object) As String

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader

            Dim sql As String

            Dim id As String

            msqlcon = Application2.AppState.ddt.GetFirstValue()

            ' CStr turns the Object key into text, and a Nothing key becomes an empty string.
            ' EscapeString then backslash-escapes quotes and other special characters so the key
            ' can sit inside a quoted literal in the concatenated statement.
            sql = Localization3.ResourceLookup.GetString(55040) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(运单号)) & Localization3.ResourceLookup.GetString(4328)

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)

            myreader = msqlcmd.ExecuteReader

            ' The Finally closes the reader again so it is also closed when GetValue or the String
            ' conversion throws. On the normal path the branches below have already closed it.
            Try

            If myreader.Read Then

                id = myreader.GetValue(0)

                myreader.Close()

            Else

                myreader.Close()

                id = ""

            End If

            Finally

                myreader.Close()

            End Try

            Return id

        End Function

        ''' <summary>
        ''' Same single-value lookup as QueryFirstString, on the connection from
        ''' Application2.AppState. Resource 55112 is the prefix, the escaped 出库单号 sits in the
        ''' middle, and resource 4328 closes it. It returns the first column of the first row, or an
        ''' empty string when nothing matches.
        ''' </summary>
        Public Shared Function FindStringByKey(ByVal 出库单号 As Object) As String

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader

            Dim sql As String

            Dim id As String

            msqlcon = Application2.AppState.ddt.GetFirstValue()
            sql = Localization3.ResourceLookup.GetString(55112) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(出库单号)) & Localization3.ResourceLookup.GetString(4328)
            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)
            myreader = msqlcmd.ExecuteReader
            Try
            ' Read moves to the first row only, so any later matches never affect the result.
            If myreader.Read Then
                id = myreader.GetValue(0)
                myreader.Close()
            Else
                myreader.Close()
                id = ""
            End If
            Finally
                myreader.Close()
            End Try
            Return id
        End Function

        ''' <summary>
        ''' Runs the same query as QueryFirstString (prefix 55040, suffix 4328) on a connection
        ''' supplied by the caller. conn must be a MySqlConnection at run time. Nothing here opens
        ''' it, so the caller has to hand it over ready for a command.
        ''' </summary>
        Public Shared Function QueryStringWithConnection(ByVal 运单号 As Object, ByVal conn As Object) As String

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader

            Dim sql As String

            Dim id As String

            sql = Localization3.ResourceLookup.GetString(55040) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(运单号)) & Localization3.ResourceLookup.GetString(4328)

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, conn)

            myreader = msqlcmd.ExecuteReader

            Try

            If myreader.Read Then

                id = myreader.GetValue(0)

                myreader.Close()

            Else

                myreader.Close()

                id = ""

            End If

            Finally

                myreader.Close()

            End Try

            Return id

        End Function

        ''' <summary>
        ''' Caller-connection counterpart of FindStringByKey. It uses the same prefix 55112 and
        ''' suffix 4328 around the escaped 出库单号, and returns the same empty string when there is no
        ''' row.
        ''' </summary>
        Public Shared Function QueryStringValue(ByVal 出库单号 As Object, ByVal conn As Object) As String

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader

            Dim sql As String

            Dim id As String

            sql = Localization3.ResourceLookup.GetString(55112) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(出库单号)) & Localization3.ResourceLookup.GetString(4328)

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, conn)

            myreader = msqlcmd.ExecuteReader

            Try

            If myreader.Read Then

                id = myreader.GetValue(0)

                myreader.Close()

            Else

                myreader.Close()

                id = ""

            End If

            Finally

                myreader.Close()

            End Try

            Return id

        End Function

        ''' <summary>
        ''' Loads the result of query 55184 into a DataTable named by resource 14102, using the
        ''' connection from Application2.AppState. All execution and error handling happen in
        ''' FillDataTable.
        ''' </summary>
        Public Shared Function GetDataTable() As DataTable

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim sql As String

            Dim 表名 As String

            Dim table As DataTable

            msqlcon = Application2.AppState.ddt.GetFirstValue()

            sql = Localization3.ResourceLookup.GetString(55184)

            表名 = Localization3.ResourceLookup.GetString(14102)

            table = FillDataTable(sql, 表名, msqlcon)

            Return table

        End Function

        ''' <summary>
        ''' Runs 查询语句 through a MySqlDataAdapter into a new DataSet under the name 表名, then returns
        ''' that table from the DataSet. The adapter opens a closed connection for the Fill and
        ''' closes it again afterwards; an already open connection is left open. On any exception
        ''' the full exception text appears in a message box, and the separate empty DataTable
        ''' created at the start is returned, so every call yields a table object.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal 查询语句 As Object, ByVal 表名 As Object, ByVal conn As Object) As DataTable

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim adapter As New Global.MySql.Data.MySqlClient.MySqlDataAdapter

            Dim ds As New DataSet

            Dim table As New DataTable

            Dim sql As String

            sql = 查询语句

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, conn)

            Try

                adapter.SelectCommand = msqlcmd

                adapter.Fill(ds, CStr(表名))

                ' Fill stores its rows under the name 表名, so looking the table up by the same name
                ' returns what was just loaded.
                table = ds.Tables(CStr(表名))

                Return table

            Catch ex As Exception

                MsgBox(ex.ToString)

                Return table

            End Try

        End Function

        ''' <summary>
        ''' Existence check: builds query 55512 + escaped id + 4328 and reads no column values. One
        ''' matching row or many both give True, and an empty result gives False.
        ''' </summary>
        Public Shared Function HasMatchingRow(ByVal id As Object) As Boolean

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader

            Dim sql As String

            msqlcon = Application2.AppState.ddt.GetFirstValue()

            sql = Localization3.ResourceLookup.GetString(55512) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(id)) & Localization3.ResourceLookup.GetString(4328)

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)

            myreader = msqlcmd.ExecuteReader

            If myreader.Read Then

                myreader.Close()

                Return True

            Else

                myreader.Close()

                Return False
            End If

        End Function

        ''' <summary>
        ''' Existence check built from the same prefix as HasMatchingRow (resource 55512), followed
        ''' by the escaped 字段名, the text of resource 55580, the escaped 查询值 and the suffix 4328. 字段名
        ''' goes into the SQL first even though 查询值 is the first parameter, so swapping the
        ''' arguments at a call site produces a different query.
        ''' </summary>
        Public Shared Function TryRunFieldQuery(ByVal 查询值 As Object, ByVal 字段名 As Object) As Boolean

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader

            Dim sql As String

            msqlcon = Application2.AppState.ddt.GetFirstValue()

            sql = Localization3.ResourceLookup.GetString(55512) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(字段名)) & Localization3.ResourceLookup.GetString(55580) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(查询值)) & Localization3.ResourceLookup.GetString(4328)

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)

            myreader = msqlcmd.ExecuteReader

            ' As in HasMatchingRow, only whether a first row exists decides the result. An error
            ' from ExecuteReader is not caught and reaches the caller.
            If myreader.Read Then

                myreader.Close()

                Return True

            Else

                myreader.Close()

                Return False
            End If

        End Function

        ''' <summary>
        ''' Reads one record by key (resource 55606 + escaped id + 4328) into a new
        ''' dp.SessionContext. Columns are read by position 0 to 20, so the query must select them
        ''' in exactly the order assigned below. Errors never reach the caller, and an object is
        ''' returned in every case: filled when a row is found, as constructed when none is, and
        ''' partly filled after a failure.
        ''' </summary>
        Public Shared Function LoadRecord(ByVal id As Object) As dp.SessionContext

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            ' Starting as Nothing lets the Catch below tell whether ExecuteReader ever ran before
            ' it tries to close the reader.
            Dim myreader As Global.MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Dim sql As String

            Dim 出账单 As New dp.SessionContext

            Try

                msqlcon = Application2.AppState.ddt.GetFirstValue()

                sql = Localization3.ResourceLookup.GetString(55606) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(id)) & Localization3.ResourceLookup.GetString(4328)

                msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)

                myreader = msqlcmd.ExecuteReader

                If myreader.Read Then

                    ' Columns 0 to 9 each have their own Try. A value that cannot be converted,
                    ' such as a database NULL, falls back to 0 or an empty string, and reading
                    ' continues with the next column.
                    Try : 出账单.当前id = CLng(myreader.GetValue(0)) : Catch es As Exception : 出账单.当前id = 0 : End Try

                    Try : 出账单.出账单号 = CStr(myreader.GetValue(1)) : Catch es As Exception : 出账单.出账单号 = "" : End Try

                    Try : 出账单.出库单号 = CStr(myreader.GetValue(2)) : Catch es As Exception : 出账单.出库单号 = "" : End Try

                    Try : 出账单.出账方 = CStr(myreader.GetValue(3)) : Catch es As Exception : 出账单.出账方 = "" : End Try

                    Try : 出账单.入账方 = CStr(myreader.GetValue(4)) : Catch es As Exception : 出账单.入账方 = "" : End Try

                    Try : 出账单.电子邮箱 = CStr(myreader.GetValue(5)) : Catch es As Exception : 出账单.电子邮箱 = "" : End Try

                    Try : 出账单.联系电话 = CStr(myreader.GetValue(6)) : Catch es As Exception : 出账单.联系电话 = "" : End Try

                    Try : 出账单.手机号码 = CStr(myreader.GetValue(7)) : Catch es As Exception : 出账单.手机号码 = "" : End Try

                    Try : 出账单.转贷银行 = CStr(myreader.GetValue(8)) : Catch es As Exception : 出账单.转贷银行 = "" : End Try

                    ' For 银行账户 the fallback is the text of resource 54920 rather than an empty
                    ' string.
                    Try : 出账单.银行账户 = CStr(myreader.GetValue(9)) : Catch es As Exception : 出账单.银行账户 = Localization3.ResourceLookup.GetString(54920) : End Try

                    出账单.代收货款 = CStr(myreader.GetValue(10))

                    出账单.快递运费 = CDbl(myreader.GetValue(11))

                    出账单.缺件运费 = CDbl(myreader.GetValue(12))

                    出账单.保价费 = CDbl(myreader.GetValue(13))

                    出账单.其他费用 = CDbl(myreader.GetValue(14))

                    出账单.应收款 = CDbl(myreader.GetValue(15))

                    出账单.现金抵扣 = CDbl(myreader.GetValue(16))

                    出账单.实收款 = CDbl(myreader.GetValue(17))

                    出账单.欠款金额 = CDbl(myreader.GetValue(18))

                    出账单.预付运费 = CDbl(myreader.GetValue(19))

                    出账单.收入类别 = CDbl(myreader.GetValue(20))

                    ' Columns 10 to 20 above have no per-field Try. The first one that fails to
                    ' convert jumps to the outer Catch, so the returned object keeps every field
                    ' set before it and leaves the rest untouched. 代收货款 is taken as text; the
                    ' others go through CDbl.
                    myreader.Close()

                    Return 出账单

                Else

                    ' No matching row: the SessionContext goes back with whatever initial values
                    ' its own type gives it.
                    myreader.Close()

                    Return 出账单

                End If

            Catch ex As Exception

                ' Any exception ends here, from fetching the connection through the last CDbl. The
                ' reader is closed only if it was opened and is still open, and the object is
                ' returned in whatever state it had reached.
                If myreader IsNot Nothing AndAlso Not myreader.IsClosed Then myreader.Close()

                Return 出账单

            End Try

        End Function

        ''' <summary>
        ''' Inserts one record from a dp.SessionContext using the statement in resource 55956 and
        ''' twenty named parameters, whose names also come from resources and must match that
        ''' statement's placeholders. 出账单 is declared Object but cast with DirectCast, so anything
        ''' other than a SessionContext throws InvalidCastException. Returns True when the server
        ''' reports at least one affected row.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal 出账单 As Object) As Boolean

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim sql As String

            Dim my_para As Global.MySql.Data.MySqlClient.MySqlParameter()

            sql = Localization3.ResourceLookup.GetString(55956)

            ' Upper bound 19 gives twenty elements. Indices 0 to 9 are VarChar and 10 to 19 are
            ' Decimal, in the same field order as the assignments below. 当前id is not among them,
            ' so the value LoadRecord reads from column 0 is never sent.
            my_para = New Global.MySql.Data.MySqlClient.MySqlParameter(19) {}

            my_para(0) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(52194), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(1) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56614), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(2) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(38288), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(3) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56628), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(4) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56638), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(5) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(53454), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(6) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56650), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(7) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56664), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(8) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56680), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(9) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56690), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(10) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56708), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(11) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56728), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(12) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56746), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(13) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56770), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(14) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56794), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(15) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56818), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(16) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56842), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(17) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56866), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(18) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56890), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(19) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56914), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            ' Parameter i carries the field LoadRecord reads from column i + 1. For example,
            ' parameter 0 is 出账单号 (column 1) and parameter 19 is 收入类别 (column 20). 代收货款 is sent as
            ' VarChar, matching how LoadRecord reads it as text.
            my_para(0).Value = DirectCast(出账单, dp.SessionContext).出账单号

            my_para(1).Value = DirectCast(出账单, dp.SessionContext).出库单号

            my_para(2).Value = DirectCast(出账单, dp.SessionContext).出账方

            my_para(3).Value = DirectCast(出账单, dp.SessionContext).入账方

            my_para(4).Value = DirectCast(出账单, dp.SessionContext).电子邮箱

            my_para(5).Value = DirectCast(出账单, dp.SessionContext).联系电话

            my_para(6).Value = DirectCast(出账单, dp.SessionContext).手机号码

            my_para(7).Value = DirectCast(出账单, dp.SessionContext).转贷银行

            my_para(8).Value = DirectCast(出账单, dp.SessionContext).银行账户

            my_para(9).Value = DirectCast(出账单, dp.SessionContext).代收货款

            my_para(10).Value = DirectCast(出账单, dp.SessionContext).快递运费

            my_para(11).Value = DirectCast(出账单, dp.SessionContext).缺件运费

            my_para(12).Value = DirectCast(出账单, dp.SessionContext).保价费

            my_para(13).Value = DirectCast(出账单, dp.SessionContext).其他费用

            my_para(14).Value = DirectCast(出账单, dp.SessionContext).应收款

            my_para(15).Value = DirectCast(出账单, dp.SessionContext).现金抵扣

            my_para(16).Value = DirectCast(出账单, dp.SessionContext).实收款

            my_para(17).Value = DirectCast(出账单, dp.SessionContext).欠款金额

            my_para(18).Value = DirectCast(出账单, dp.SessionContext).预付运费

            my_para(19).Value = DirectCast(出账单, dp.SessionContext).收入类别

            ' The connection is fetched only after all parameters are built, so a failed cast on
            ' 出账单 throws before any command exists.
            msqlcon = Application2.AppState.ddt.GetFirstValue()

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)

            msqlcmd.Parameters.AddRange(my_para)

            ' ExecuteNonQuery returns the affected-row count, and zero gives False. A server error
            ' is not caught here and reaches the caller as an exception.
            If msqlcmd.ExecuteNonQuery > 0 Then

                Return True

            Else

                Return False

            End If

        End Function

        ''' <summary>
        ''' Updates the record selected by the 出账单号 of 出账单. That value is escaped into the SQL
        ''' between resource 56938 and suffix 4328. The same twenty parameters as InsertRecord, with
        ''' the same names, types and order, carry the values. Returns True only when at least one
        ''' row is reported affected.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal 出账单 As Object) As Boolean

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim sql As String

            Dim my_para As Global.MySql.Data.MySqlClient.MySqlParameter()

            ' The key is read from the object before any parameter is built, so a
            ' non-SessionContext argument fails here with InvalidCastException.
            sql = Localization3.ResourceLookup.GetString(56938) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(DirectCast(出账单, dp.SessionContext).出账单号)) & Localization3.ResourceLookup.GetString(4328)

            my_para = New Global.MySql.Data.MySqlClient.MySqlParameter(19) {}

            my_para(0) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(52194), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(1) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56614), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(2) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(38288), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(3) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56628), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(4) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56638), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(5) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(53454), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(6) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56650), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(7) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56664), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(8) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56680), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(9) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56690), Global.MySql.Data.MySqlClient.MySqlDbType.VarChar)

            my_para(10) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56708), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(11) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56728), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(12) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56746), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(13) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56770), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(14) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56794), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(15) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56818), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(16) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56842), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(17) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56866), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(18) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56890), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(19) = New Global.MySql.Data.MySqlClient.MySqlParameter(Localization3.ResourceLookup.GetString(56914), Global.MySql.Data.MySqlClient.MySqlDbType.Decimal)

            my_para(0).Value = DirectCast(出账单, dp.SessionContext).出账单号

            my_para(1).Value = DirectCast(出账单, dp.SessionContext).出库单号

            my_para(2).Value = DirectCast(出账单, dp.SessionContext).出账方

            my_para(3).Value = DirectCast(出账单, dp.SessionContext).入账方

            my_para(4).Value = DirectCast(出账单, dp.SessionContext).电子邮箱

            my_para(5).Value = DirectCast(出账单, dp.SessionContext).联系电话

            my_para(6).Value = DirectCast(出账单, dp.SessionContext).手机号码

            my_para(7).Value = DirectCast(出账单, dp.SessionContext).转贷银行

            my_para(8).Value = DirectCast(出账单, dp.SessionContext).银行账户

            my_para(9).Value = DirectCast(出账单, dp.SessionContext).代收货款

            my_para(10).Value = DirectCast(出账单, dp.SessionContext).快递运费

            my_para(11).Value = DirectCast(出账单, dp.SessionContext).缺件运费

            my_para(12).Value = DirectCast(出账单, dp.SessionContext).保价费

            my_para(13).Value = DirectCast(出账单, dp.SessionContext).其他费用

            my_para(14).Value = DirectCast(出账单, dp.SessionContext).应收款

            my_para(15).Value = DirectCast(出账单, dp.SessionContext).现金抵扣

            my_para(16).Value = DirectCast(出账单, dp.SessionContext).实收款

            my_para(17).Value = DirectCast(出账单, dp.SessionContext).欠款金额

            my_para(18).Value = DirectCast(出账单, dp.SessionContext).预付运费

            my_para(19).Value = DirectCast(出账单, dp.SessionContext).收入类别

            ' As in InsertRecord, the connection is not opened here and must already be ready for
            ' ExecuteNonQuery.
            msqlcon = Application2.AppState.ddt.GetFirstValue()

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)

            msqlcmd.Parameters.AddRange(my_para)

            If msqlcmd.ExecuteNonQuery > 0 Then

                Return True

            Else

                Return False

            End If

        End Function

        ''' <summary>
        ''' Deletes by key using resource 57608 + escaped id + 4328 on the connection from
        ''' Application2.AppState. Returns True when at least one row was removed and False when
        ''' nothing matched. Server errors propagate to the caller.
        ''' </summary>
        Public Shared Function DeleteByKey(ByVal id As Object) As Boolean

            Dim msqlcmd As Global.MySql.Data.MySqlClient.MySqlCommand

            Dim msqlcon As Global.MySql.Data.MySqlClient.MySqlConnection

            Dim sql As String

            sql = Localization3.ResourceLookup.GetString(57608) & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(id)) & Localization3.ResourceLookup.GetString(4328)

            msqlcon = Application2.AppState.ddt.GetFirstValue()

            msqlcmd = New Global.MySql.Data.MySqlClient.MySqlCommand(sql, msqlcon)

            If msqlcmd.ExecuteNonQuery > 0 Then

                Return True

            Else

                Return False

            End If

        End Function

        ''' <summary>
        ''' Runs Startup2.Bootstrapper.Initialize on every constructor call, before
        ''' RegisterInstance. None of the Shared data methods here call it.
        ''' </summary>
        Friend Shared Sub InitializeDependencies()

            Startup2.Bootstrapper.Initialize()

        End Sub

    End Class
End Namespace
