Namespace z
Class ChartDataRecord
    Public CurrentValue As Integer
    Public PreviousValue As Double
    Public AverageValue As Double
End Class
End Namespace
