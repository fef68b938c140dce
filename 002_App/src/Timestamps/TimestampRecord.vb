' Each new instance takes its creation time and text defaults from localized resource strings.
Namespace Timestamps
Class TimestampRecord
    ''' <summary>
    ''' Now is formatted with a looked-up format string and converted back by CDate, so only what
    ''' that format keeps survives.
    ''' </summary>
    Public CreatedAt As Date = CDate(Format(Now, CStr(Localization3.ResourceLookup.GetString(16046))))
    Public Label = ""
    Public Note = Localization3.ResourceLookup.GetString(4322)
    ''' <summary>主材数量</summary>
    Public Tag = Localization3.ResourceLookup.GetString(4322)
    ''' <summary>费用数量</summary>
    Public Extra = Localization3.ResourceLookup.GetString(4322)
End Class
End Namespace
