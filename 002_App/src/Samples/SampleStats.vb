' Holds one index with a low and a high value, all starting at zero.
Namespace Samples
Class SampleStats
    Public Index As Long = 0
    Public Low As Double = 0
    Public High As Double = 0
End Class
End Namespace
