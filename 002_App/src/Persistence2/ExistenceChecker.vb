' Checks whether a MySQL row matching a given value exists, running a query built from two
' looked-up text pieces around a @value parameter. The constructor runs startup initialization
' before registering the instance. The shared helpers wrap connection, text and reader calls that
' RecordExists chains in order.
Imports MySql.Data.MySqlClient

Namespace Persistence2
Friend Partial Class ExistenceChecker

    Public Sub New()
        Initialize()
        RegisterInstance(Me)
    End Sub

    '查询数据交换记录,如果数据已存在,返回true
    Public Shared Function RecordExists(ByVal e As Object) As Boolean
        Dim command As MySqlCommand,connection As MySqlConnection,reader As MySqlDataReader,exists As Boolean,sql As String,hasRow As Boolean

        connection=CType(GetConnection(Application2.AppState.ddt),MySqlConnection)
        Dim prefix As String=CType(LookupText(71684),String),suffix As String=CType(LookupText(4328),String)
        ' A quote is stripped only when both sides carry the same kind, so the placeholder stays
        ' outside a string literal and binds as a parameter.
        If (prefix.EndsWith("'") AndAlso suffix.StartsWith("'")) OrElse (prefix.EndsWith("""") AndAlso suffix.StartsWith("""")) Then
            prefix=prefix.Substring(0,prefix.Length-1)
            suffix=suffix.Substring(1)
        End If
        sql=CType(ConcatStrings(prefix,"@value",suffix),String)
        command=New MySqlCommand(sql,connection)
        ' The value is bound, never spliced into the SQL text.
        command.Parameters.AddWithValue("@value",e)
        reader=CType(RunReader(command),MySqlDataReader)
        ' The first Read alone decides the result: any returned row means true.
        hasRow=AdvanceReader(reader)
        If Not hasRow Then
            CloseReader(reader)
            exists=False
        Else
            CloseReader(reader)
            exists=True
        End If
        Return exists
    End Function

    Friend Shared Sub Initialize()
        Startup2.Bootstrapper.Initialize()
    End Sub

    Friend Shared Function GetConnection(ByVal e As Object) As Object
        Return CType(e,Configuration.SettingsLoader).GetFirstValue()
    End Function
    Friend Shared Function LookupText(ByVal e As Integer) As Object
        Return Localization3.ResourceLookup.GetString(e)
    End Function
    Friend Shared Function ConcatStrings(ByVal e As Object, ByVal o As Object, ByVal [as] As Object) As Object
        ' DirectCast demands String arguments; Nothing parts concatenate as empty.
        Return String.Concat(DirectCast(e,String),DirectCast(o,String),DirectCast([as],String))
    End Function
    Friend Shared Function RunReader(ByVal e As Object) As Object
        Return CType(e,MySqlCommand).ExecuteReader
    End Function
    Friend Shared Function AdvanceReader(ByVal e As Object) As Boolean
        Return CType(e,MySqlDataReader).Read
    End Function
    Friend Shared Sub CloseReader(ByVal e As Object)
        CType(e,MySqlDataReader).Close
    End Sub

End Class
End Namespace
