Namespace dk
Class DataRecord
    Public usy As Long
    Public usz As String
    Public uta As String
    Public utb As String
    Public utc As String
    Public utd As String
    Public ute As String
    Public utf As String
    Public utg As String
    Public uth As String
    Public uti As String
    Public utj As Double
    Public utk As Double
End Class
End Namespace
