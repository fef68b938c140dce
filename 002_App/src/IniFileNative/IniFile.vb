Namespace IniFileNative
Friend Class IniFile
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer


    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Reads key in [section] of an INI file, in managed code (kernel32 is not everywhere); gives
    ''' defaultValue when the file, the section or the key is missing.
    ''' </summary>
    Public Shared Function ReadValue(ByVal path As String, ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        ' A missing file gives defaultValue without reading anything, so the caller cannot tell a
        ' missing file from a missing key.
        If Not IO.File.Exists(path) Then Return defaultValue
        Dim inSection As Boolean = False
        ' The file is read with Encoding.Default, the same encoding WriteValue writes with, so
        ' values saved by WriteValue read back unchanged.
        For Each line As String In IO.File.ReadAllLines(path, Text.Encoding.Default)
            Dim t As String = line.Trim()
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                ' Every header line resets inSection, so a key is only matched between its own
                ' header and the next one; if the section appears twice, the first matching key in
                ' either copy wins.
                inSection = String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso t.Contains("=") AndAlso String.Equals(t.Substring(0, t.IndexOf("=")).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                Return t.Substring(t.IndexOf("=") + 1).Trim()
            End If
        Next
        Return defaultValue
    End Function

    ''' <summary>
    ''' Writes key=value into [section], replacing the key's line, or adding the key (and the
    ''' section) where missing; creates the file.
    ''' </summary>
    Public Shared Sub WriteValue(ByVal path As String, ByVal section As String, ByVal key As String, ByVal value As String)
        ' A missing file starts as an empty list, so the result is just "[section]" followed by
        ' "key=value".
        Dim lines As New List(Of String)
        If IO.File.Exists(path) Then lines.AddRange(IO.File.ReadAllLines(path, Text.Encoding.Default))
        Dim sectionAt As Integer = -1
        ' insertAt tracks the line after the section's last non-blank line, so a new key lands
        ' before any blank lines that separate it from the next section.
        Dim insertAt As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim t As String = lines(i).Trim()
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                ' Reaching the next header after the section was found ends the scan, so only the
                ' first matching section is edited.
                If sectionAt >= 0 Then Exit For
                If String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase) Then sectionAt = i : insertAt = i + 1
            ElseIf sectionAt >= 0 AndAlso t.Contains("=") AndAlso String.Equals(t.Substring(0, t.IndexOf("=")).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                ' The whole line is replaced, so its original spacing and the key's original
                ' letter case are lost.
                lines(i) = key & "=" & value
                IO.File.WriteAllLines(path, lines, Text.Encoding.Default)
                Return
            ElseIf sectionAt >= 0 AndAlso t <> "" Then
                ' Example: for "[a]", "x=1", "", "[b]", adding y gives insertAt 2, and the result
                ' is "[a]", "x=1", "y=2", "", "[b]".
                insertAt = i + 1
            End If
        Next
        If sectionAt < 0 Then
            lines.Add("[" & section & "]")
            insertAt = lines.Count
        End If
        lines.Insert(insertAt, key & "=" & value)
        IO.File.WriteAllLines(path, lines, Text.Encoding.Default)
    End Sub

End Class
End Namespace
