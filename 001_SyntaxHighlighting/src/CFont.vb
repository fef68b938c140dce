' Describes one text style and turns it into opening and closing markup for RTF, HTML or UBB. Each
' head and tail emits only the features whose flag is set, and the tail closes them in reverse
' order so the markup nests. Colors come from a shared CColor: RTF uses table positions and HTML
' and UBB use hex strings, so RTF heads must use the same CColor whose ComStr built the color
' table.
Imports System.Drawing

Public Class CFont
    ''' <summary>
    ''' These colors matter only while bForecolor or bBackcolor is set; otherwise every head and
    ''' tail ignores them.
    ''' </summary>
    Public ForeColor As Color
    Public BackColor As Color
    Public bForecolor As Boolean
    Public bBackcolor As Boolean
    Public bold As Boolean
    Public italic As Boolean
    Public underline As Boolean
    Public strike As Boolean
    ''RTF
    Public Function getRtfHead(ByRef color As CColor) As String
        ' Builds control words such as \highlight3\cf4\b, where the numbers are positions returned
        ' by getColorPos.
        If bBackcolor Then
            getRtfHead = getRtfHead & "\highlight" & color.getColorPos(BackColor)
        End If
        If bForecolor Then
            getRtfHead = getRtfHead & "\cf" & color.getColorPos(ForeColor)
        End If
        If bold Then
            getRtfHead = getRtfHead & "\b"
        End If
        If italic Then
            getRtfHead = getRtfHead & "\i"
        End If
        If underline Then
            getRtfHead = getRtfHead & "\ul"
        End If
        If strike Then
            getRtfHead = getRtfHead & "\strike"
        End If
        ' The trailing space ends the last control word so following text is not read as part of
        ' it; with no flags set the result stays empty.
        If getRtfHead <> vbNullString Then getRtfHead = getRtfHead & " "
    End Function
    ''' <summary>
    ''' Switches each active feature off with its reset word, e.g. \b0 and \cf0, in the reverse of
    ''' the head's order.
    ''' </summary>
    Public Function getRtfTail() As String
        If strike Then
            getRtfTail = getRtfTail & "\strike0"
        End If
        If underline Then
            getRtfTail = getRtfTail & "\ulnone"
        End If
        If italic Then
            getRtfTail = getRtfTail & "\i0"
        End If
        If bold Then
            getRtfTail = getRtfTail & "\b0"
        End If
        If bForecolor Then
            getRtfTail = getRtfTail & "\cf0"
        End If
        If bBackcolor Then
            getRtfTail = getRtfTail & "\highlight0"
        End If
        If getRtfTail <> "" Then getRtfTail = getRtfTail & " "
    End Function
    ''HTML
    Public Function getHtmlHead(ByRef color As CColor) As String
        ' Opens tags from outermost STRIKE to innermost span, so getHtmlTail must close them in
        ' the opposite order.
        If strike Then
            getHtmlHead = getHtmlHead + "<STRIKE>"
        End If
        If underline Then
            getHtmlHead = getHtmlHead + "<U>"
        End If
        If italic Then
            getHtmlHead = getHtmlHead + "<I>"
        End If
        If bold Then
            getHtmlHead = getHtmlHead + "<B>"
        End If
        If bForecolor Then
            getHtmlHead = getHtmlHead + "<FONT COLOR = " & """#" & color.getColorHex(ForeColor) & """>"
        End If
        If bBackcolor Then
            getHtmlHead = getHtmlHead & "<span style=""background-color: #" & color.getColorHex(BackColor) & """>"
        End If
    End Function
    Public Function getHtmlTail() As String
        ' Each closing tag is prepended, so with all flags set the result is
        ' </span></FONT></B></I></U></STRIKE>, mirroring the head.
        If strike Then
            getHtmlTail = "</STRIKE>" + getHtmlTail
        End If
        If underline Then
            getHtmlTail = "</U>" + getHtmlTail
        End If
        If italic Then
            getHtmlTail = "</I>" + getHtmlTail
        End If
        If bold Then
            getHtmlTail = "</B>" + getHtmlTail
        End If
        If bForecolor Then
            getHtmlTail = "</FONT>" + getHtmlTail
        End If
        If bBackcolor Then
            getHtmlTail = "</span>" & getHtmlTail
        End If
    End Function
    ''UBB
    Public Function getUBBHead(ByRef color As CColor) As String
        ' UBB output covers only foreground color, underline, italic and bold; the strike and
        ' background flags have no effect here.
        If bForecolor Then
            getUBBHead = getUBBHead + "[color=#" & color.getColorHex(ForeColor) & "]"
        End If
        If underline Then
            getUBBHead = getUBBHead + "[U]"
        End If
        If italic Then
            getUBBHead = getUBBHead + "[I]"
        End If
        If bold Then
            getUBBHead = getUBBHead + "[B]"
        End If
    End Function
    Public Function getUBBTail() As String
        ' Appended in reverse of the head's order, so [color][U][I][B] closes as
        ' [/B][/I][/U][/color].
        If bold Then
            getUBBTail = getUBBTail + "[/B]"
        End If
        If italic Then
            getUBBTail = getUBBTail + "[/I]"
        End If
        If underline Then
            getUBBTail = getUBBTail + "[/U]"
        End If
        If bForecolor Then
            getUBBTail = getUBBTail + "[/color]"
        End If
    End Function
    Public Sub New()
        ' Defaults to black text on a white background, unused until the matching flag is set.
        ForeColor = Color.Black
        BackColor = Color.White
    End Sub
End Class
