' A timing record whose constructor calls Prepare and Register first, then blanks text fields,
' zeroes numbers, and stamps each date with the current time formatted by a resource string and
' parsed back. Shared helpers supply the clock, lookup, formatting and parsing that it chains.
Namespace App.Timing
Partial Friend Class TimestampRecord
    Public Ticks As Long
    ''' <summary>
    ''' Fields declared without As are Object, so they hold the empty strings or resource text set
    ''' below.
    ''' </summary>
    Public Label
    Public Weight As Double
    Public Offset As Double
    Public Notes
    Public StartedAt As Date
    Public Prefix
    Public Suffix 
    Public Scale As Double
    Public CheckedAt As Date
    Public Title 
    Public Summary 
    Public CreatedAt As Date
    Public UpdatedAt As Date
    Public LastSeenAt As Date
    Public Owner
    Public Marker
    Public Tag
	Sub New()
		Prepare()
		Register(Me)
		Ticks = 0
		Label = ""
		Weight = 0
		Offset = 0
		Notes = ""
		' Each date calls GetCurrentTime anew, so stamps may differ slightly, and CDate throws if
		' the formatted text will not parse.
		StartedAt = ParseDate(FormatValue(GetCurrentTime(), GetResourceText(16046)))
		Prefix = ""
		Suffix = ""
		Scale = 0
		Summary = ""
		CheckedAt = ParseDate(FormatValue(GetCurrentTime(), GetResourceText(16046)))
		Title = ""
		CreatedAt = ParseDate(FormatValue(GetCurrentTime(), GetResourceText(16046)))
		UpdatedAt = ParseDate(FormatValue(GetCurrentTime(), GetResourceText(16046)))
		LastSeenAt = ParseDate(FormatValue(GetCurrentTime(), GetResourceText(16046)))
		Owner = ""
		Marker = GetResourceText(12904)
		Tag = ""
	End Sub
    Friend Shared Sub Prepare()
        Startup2.Bootstrapper.Initialize()
    End Sub
    Friend Shared Function GetCurrentTime() As Date
        Return Now
    End Function
    Friend Shared Function GetResourceText(e As Int32) As Object
        Return Localization3.ResourceLookup.GetString(e)
    End Function
    Friend Shared Function FormatValue(ByVal e As Object, o As Object) As Object
        Return Format(e, CStr(o))
    End Function
    Friend Shared Function ParseDate(e As Object) As Date
        Return CDate(CStr(e))
    End Function
    ''' <summary>
    ''' ShouldRun always returns True and ShouldSkip always returns False.
    ''' </summary>
    Friend Shared Function ShouldRun() As Boolean
        Return True
    End Function
    Friend Shared Function ShouldSkip() As Boolean
        Return False
    End Function
End Class
End Namespace
