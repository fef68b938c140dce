Namespace Startup
    Partial Friend Class StartupState
        Public FirstValue As Object
        Public SecondValue As Object
        Public ThirdValue As Object
        Public FourthValue As Object
        Public FifthValue As Object
        Public SixthValue As Object
        Public LoadedValue As Object
        Public SeventhValue As Object

        Public Sub New()
            ' The shared startup routine runs on every construction, before vay receives this
            ' instance.
            Initialize()
            vay(Me)
            ' These assignments run after vay(Me), so any values it stored in these fields are
            ' replaced.
            FirstValue = ""
            SecondValue = ""
            ThirdValue = ""
            FourthValue = ""
            FifthValue = ""
            SixthValue = ""
            LoadedValue = LookupValue(57670)
            SeventhValue = ""
        End Sub

        Friend Shared Sub Initialize()
            Startup2.Bootstrapper.Initialize()
        End Sub

        Friend Shared Function LookupValue(e As Integer) As Object
            Return Localization3.ResourceLookup.GetString(e)
        End Function
    End Class
End Namespace
