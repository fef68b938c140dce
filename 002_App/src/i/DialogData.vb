Namespace i
    ''' <summary>
    ''' The handle that PageHost.Pages.AddPage gives for a hosted page; SelectPage takes it back.
    ''' </summary>
    Public Class DialogData
        Friend ReadOnly Tab As TabPage
        Friend ReadOnly PageForm As Form

        Friend Sub New(ByVal tab As TabPage, ByVal pageForm As Form)
            Me.Tab = tab
            Me.PageForm = pageForm
        End Sub
    End Class
End Namespace
