Namespace Metrics
''' <summary>
''' All three hierarchy levels start at zero until a caller sets them.
''' </summary>
Class Vector3
    ''' <summary>
    ''' 序号层次号
    ''' </summary>
    Public X As Double = 0
    ''' <summary>
    ''' 编号层次号
    ''' </summary>
    Public Y As Double = 0
    ''' <summary>
    ''' 自己的层次号
    ''' </summary>
    Public Z As Double = 0
End Class
End Namespace
