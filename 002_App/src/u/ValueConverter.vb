Namespace u
    Friend NotInheritable Class ValueConverter
        Private Sub New()
        End Sub

        Public Shared Function Encode(ByVal text As String) As String
            Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(text))
        End Function
    End Class
End Namespace
