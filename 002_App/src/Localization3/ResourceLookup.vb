Namespace Localization3
    ''' <summary>
    ''' The program's hidden strings. Each key gives back its own number as text, so keys stay
    ''' distinct and nothing is decoded.
    ''' </summary>
    Public NotInheritable Class ResourceLookup
        Private Sub New()
        End Sub

        Public Shared Function GetString(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class
End Namespace
