Namespace Stubs
    ''' <summary>
    ''' Stand-in for the online binding service, which cannot be reached from here: it always
    ''' refuses, answering with no code.
    ''' </summary>
    Friend NotInheritable Class BindingService
        Private Sub New()
        End Sub

        Public Shared Function Query(ByVal code As String, ByVal key As String) As String
            Return ""
        End Function
    End Class
End Namespace
