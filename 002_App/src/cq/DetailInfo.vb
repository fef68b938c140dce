Namespace cq
Class DetailInfo
    Public Id As Long
    Public Name As String
    Public Category As String
    Public MinValue As Double
    Public MaxValue As Double
    Public Rate As Double
    Public Condition As String
    Public BaseFee As Double
    Public ExtraFee As Double
    Public ExtraUnit As Double
End Class
End Namespace
