Namespace App.State
''' <summary>
''' ADO数据对象
''' </summary>
Partial Friend Class SessionState
    ''' <summary>
    ''' 当前纪录位置
    ''' </summary>
    Public Position As Long
    ''' <summary>
    ''' 返回值
    ''' </summary>
    Public Label As Object
    ''' <summary>
    ''' 访问数量
    ''' </summary>
    Public Ratio As Double
    ''' <summary>
    ''' 最大访问遍历数
    ''' </summary>
    Public Scale As Double
    ''' <summary>
    ''' 匹配项名称
    ''' </summary>
    Public Title As Object
    ''' <summary>
    ''' 匹配项内容
    ''' </summary>
    Public Source As Object

    Public Sub New()

        ' Startup runs on every construction, before the object is registered.
        Prepare()
        Dim count As Integer = 0
        ' IsEnabled always returns True, so Attach always runs.
        If IsEnabled() Then
            Attach(Me)
        Else
            IsCancelled()
        End If
        ' Start values are set only after Attach, so Attach sees Label, Title and Source as
        ' Nothing, not empty strings.
        Position = 0
        Label = ""
        Ratio = 0
        Scale = 0
        Title = ""
        Source = ""

    End Sub
    Friend Shared Sub Prepare()
        Startup2.Bootstrapper.Initialize()
    End Sub
    Friend Shared Function IsEnabled() As Boolean
        Return True
    End Function
    Friend Shared Function IsCancelled() As Boolean
        Return False
    End Function
End Class
End Namespace
