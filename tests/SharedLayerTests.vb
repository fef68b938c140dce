Imports IniFileNative
Imports Localization3
Imports System.Windows.Forms

Public Class SharedLayerTests

    <Fact>
    Public Sub HiddenStringsKeepDistinctKeys()
        Assert.Equal("3298", ResourceLookup.GetString(3298))
        Assert.NotEqual(ResourceLookup.GetString(3586), ResourceLookup.GetString(3612))
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenAndReadBackPerSection()
        Dim path As String = IO.Path.GetTempFileName()
        Assert.Equal("none", IniFile.ReadValue(path, "3828", "3852", "none"))
        IniFile.WriteValue(path, "3828", "3852", "first")
        IniFile.WriteValue(path, "3612", "3852", "other section")
        IniFile.WriteValue(path, "3828", "3860", "second")
        IniFile.WriteValue(path, "3828", "3852", "replaced")
        Assert.Equal("replaced", IniFile.ReadValue(path, "3828", "3852", ""))
        Assert.Equal("second", IniFile.ReadValue(path, "3828", "3860", ""))
        Assert.Equal("other section", IniFile.ReadValue(path, "3612", "3852", ""))
        Assert.Equal(5, IO.File.ReadAllLines(path).Length)
        Assert.Equal("none", IniFile.ReadValue(path & ".missing", "3828", "3852", "none"))
    End Sub

    <Fact>
    Public Sub EventHubDeliversUntilTheHandlerIsRemoved()
        Dim hub As New Global.Events.EventHub()
        Dim seen As New List(Of String)
        Dim handler As New Global.Events.EventHub.StringEventHandler(AddressOf seen.Add)
        hub.AddStatusHandler(handler)
        hub.NotifyThemeChanged("a")
        hub.RemoveStatusHandler(handler)
        hub.NotifyThemeChanged("b")
        Assert.Equal({"a"}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub PermissionNeedsTheExactCodeUnlessTheAccountIsReady()
        Dim separator As String = ResourceLookup.GetString(7364)
        Dim note As String = "10" & separator & "1011" & separator
        Assert.True(ab.PermissionChecker.HasPermission("1011", note, False))
        Assert.False(ab.PermissionChecker.HasPermission("11", note, False))
        Assert.False(ab.PermissionChecker.HasPermission("1012", note, False))
        Assert.True(ab.PermissionChecker.HasPermission("1012", note, True))
        Assert.False(ab.PermissionChecker.HasPermission("10", Nothing, False))
    End Sub

    <Theory>
    <InlineData(True, DialogResult.OK)>
    <InlineData(False, DialogResult.No)>
    Public Sub PromptAnswersOkOrNo(ByVal confirm As Boolean, ByVal expected As DialogResult)
        Using prompt As New App.Dialogs3.PromptForm("message", "caption")
            AddHandler prompt.Shown, Sub()
                                         Dim button As IButtonControl = If(confirm, prompt.AcceptButton, prompt.CancelButton)
                                         button.PerformClick()
                                     End Sub
            Assert.Equal(expected, prompt.ShowDialog())
        End Using
    End Sub

End Class
