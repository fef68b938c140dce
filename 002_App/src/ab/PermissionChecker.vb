Namespace ab
    ''' <summary>
    ''' Permission check against the codes that the accounts page (Ledger.Views.FirstTabPage)
    ''' stores in WorkflowState.Note: "10+i" for top node i and "(10+i)(10+j)" for child j, each
    ''' followed by the separator. An IsReady account (the first account created, or the built-in
    ''' login) holds every permission.
    ''' </summary>
    Friend NotInheritable Class PermissionChecker
        Private Sub New()
        End Sub

        Public Shared Function HasPermission(ByVal key As String, ByVal note As Object, ByVal isReady As Boolean) As Boolean
            If isReady Then
                Return True
            End If
            Dim codes As String() = Split(Convert.ToString(note), Localization3.ResourceLookup.GetString(7364))
            Return Array.IndexOf(codes, key) >= 0
        End Function
    End Class
End Namespace
