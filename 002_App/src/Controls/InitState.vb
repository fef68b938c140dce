' Constructs an InitState by first running Startup2.Bootstrapper.Initialize through Release and
' passing the new instance to Prepare, then setting every numeric field to zero and both text
' fields to empty strings.
Imports System.Runtime.CompilerServices

Namespace Controls
Partial Friend Class InitState
    Public Count As Long
    ''' <summary>
    ''' Label and Title have no As clause, so they are typed as Object.
    ''' </summary>
    Public Label
    Public Title
    Public Scale As Double
    Public Ratio As Double
    Public Speed As Double
    Public Angle As Double
    Public Delay As Double
    Public Weight As Double

    <MethodImpl(MethodImplOptions.NoInlining)>
    Public Sub New()
        Release()
        Prepare(Me)
        Count = 0
        Label = ""
        Title = ""
        Scale = 0
        Dim ready As Boolean = IsReady()
        ' HasFailed always returns False, so Ratio and Speed are always reset here.
        If Not HasFailed() Then
            Ratio = 0
            Speed = 0
        End If
        Angle = 0
        Delay = 0
        Weight = 0
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Sub Release()
        Startup2.Bootstrapper.Initialize()
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function IsReady() As Boolean
        ' Always returns True.
        Return True
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Shared Function HasFailed() As Boolean
        Return False
    End Function
End Class
End Namespace
