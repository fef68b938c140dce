' Holds text fields, two numeric scores and five timestamps, all given defaults on construction.
' The constructor runs the bootstrapper and InitializeState first, then assigns every field, so
' any field InitializeState sets is overwritten.
Namespace App.Models
Partial Friend Class TimingState
    Public FirstCapturedAt As Date
    Public SecondCapturedAt As Date
    ''' <summary>
    ''' Fields declared without a type are Object and accept any value.
    ''' </summary>
    Public Caption
    Public Subtitle
    Public Footer
    Public Header
    Public ScoreOne As Double
    Public Tooltip
    Public ScoreTwo As Double
    Public Prefix
    Public Suffix
    Public Placeholder
    Public Hint
    Public Description
    Public Comment
    Public Notes
    Public Title
    Public Heading
    Public ResourceValueA
    Public ThirdCapturedAt As Date
    Public Summary
    Public Remark
    Public ResourceValueB
    Public FourthCapturedAt As Date
    Public Tag
    Public ResourceValueC
    Public FifthCapturedAt As Date

    Sub New()
        Startup2.Bootstrapper.Initialize()
        InitializeState(Me)
        ' Each timestamp formats the current time with the pattern from resource 16046 and
        ' converts it back to Date on assignment; Now() is read on each call, so the five values
        ' can differ slightly.
        FirstCapturedAt = Format(Now(), Localization3.ResourceLookup.GetString(16046))
        SecondCapturedAt = Format(Now(), Localization3.ResourceLookup.GetString(16046))
        Caption = ""
        Subtitle = ""
        Footer = ""
        Header = ""
        ScoreOne = 0
        Tooltip = Localization3.ResourceLookup.GetString(16332)
        ScoreTwo = 0
        Prefix = Localization3.ResourceLookup.GetString(12482)
        Suffix = ""
        Placeholder = ""
        Hint = ""
        Description = ""
        Comment = ""
        Notes = ""
        Title = ""
        Heading = ""
        ResourceValueA = Localization3.ResourceLookup.GetString(12904)
        ThirdCapturedAt = Format(Now(), Localization3.ResourceLookup.GetString(16046))
        Summary = ""
        Remark = ""
        ResourceValueB = Localization3.ResourceLookup.GetString(12904)
        FourthCapturedAt = Format(Now(), Localization3.ResourceLookup.GetString(16046))
        Tag = ""
        ResourceValueC = Localization3.ResourceLookup.GetString(12904)
        FifthCapturedAt = Format(Now(), Localization3.ResourceLookup.GetString(16046))
    End Sub

    ''' <summary>
    ''' MemberwiseClone copies field values only, so referenced objects stay shared with the
    ''' original.
    ''' </summary>
    Friend Function Copy() As TimingState
        Return CType(MemberwiseClone(), TimingState)
    End Function
End Class
End Namespace
