' Builds a closed GraphicsPath outlining a rectangle, with rounded corners chosen by a numeric
' code: each rounded corner gets a quarter-circle arc of diameter r, and the other corners stay
' square.
Imports System.Drawing.Drawing2D

Namespace RoundedShapes
Friend Class RoundedRectangleBuilder
    ''' <summary>
    ''' 圆角矩形
    ''' </summary>
    ''' <param name="rect">矩形的位置、宽与高</param>
    ''' <param name="r">圆角直径</param>
    ''' <param name="corners">圆角样式：0 无圆角，1 四角，2 左侧，3 右侧，4 上方，5 下方，6 左下，7 右下</param>
    ''' <param name="forBorder">是否在右侧与下方留出一像素</param>
    Public Shared Function CreateRoundedRectPath(ByVal rect As Rectangle, ByVal r As Integer, ByVal corners As Integer, ByVal forBorder As Boolean) As GraphicsPath
        Dim p As Integer
        Dim path As GraphicsPath

        path = New GraphicsPath
        ' When forBorder is true, p is 1, which pulls the right and bottom edges in by one pixel.
        ' For example, with Right = 100 and r = 10, the right-hand arcs start at x = 89 instead of
        ' 90.
        p = CInt(IIf(forBorder, 1, 0))

        ' A corners value outside 0 to 7 matches no case, so the path gets no segments before
        ' CloseFigure.
        Select Case corners
            Case 0
                ' This case uses neither r nor p, so forBorder makes no difference here.
                path.AddRectangle(rect)
            Case 1
                ' GraphicsPath joins each new arc or line to the previous end point with a
                ' straight segment, so only the corners are added explicitly and the edges between
                ' them appear automatically.
                path.AddArc(rect.X, rect.Y, r, r, 180, 90)
                path.AddArc(rect.Right - r - p, rect.Y, r, r, 270, 90)
                path.AddArc(rect.Right - r - p, rect.Bottom - r - p, r, r, 0, 90)
                path.AddArc(rect.X, rect.Bottom - r - p, r, r, 90, 90)
            Case 2
                path.AddArc(rect.X, rect.Y, r, r, 180, 90)
                path.AddLine(rect.Right - p, rect.Y, rect.Right - p, rect.Bottom - p)
                path.AddArc(rect.X, rect.Bottom - r - p, r, r, 90, 90)
            Case 3
                path.AddArc(rect.Right - r - p, rect.Y, r, r, 270, 90)
                path.AddArc(rect.Right - r - p, rect.Bottom - r - p, r, r, 0, 90)
                path.AddLine(rect.X, rect.Bottom - p, rect.X, rect.Y)
            Case 4
                path.AddArc(rect.X, rect.Y, r, r, 180, 90)
                path.AddArc(rect.Right - r - p, rect.Y, r, r, 270, 90)
                path.AddLine(rect.Right - p, rect.Bottom - p, rect.X, rect.Bottom - p)
            Case 5
                path.AddArc(rect.Right - r - p, rect.Bottom - r - p, r, r, 0, 90)
                path.AddArc(rect.X, rect.Bottom - r - p, r, r, 90, 90)
                path.AddLine(rect.X, rect.Y, rect.Right - p, rect.Y)
            Case 6
                path.AddArc(rect.X, rect.Bottom - r - p, r, r, 90, 90)
                path.AddLine(rect.X, rect.Y, rect.Right - p, rect.Y)
                path.AddLine(rect.Right - p, rect.Y, rect.Right - p, rect.Bottom - p)
            Case 7
                path.AddArc(rect.Right - r - p, rect.Bottom - r - p, r, r, 0, 90)
                path.AddLine(rect.X, rect.Bottom - p, rect.X, rect.Y)
                path.AddLine(rect.X, rect.Y, rect.Right - p, rect.Y)
        End Select

        ' CloseFigure draws the last edge from the final point back to the first arc's start, for
        ' example the left edge in case 1.
        path.CloseFigure()

        Return path
    End Function

End Class
End Namespace
