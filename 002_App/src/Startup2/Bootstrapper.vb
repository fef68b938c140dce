Namespace Startup2
    ''' <summary>
    ''' Start-up hook that the classes call from their constructors; the program needs nothing
    ''' prepared before them, and no caller asks for a result.
    ''' </summary>
    Public NotInheritable Class Bootstrapper
        Private Sub New()
        End Sub

        Public Shared Sub Initialize()
        End Sub
    End Class
End Namespace

''' <summary>
''' Per-instance hooks that constructors call with Me. They keep no list and give no result.
''' </summary>
Public Module InstanceHooks
    Public Sub vay(ByVal instance As Object)
    End Sub
    Public Sub Attach(ByVal instance As Object)
    End Sub
    Public Sub Register(ByVal instance As Object)
    End Sub
    Public Sub RegisterInstance(ByVal instance As Object)
    End Sub
    Public Sub PrepareInstance(ByVal instance As Object)
    End Sub
    Public Sub InitializeInstance(ByVal instance As Object)
    End Sub
    Public Sub AttachInstance(ByVal instance As Object)
    End Sub
    Public Sub ofq(ByVal instance As Object)
    End Sub
    Public Sub dsu(ByVal instance As Object)
    End Sub
    Public Sub Prepare(ByVal instance As Object)
    End Sub
    Public Sub InitializeState(ByVal instance As Object)
    End Sub
End Module
