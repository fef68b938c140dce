Namespace dm
Class ItemRecord
    Public Id As Long
    Public Title As String
    Public Keyword1 As String
    Public Keyword2 As String
    Public Keyword3 As String
End Class
End Namespace
