' Holds a two-row table of strings in which each column pairs a row-1 string with a row-2
' alternative, and serves the row chosen by a persisted level. The constructor reads the level
' from the application's ini file and forces anything outside 1..2 to 1. It then fills columns 1
' to 104 of both rows through ResourceLookup.GetString. GetString and the default Item property
' look entries up by column number, while FindKey searches row 1 for matching text and returns the
' same column from the current row. Setting Level writes the new value back to the same ini
' section and key and raises a notification, and later lookups read the new row without rebuilding
' the table.
Imports Localization3
Imports IniFileNative
Imports Application2

Namespace Localization
Friend Class ResourceTable

    ''' <summary>
    ''' Late-bound Object that holds a String(2, 400) array. The first index is the row: only rows 1
    ''' and 2 are filled and row 0 stays Nothing. The second index is the column: 1..104 are filled,
    ''' while 0 and 105..400 stay Nothing. Indexing through Object relies on late binding.
    ''' </summary>
    Private m_Table As Object
    ''' <summary>
    ''' Row selector used as the first array index by GetString and FindKey; the constructor leaves
    ''' it at 1 or 2.
    ''' </summary>
    Private m_Level As Integer

    Public Sub New()
        ' VB array bounds are inclusive, so this allocates 3 x 401 slots. Slots that are never
        ' assigned stay Nothing, and CStr later turns them into an empty string.
        m_Table = New String(2, 400) {}
        ' Val gives 0 for non-numeric text and reads a leading number, so "2x" gives 2. CInt then
        ' rounds fractional input, so "1.6" becomes 2.
        m_Level = CInt(Val(IniFile.ReadValue(AppState.IniFilePath, ResourceLookup.GetString(3612), ResourceLookup.GetString(8588), "")))
        ' Any other value, including the 0 from an absent or non-numeric setting, falls back to
        ' row 1.
        If m_Level < 1 Or m_Level > 2 Then
            m_Level = 1
        End If
        ' The column number is the index callers pass to GetString or Item, so inserting or
        ' reordering these assignments shifts every later index.
        m_Table(1, 1) = ResourceLookup.GetString(8620)
        m_Table(2, 1) = ResourceLookup.GetString(8628)
        m_Table(1, 2) = ResourceLookup.GetString(8648)
        m_Table(2, 2) = ResourceLookup.GetString(8656)
        m_Table(1, 3) = ResourceLookup.GetString(8670)
        m_Table(2, 3) = ResourceLookup.GetString(8678)
        m_Table(1, 4) = ResourceLookup.GetString(8696)
        m_Table(2, 4) = ResourceLookup.GetString(8704)
        m_Table(1, 5) = ResourceLookup.GetString(8718)
        m_Table(2, 5) = ResourceLookup.GetString(8726)
        m_Table(1, 6) = ResourceLookup.GetString(8746)
        m_Table(2, 6) = ResourceLookup.GetString(8754)
        m_Table(1, 7) = ResourceLookup.GetString(8774)
        m_Table(2, 7) = ResourceLookup.GetString(8782)
        m_Table(1, 8) = ResourceLookup.GetString(8794)
        m_Table(2, 8) = ResourceLookup.GetString(8802)
        m_Table(1, 9) = ResourceLookup.GetString(8816)
        m_Table(2, 9) = ResourceLookup.GetString(8824)
        m_Table(1, 10) = ResourceLookup.GetString(8836)
        m_Table(2, 10) = ResourceLookup.GetString(8852)
        m_Table(1, 11) = ResourceLookup.GetString(8918)
        m_Table(2, 11) = ResourceLookup.GetString(8926)
        m_Table(1, 12) = ResourceLookup.GetString(8938)
        ' Row 2 here reuses the resource of column 1, so two row-1 entries lead to the same row-2
        ' text. Columns 16, 65 and 91 likewise reuse the row-2 resource of columns 3, 28 and 75.
        m_Table(2, 12) = ResourceLookup.GetString(8628)
        m_Table(1, 13) = ResourceLookup.GetString(8950)
        m_Table(2, 13) = ResourceLookup.GetString(8962)
        m_Table(1, 14) = ResourceLookup.GetString(8980)
        m_Table(2, 14) = ResourceLookup.GetString(8992)
        m_Table(1, 15) = ResourceLookup.GetString(9010)
        m_Table(2, 15) = ResourceLookup.GetString(9022)
        m_Table(1, 16) = ResourceLookup.GetString(9038)
        m_Table(2, 16) = ResourceLookup.GetString(8678)
        m_Table(1, 17) = ResourceLookup.GetString(9050)
        m_Table(2, 17) = ResourceLookup.GetString(9058)
        m_Table(1, 18) = ResourceLookup.GetString(9074)
        m_Table(2, 18) = ResourceLookup.GetString(9082)
        m_Table(1, 19) = ResourceLookup.GetString(9104)
        m_Table(2, 19) = ResourceLookup.GetString(9132)
        m_Table(1, 20) = ResourceLookup.GetString(9174)
        m_Table(2, 20) = ResourceLookup.GetString(9186)
        m_Table(1, 21) = ResourceLookup.GetString(9226)
        m_Table(2, 21) = ResourceLookup.GetString(9234)
        m_Table(1, 22) = ResourceLookup.GetString(9252)
        m_Table(2, 22) = ResourceLookup.GetString(9266)
        m_Table(1, 23) = ResourceLookup.GetString(9306)
        m_Table(2, 23) = ResourceLookup.GetString(9318)
        m_Table(1, 24) = ResourceLookup.GetString(9354)
        m_Table(2, 24) = ResourceLookup.GetString(9368)
        m_Table(1, 25) = ResourceLookup.GetString(9404)
        m_Table(2, 25) = ResourceLookup.GetString(9416)
        m_Table(1, 26) = ResourceLookup.GetString(9448)
        m_Table(2, 26) = ResourceLookup.GetString(9462)
        m_Table(1, 27) = ResourceLookup.GetString(9512)
        m_Table(2, 27) = ResourceLookup.GetString(9526)
        m_Table(1, 28) = ResourceLookup.GetString(9568)
        m_Table(2, 28) = ResourceLookup.GetString(9578)
        m_Table(1, 29) = ResourceLookup.GetString(9588)
        m_Table(2, 29) = ResourceLookup.GetString(9598)
        m_Table(1, 30) = ResourceLookup.GetString(9618)
        m_Table(2, 30) = ResourceLookup.GetString(9628)
        m_Table(1, 31) = ResourceLookup.GetString(9650)
        m_Table(2, 31) = ResourceLookup.GetString(9660)
        m_Table(1, 32) = ResourceLookup.GetString(9686)
        m_Table(2, 32) = ResourceLookup.GetString(9694)
        m_Table(1, 33) = ResourceLookup.GetString(9710)
        m_Table(2, 33) = ResourceLookup.GetString(9736)
        m_Table(1, 34) = ResourceLookup.GetString(9800)
        m_Table(2, 34) = ResourceLookup.GetString(9812)
        m_Table(1, 35) = ResourceLookup.GetString(9842)
        m_Table(2, 35) = ResourceLookup.GetString(9850)
        m_Table(1, 36) = ResourceLookup.GetString(9864)
        m_Table(2, 36) = ResourceLookup.GetString(9878)
        m_Table(1, 37) = ResourceLookup.GetString(9928)
        m_Table(2, 37) = ResourceLookup.GetString(9940)
        m_Table(1, 38) = ResourceLookup.GetString(9970)
        m_Table(2, 38) = ResourceLookup.GetString(9982)
        m_Table(1, 39) = ResourceLookup.GetString(10010)
        m_Table(2, 39) = ResourceLookup.GetString(10020)
        m_Table(1, 40) = ResourceLookup.GetString(10046)
        m_Table(2, 40) = ResourceLookup.GetString(10056)
        m_Table(1, 41) = ResourceLookup.GetString(10088)
        m_Table(2, 41) = ResourceLookup.GetString(10100)
        m_Table(1, 42) = ResourceLookup.GetString(10122)
        m_Table(2, 42) = ResourceLookup.GetString(10134)
        m_Table(1, 43) = ResourceLookup.GetString(10174)
        m_Table(2, 43) = ResourceLookup.GetString(10186)
        m_Table(1, 44) = ResourceLookup.GetString(10216)
        m_Table(2, 44) = ResourceLookup.GetString(10228)
        m_Table(1, 45) = ResourceLookup.GetString(10242)
        m_Table(2, 45) = ResourceLookup.GetString(10254)
        m_Table(1, 46) = ResourceLookup.GetString(10286)
        m_Table(2, 46) = ResourceLookup.GetString(10292)
        m_Table(1, 47) = ResourceLookup.GetString(10300)
        m_Table(2, 47) = ResourceLookup.GetString(10308)
        m_Table(1, 48) = ResourceLookup.GetString(10322)
        m_Table(2, 48) = ResourceLookup.GetString(10330)
        m_Table(1, 49) = ResourceLookup.GetString(10346)
        m_Table(2, 49) = ResourceLookup.GetString(10362)
        m_Table(1, 50) = ResourceLookup.GetString(10382)
        m_Table(2, 50) = ResourceLookup.GetString(10394)
        m_Table(1, 51) = ResourceLookup.GetString(10424)
        m_Table(2, 51) = ResourceLookup.GetString(10436)
        m_Table(1, 52) = ResourceLookup.GetString(10470)
        m_Table(2, 52) = ResourceLookup.GetString(10482)
        m_Table(1, 53) = ResourceLookup.GetString(10506)
        m_Table(2, 53) = ResourceLookup.GetString(10514)
        m_Table(1, 54) = ResourceLookup.GetString(10538)
        m_Table(2, 54) = ResourceLookup.GetString(10546)
        m_Table(1, 55) = ResourceLookup.GetString(10558)
        m_Table(2, 55) = ResourceLookup.GetString(10570)
        m_Table(1, 56) = ResourceLookup.GetString(10590)
        m_Table(2, 56) = ResourceLookup.GetString(10602)
        m_Table(1, 57) = ResourceLookup.GetString(10622)
        m_Table(2, 57) = ResourceLookup.GetString(10638)
        ' This column uses the same resource ids as column 11, so FindKey stops at column 11 first
        ' when matching this text. GetString(58) still reaches this copy.
        m_Table(1, 58) = ResourceLookup.GetString(8918)
        m_Table(2, 58) = ResourceLookup.GetString(8926)
        m_Table(1, 59) = ResourceLookup.GetString(10664)
        m_Table(2, 59) = ResourceLookup.GetString(10678)
        m_Table(1, 60) = ResourceLookup.GetString(10700)
        m_Table(2, 60) = ResourceLookup.GetString(10714)
        m_Table(1, 61) = ResourceLookup.GetString(10742)
        m_Table(2, 61) = ResourceLookup.GetString(10750)
        m_Table(1, 62) = ResourceLookup.GetString(10766)
        m_Table(2, 62) = ResourceLookup.GetString(10778)
        m_Table(1, 63) = ResourceLookup.GetString(10818)
        m_Table(2, 63) = ResourceLookup.GetString(10830)
        m_Table(1, 64) = ResourceLookup.GetString(10864)
        m_Table(2, 64) = ResourceLookup.GetString(10872)
        m_Table(1, 65) = ResourceLookup.GetString(10892)
        m_Table(2, 65) = ResourceLookup.GetString(9578)
        m_Table(1, 66) = ResourceLookup.GetString(10900)
        m_Table(2, 66) = ResourceLookup.GetString(10912)
        m_Table(1, 67) = ResourceLookup.GetString(10938)
        m_Table(2, 67) = ResourceLookup.GetString(10946)
        m_Table(1, 68) = ResourceLookup.GetString(10958)
        m_Table(2, 68) = ResourceLookup.GetString(10966)
        m_Table(1, 69) = ResourceLookup.GetString(10978)
        m_Table(2, 69) = ResourceLookup.GetString(10986)
        m_Table(1, 70) = ResourceLookup.GetString(11002)
        m_Table(2, 70) = ResourceLookup.GetString(11014)
        m_Table(1, 71) = ResourceLookup.GetString(11040)
        m_Table(2, 71) = ResourceLookup.GetString(11048)
        m_Table(1, 72) = ResourceLookup.GetString(11058)
        m_Table(2, 72) = ResourceLookup.GetString(11066)
        m_Table(1, 73) = ResourceLookup.GetString(11082)
        m_Table(2, 73) = ResourceLookup.GetString(11090)
        m_Table(1, 74) = ResourceLookup.GetString(11106)
        m_Table(2, 74) = ResourceLookup.GetString(11114)
        m_Table(1, 75) = ResourceLookup.GetString(11138)
        m_Table(2, 75) = ResourceLookup.GetString(11150)
        m_Table(1, 76) = ResourceLookup.GetString(11166)
        m_Table(2, 76) = ResourceLookup.GetString(11178)
        m_Table(1, 77) = ResourceLookup.GetString(11202)
        m_Table(2, 77) = ResourceLookup.GetString(11218)
        m_Table(1, 78) = ResourceLookup.GetString(11254)
        m_Table(2, 78) = ResourceLookup.GetString(11282)
        m_Table(1, 79) = ResourceLookup.GetString(11334)
        m_Table(2, 79) = ResourceLookup.GetString(11350)
        m_Table(1, 80) = ResourceLookup.GetString(11370)
        m_Table(2, 80) = ResourceLookup.GetString(11378)
        m_Table(1, 81) = ResourceLookup.GetString(11394)
        m_Table(2, 81) = ResourceLookup.GetString(11406)
        m_Table(1, 82) = ResourceLookup.GetString(11432)
        m_Table(2, 82) = ResourceLookup.GetString(11448)
        m_Table(1, 83) = ResourceLookup.GetString(11490)
        m_Table(2, 83) = ResourceLookup.GetString(11506)
        m_Table(1, 84) = ResourceLookup.GetString(11544)
        m_Table(2, 84) = ResourceLookup.GetString(11558)
        m_Table(1, 85) = ResourceLookup.GetString(11588)
        m_Table(2, 85) = ResourceLookup.GetString(11598)
        m_Table(1, 86) = ResourceLookup.GetString(11626)
        m_Table(2, 86) = ResourceLookup.GetString(11640)
        m_Table(1, 87) = ResourceLookup.GetString(11676)
        m_Table(2, 87) = ResourceLookup.GetString(11688)
        m_Table(1, 88) = ResourceLookup.GetString(11714)
        m_Table(2, 88) = ResourceLookup.GetString(11726)
        m_Table(1, 89) = ResourceLookup.GetString(11756)
        m_Table(2, 89) = ResourceLookup.GetString(11772)
        m_Table(1, 90) = ResourceLookup.GetString(11808)
        m_Table(2, 90) = ResourceLookup.GetString(11822)
        m_Table(1, 91) = ResourceLookup.GetString(11836)
        m_Table(2, 91) = ResourceLookup.GetString(11150)
        m_Table(1, 92) = ResourceLookup.GetString(11844)
        m_Table(2, 92) = ResourceLookup.GetString(11856)
        m_Table(1, 93) = ResourceLookup.GetString(11884)
        m_Table(2, 93) = ResourceLookup.GetString(11898)
        m_Table(1, 94) = ResourceLookup.GetString(11930)
        m_Table(2, 94) = ResourceLookup.GetString(11944)
        m_Table(1, 95) = ResourceLookup.GetString(11980)
        m_Table(2, 95) = ResourceLookup.GetString(11992)
        m_Table(1, 96) = ResourceLookup.GetString(12016)
        m_Table(2, 96) = ResourceLookup.GetString(12028)
        m_Table(1, 97) = ResourceLookup.GetString(12040)
        m_Table(2, 97) = ResourceLookup.GetString(12052)
        m_Table(1, 98) = ResourceLookup.GetString(12082)
        m_Table(2, 98) = ResourceLookup.GetString(12094)
        m_Table(1, 99) = ResourceLookup.GetString(12118)
        m_Table(2, 99) = ResourceLookup.GetString(12130)
        m_Table(1, 100) = ResourceLookup.GetString(12168)
        m_Table(2, 100) = ResourceLookup.GetString(12184)
        m_Table(1, 101) = ResourceLookup.GetString(12242)
        m_Table(2, 101) = ResourceLookup.GetString(12254)
        m_Table(1, 102) = ResourceLookup.GetString(12282)
        m_Table(2, 102) = ResourceLookup.GetString(12294)
        m_Table(1, 103) = ResourceLookup.GetString(12338)
        m_Table(2, 103) = ResourceLookup.GetString(12358)
        ' Column 104 is the last filled column; GetString for 105..399 returns an empty string
        ' because those slots are never assigned.
        m_Table(1, 104) = ResourceLookup.GetString(12418)
        m_Table(2, 104) = ResourceLookup.GetString(12426)
    End Sub

    ''' <summary>
    ''' Selects which row GetString, FindKey and Item read. The setter stores the value as given.
    ''' </summary>
    Public Property Level() As Integer
        Get
            Return m_Level
        End Get
        Set(ByVal value As Integer)
            ' Assigning the current value does nothing: there is no ini write and no notification.
            If m_Level = value Then
                Exit Property
            End If
            m_Level = value
            ' Writes under the same section and key that the constructor reads, so the choice
            ' carries over to the next construction.
            Call IniFile.WriteValue(AppState.IniFilePath, ResourceLookup.GetString(3612), ResourceLookup.GetString(8588), CStr(m_Level))
            ' The notification goes out after the value is stored and written, so a handler that
            ' reads Level sees the new value.
            AppState.Events.NotifyProgress(m_Level)
        End Set
    End Property

    ''' <summary>
    ''' Returns the string at the given column from the current row and accepts 1..399. For example,
    ''' GetString(5) with Level 2 yields m_Table(2, 5), while 0, negatives and 400 or more give an
    ''' empty string.
    ''' </summary>
    Public Function GetString(ByVal index As Integer) As String
        If index > 0 And index < 400 Then
            ' Reads through the Level property rather than the field. Unassigned columns hold
            ' Nothing, which CStr turns into an empty string.
            GetString = CStr(m_Table(Me.Level, index))
        Else
            GetString = ""
        End If
    End Function

    ''' <summary>
    ''' Reverse lookup by text: finds the first column whose row-1 string equals key and returns
    ''' that column's string from the current row. The comparison uses the = operator, so case
    ''' sensitivity follows the project's Option Compare setting.
    ''' </summary>
    Public Function FindKey(ByVal key As String) As String
        Dim lX As Integer

        ' An empty key returns an empty string at once. This also keeps it from matching
        ' unassigned row-1 slots, whose CStr value is empty.
        If key <> "" Then
            ' Scans columns 0 through 400, the full upper bound of the second dimension. The loop
            ' exits at the first match, so duplicated row-1 text resolves to its lowest column.
            For lX = 0 To UBound(m_Table, 2)
                If CStr(m_Table(1, lX)) = key Then
                    ' With Level 1 this returns text equal to the key itself; with Level 2 it
                    ' returns the paired row-2 text.
                    FindKey = CStr(m_Table(Me.Level, lX))
                    Exit Function
                End If
            Next
            ' When nothing matches, the input comes back unchanged, so text with no entry passes
            ' straight through.
            FindKey = key
        Else
            FindKey = ""
        End If
    End Function

    ''' <summary>
    ''' Default property: table(7) is shorthand for table.GetString(7), with the same 1..399 range
    ''' and the same empty-string result outside it.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As String
        Get
            Return GetString(index)
        End Get
    End Property

End Class
End Namespace
