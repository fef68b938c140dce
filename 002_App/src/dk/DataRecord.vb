Namespace dk
Class DataRecord
    Public Id As Long
    Public Name As String
    Public uta As String
    Public utb As String
    Public utc As String
    Public utd As String
    Public ute As String
    Public utf As String
    Public utg As String
    Public uth As String
    Public SchemeCode As String
    Public ScoreRounding As Double
    Public ChargeRounding As Double
End Class
End Namespace
