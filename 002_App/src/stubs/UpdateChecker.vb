' Stand-in for the update service, which cannot be reached from here: it finds no update.
Namespace y
    Friend NotInheritable Class UpdateChecker
        Private Sub New()
        End Sub

        Public Shared Sub dbm()
        End Sub
    End Class
End Namespace
