' Keeps the current theme in memory: a theme name stored in the application's INI file, three logo
' images loaded from that theme's folder, and six colors read from the theme's own INI file. The
' constructor and SetFilePath both settle the name first and then call LoadImages and LoadColors,
' which build their paths from GetFilePath, so the name must be set before loading. Images and
' colors are cached in fields and handed out by number through GetImage and GetColor. Changing the
' theme saves it, reloads everything and raises the theme-changed notification.
Imports Application2
Imports IniFileNative
Imports Localization3

Namespace App
    Friend Class ThemeLoader
        Private _filePath As String
        Private logo As Image
        Private logoFirst As Image
        Private logoLast As Image
        Private clr_tlk_ment As Color
        Private clr_tlk_ent As Color
        Private clr_tlk_mver As Color
        Private clr_tlk_ver As Color
        Private clr_bsc_ment As Color
        Private clr_bsc_ent As Color

#Region "基本设置"
        '设置默认配置文件
        Public Sub New()
            '配置文件有的话，先加载配置文件
            _filePath = IniFile.ReadValue(AppState.IniFilePath, ResourceLookup.GetString(3612), ResourceLookup.GetString(12462), "")
            ' An empty stored value, as when no entry exists yet, falls back to a built-in default
            ' theme name from the resource table, so loading always has a name to build paths
            ' from.
            If _filePath = "" Then
                _filePath = ResourceLookup.GetString(12482)
            End If
            '加载相应的配置
            LoadImages(_filePath)
            LoadColors(_filePath)
        End Sub

        Public Function GetFilePath() As String
            Return _filePath
        End Function

        Public Sub SetFilePath(ByVal value As String)
            Dim changed As Boolean = GetFilePath() <> value
            ' Setting the same name again returns early, skipping the INI write, the reload and
            ' the notification.
            If Not changed Then
                Exit Sub
            End If
            _filePath = value
            IniFile.WriteValue(AppState.IniFilePath, ResourceLookup.GetString(3612), ResourceLookup.GetString(12462), _filePath)
            '加载相应的配置
            LoadImages(_filePath)
            LoadColors(_filePath)
            ' Listeners are notified only after the fields are reloaded, so a handler that calls
            ' GetImage or GetColor sees the new theme.
            AppState.Events.NotifyThemeChanged(_filePath)
        End Sub
#End Region

        ''' <summary>
        ''' 加载设置
        ''' </summary>
        ''' <param name="code"></param>
        Private Sub LoadImages(ByVal code As String)
            logo = FindImage(ResourceLookup.GetString(12490))
            logoFirst = FindImage(ResourceLookup.GetString(548))
            logoLast = FindImage(ResourceLookup.GetString(12516))
        End Sub

        Private Function FindImage(ByVal name As String) As Image
            Dim path As String = Application.StartupPath & ResourceLookup.GetString(12542) & GetFilePath() & ResourceLookup.GetString(4174) & name & ResourceLookup.GetString(12558)
            ' When the file is missing, the function's return value is never assigned and the
            ' caller stores Nothing for that logo.
            If Dir(path, FileAttribute.Normal) <> "" Then
                FindImage = Image.FromFile(path)
            End If
        End Function

        Public Function GetImage(ByVal num As Long) As Image
            Select Case num
                Case 1
                    GetImage = logoFirst
                Case 2
                    GetImage = logo
                Case 3
                    GetImage = logoLast
                ' Any number other than 1 or 2, including 0 or negatives, gets the last logo.
                Case Else
                    GetImage = logoLast
            End Select
        End Function

        '设置颜色配置
        Private Sub LoadColors(ByVal code As String)
            clr_tlk_ment = ParseColor(1)
            clr_tlk_ent = ParseColor(2)
            clr_tlk_mver = ParseColor(3)
            clr_tlk_ver = ParseColor(4)
            clr_bsc_ment = ParseColor(5)
            clr_bsc_ent = ParseColor(6)
        End Sub

        '获取颜色属性
        Private Function ParseColor(ByVal num As Long) As Color
            Dim result As Color
            Dim strpts As String = Application.StartupPath & ResourceLookup.GetString(12542) & GetFilePath() & ResourceLookup.GetString(12570)
            Try
                Dim BK As String = ""
                ' The key is the section name followed by the number, so number 3 reads the key
                ' with 3 appended.
                BK = IniFile.ReadValue(strpts, ResourceLookup.GetString(12594), ResourceLookup.GetString(12594) & CStr(num), "")
                If BK <> "" Then
                    Dim pt As String() = BK.Split(","c)
                    ' A value must have exactly three comma-separated parts: "10,20,30" gives
                    ' RGB(10,20,30), while "10,20" or "1,2,3,4" falls back to the default color;
                    ' Val reads only the leading number, so " 20 " yields 20.
                    If pt.Length = 3 Then
                        result = Color.FromArgb(CInt(Val(pt(0))), CInt(Val(pt(1))), CInt(Val(pt(2))))
                    Else
                        result = Color.FromArgb(249, 252, 252)
                    End If
                Else
                    result = Color.FromArgb(249, 252, 252)
                End If
            Catch ex As Exception
                result = Color.FromArgb(249, 252, 252)
            End Try
            Return result
        End Function

        Public Function GetColor(ByVal num As Long) As Color
            Dim sz As Color
            Select Case num
                Case 1
                    sz = clr_tlk_ment
                Case 2
                    sz = clr_tlk_ent
                Case 3
                    sz = clr_tlk_mver
                Case 4
                    sz = clr_tlk_ver
                Case 5
                    sz = clr_bsc_ment
                Case 6
                    sz = clr_bsc_ent
                ' Numbers outside 1 to 6 return the same default color that ParseColor uses for
                ' missing or bad entries.
                Case Else
                    sz = Color.FromArgb(249, 252, 252)
            End Select
            Return sz
        End Function
    End Class
End Namespace
