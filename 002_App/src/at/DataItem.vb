Namespace at
Class DataItem
    Public fbv As String
    Public fbw As String
End Class
End Namespace
