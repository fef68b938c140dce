' Stand-in for the charting library under Mono, whose copy of it throws on ChartAreas.Add: only the types and members ChartReports.ReportChartForm uses; it draws the lines and labels itself.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

Public Enum IntervalAutoMode
    FixedCount
    VariableCount
End Enum

Public Enum SeriesChartType
    Line = 3
End Enum

Public Class Grid
    Public Property LineColor As Color = Color.Black
End Class

Public Class Axis
    Public Property IntervalAutoMode As IntervalAutoMode
    Public Property IsLabelAutoFit As Boolean = True
    Public Property LabelAutoFitMaxFontSize As Integer = 10
    Public Property MajorGrid As New Grid
    Public Property TitleFont As Font
End Class

Public Class ChartArea
    Public Property Name As String
    Public Property AxisX As New Axis
    Public Property AxisY As New Axis
End Class

Public Class Legend
    Public Property Name As String
End Class

Public Class DataPoint
    Friend Owner As DataPointCollection
    Private _axisLabel As String = ""
    Public Property YValue As Double
    Public Property IsEmpty As Boolean

    Public Property AxisLabel As String
        Get
            Return _axisLabel
        End Get
        Set(value As String)
            _axisLabel = value
            If Owner IsNot Nothing Then Owner.Changed()
        End Set
    End Property
End Class

Public Class DataPointCollection
    Inherits Collection(Of DataPoint)
    Friend Owner As Series

    Public Overloads Function Add(y As Double) As DataPoint
        Dim point As New DataPoint With {.YValue = y}
        Add(point)
        Return point
    End Function

    Friend Sub Changed()
        If Owner IsNot Nothing AndAlso Owner.Chart IsNot Nothing Then Owner.Chart.Invalidate()
    End Sub

    Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
        item.Owner = Me
        MyBase.InsertItem(index, item)
        Changed()
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        Changed()
    End Sub
End Class

Public Class Series
    Friend Chart As Chart
    Public Property Name As String
    Public Property ChartArea As String
    Public Property Legend As String
    Public Property ChartType As SeriesChartType = SeriesChartType.Line
    Public Property BorderWidth As Integer = 1
    Public Property IsValueShownAsLabel As Boolean
    Public ReadOnly Property Points As New DataPointCollection With {.Owner = Me}
End Class

Public Class SeriesCollection
    Inherits Collection(Of Series)
    Friend Owner As Chart

    Default Public Overloads ReadOnly Property Item(name As String) As Series
        Get
            For Each s As Series In Me
                If s.Name = name Then Return s
            Next
            Throw New ArgumentException(name)
        End Get
    End Property

    Protected Overrides Sub InsertItem(index As Integer, item As Series)
        item.Chart = Owner
        MyBase.InsertItem(index, item)
        Owner.Invalidate()
    End Sub
End Class

Public Class Chart
    Inherits Control
    Implements ISupportInitialize

    Private Shared ReadOnly Palette As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146)}
    Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
    Public ReadOnly Property Legends As New Collection(Of Legend)
    Public ReadOnly Property Series As New SeriesCollection With {.Owner = Me}

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        BackColor = Color.White
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim area As ChartArea = If(ChartAreas.Count > 0, ChartAreas(0), New ChartArea)
        Dim labelFont As Font = If(area.AxisX.TitleFont, Font)
        Dim count As Integer = 0
        Dim top As Double = 0
        For Each s As Series In Series
            count = Math.Max(count, s.Points.Count)
            For Each p As DataPoint In s.Points
                top = Math.Max(top, p.YValue)
            Next
        Next
        If top <= 0 Then top = 1
        top *= 1.15
        Dim legendWidth As Integer = 0
        For Each s As Series In Series
            legendWidth = Math.Max(legendWidth, CInt(g.MeasureString(s.Name, Font).Width) + 30)
        Next
        Dim plot As New Rectangle(50, 12, Math.Max(1, Width - 70 - legendWidth), Math.Max(1, Height - 40))
        Using gridPen As New Pen(area.AxisY.MajorGrid.LineColor), textBrush As New SolidBrush(ForeColor)
            For i As Integer = 0 To 4
                Dim y As Single = CSng(plot.Bottom - i * plot.Height / 4)
                g.DrawLine(gridPen, plot.Left, y, plot.Right, y)
                Dim text As String = (top * i / 4).ToString("0.##")
                g.DrawString(text, labelFont, textBrush, plot.Left - g.MeasureString(text, labelFont).Width - 2, y - labelFont.Height / 2.0F)
            Next
            gridPen.Color = area.AxisX.MajorGrid.LineColor
            For i As Integer = 0 To count - 1
                Dim x As Single = PointX(plot, i, count)
                g.DrawLine(gridPen, x, plot.Top, x, plot.Bottom)
                For Each s As Series In Series
                    If i < s.Points.Count AndAlso s.Points(i).AxisLabel <> "" Then
                        Dim size As SizeF = g.MeasureString(s.Points(i).AxisLabel, labelFont)
                        g.DrawString(s.Points(i).AxisLabel, labelFont, textBrush, x - size.Width / 2, plot.Bottom + 3)
                        Exit For
                    End If
                Next
            Next
            g.DrawRectangle(Pens.Gray, plot)
            For n As Integer = 0 To Series.Count - 1
                Dim s As Series = Series(n)
                Dim points(s.Points.Count - 1) As PointF
                For i As Integer = 0 To s.Points.Count - 1
                    points(i) = New PointF(PointX(plot, i, count), CSng(plot.Bottom - s.Points(i).YValue / top * plot.Height))
                Next
                Using linePen As New Pen(Palette(n Mod Palette.Length), s.BorderWidth)
                    For i As Integer = 1 To points.Length - 1
                        If Not s.Points(i - 1).IsEmpty AndAlso Not s.Points(i).IsEmpty Then g.DrawLine(linePen, points(i - 1), points(i))
                    Next
                    If s.IsValueShownAsLabel Then
                        For i As Integer = 0 To points.Length - 1
                            If Not s.Points(i).IsEmpty Then g.DrawString(s.Points(i).YValue.ToString(), labelFont, textBrush, points(i).X, points(i).Y - labelFont.Height - 2)
                        Next
                    End If
                    g.FillRectangle(linePen.Brush, Width - legendWidth - 10, 14 + n * 18, 16, 8)
                End Using
                g.DrawString(s.Name, Font, textBrush, Width - legendWidth + 10, 10 + n * 18)
            Next
        End Using
    End Sub

    Private Shared Function PointX(plot As Rectangle, index As Integer, count As Integer) As Single
        Return CSng(plot.Left + (index + 0.5) * plot.Width / Math.Max(1, count))
    End Function
End Class

End Namespace
