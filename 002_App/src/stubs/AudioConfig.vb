' Stand-in for the sound device that the splash probes: no device is to be had here, so it finds none.
Namespace t
    Friend NotInheritable Class AudioConfig
        Public Enum AudioChannel
            None
        End Enum

        Private Sub New()
        End Sub

        ''' <summary>Opens a device for the rate, bits and channels; 0 means no device was found.</summary>
        Public Shared Function cno(ByVal sampleRate As Integer, ByVal bits As Integer, ByVal channel As AudioChannel) As Integer
            Return 0
        End Function
    End Class
End Namespace
