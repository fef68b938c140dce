Namespace Calibration
Class Calibrator
    Public Offset As Long
    Public Label As String
    Public Title As String
    Public Scale As Double
    Public Ratio As Double
    Public Weight As Double
End Class
End Namespace
