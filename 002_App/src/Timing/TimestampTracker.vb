Namespace Timing
Class TimestampTracker
    Public Count As Long
    Public StartTime As DateTime
    Public EndTime As DateTime
    Public FirstText As Object
    Public SecondText As Object
    Public StatusText As Object

    Public Sub UpdateTimes()
        Count = 0
        ' Formatting Now and parsing it back with CDate keeps only the parts the resource format
        ' string keeps; EndTime reads Now again, so the two values can differ.
        StartTime = CDate(Format(Now, CStr(Localization3.ResourceLookup.GetString(16046))))
        EndTime = CDate(Format(Now, CStr(Localization3.ResourceLookup.GetString(16046))))
        FirstText = ""
        SecondText = ""
        StatusText = Localization3.ResourceLookup.GetString(12904)
    End Sub

    Public Sub New()
        ' A new tracker starts in the same reset state that UpdateTimes restores.
        UpdateTimes()
    End Sub
End Class
End Namespace
