Imports System.Runtime.CompilerServices

Namespace Telemetry
    Partial Friend Class SampleState
        Public Ticks As Long
        Public Label As Object
        Public Ratio As Double
        Public Offset As Double
        Public Title As Object
        Public Caption As Object
        Public Weight As Double

        <MethodImpl(MethodImplOptions.NoInlining)>
        Public Sub New()
            ' Runs the startup routine on every construction, before this instance is attached or
            ' any field is set.
            Refresh()
            Attach(Me)
            ' Defaults are assigned only after Attach, so anything Attach reaches still sees
            ' Label, Title and Caption as Nothing, not empty strings.
            Ticks = 0
            Label = ""
            Ratio = 0
            Offset = 0
            Title = ""
            Caption = ""
            Weight = 0
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub Refresh()
            Startup2.Bootstrapper.Initialize()
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function IsReady() As Boolean
            Return True
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function CanRetry() As Boolean
            Return False
        End Function
    End Class
End Namespace
