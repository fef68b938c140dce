' Keeps an ordered color table for formatted output. Entries are stored from index 1, and their
' positions serve as RTF color references. ComStr writes the table body, and getColorHex renders a
' color as six hex digits for HTML and UBB.
Imports System.Drawing

Public Class CColor
    Private m_color() As Color
    Private m_iCount As Integer
    ''' <summary>
    ''' Grows the array by one and stores the color at the new last index, so existing positions
    ''' never shift and a duplicate color gets its own slot.
    ''' </summary>
    Public Sub AddColor(ByRef color As Color)
        m_iCount = m_iCount + 1
        ReDim Preserve m_color(0 To m_iCount)
        m_color(m_iCount) = color
    End Sub
    ''' <summary>
    ''' Linear search from index 1 where the first match wins; -1 means the color was never added.
    ''' </summary>
    Public Function getColorPos(ByRef color As Color) As Integer
        Dim i As Integer
        For i = 1 To m_iCount
            If m_color(i) = color Then Return i
        Next
        Return -1
    End Function
    Public Function getColorHex(ByRef color As Color) As String
        Dim s As String
        s = Hex(RedColor(color))
        ' Left-pads each channel to two digits, e.g. red 10 gives "A" then "0A"; an orange of
        ' 255,128,0 yields "FF8000".
        s = getmunberstr(2 - Len(s), "0") & s
        getColorHex = s
        s = Hex(GreenColor(color))
        s = getmunberstr(2 - Len(s), "0") & s
        getColorHex = getColorHex & s
        s = Hex(BlueColor(color))
        s = getmunberstr(2 - Len(s), "0") & s
        getColorHex = getColorHex & s
    End Function
    Public Function getmunberstr(ByVal mun As Long, ByVal str As String) As String
        Dim i As Long
        If mun > 0 Then
            For i = 1 To mun
                getmunberstr = getmunberstr & str
            Next
        Else
            getmunberstr = ""
        End If
    End Function
    Public Function ComStr() As String
        Dim i As Integer
        For i = 1 To m_iCount
            ComStr = ComStr & "\red" & RedColor(m_color(i)) & "\green" & GreenColor(m_color(i)) & "\blue" & BlueColor(m_color(i)) & ";"
        Next
    End Function
    Public Sub New()
        ' Starting the count at 2 places White at index 3 and Black at 4, while slots 1 and 2 keep
        ' default Color values that ComStr still writes.
        m_iCount = 2
        AddColor(Color.White)
        AddColor(Color.Black)
    End Sub
    Private Function RedColor(ByRef color As Color) As Long
        ' Masks the red byte of the ARGB value and shifts it down; the division is exact because
        ' the masked value is a multiple of 65536.
        RedColor = (color.ToArgb And 16711680) / 65536
    End Function
    Private Function GreenColor(ByRef color As Color) As Long
        GreenColor = (color.ToArgb And 65280) / 256
    End Function
    Private Function BlueColor(ByRef color As Color) As Long
        BlueColor = color.ToArgb And 255
    End Function
End Class
